''' <summary>
''' Keeps the ConnectionTimeOut setting in step with a numeric box. The box reloads the setting each
''' time the form is shown, Save stores it as an integer and persists it, and Cancel just closes. A
''' failed save reports the error and leaves the form open.
''' </summary>
Public Class FrmConfig

    Private Sub FrmConfig_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then nudConnectionTimeOut.Value = My.Settings.ConnectionTimeOut
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            My.Settings.ConnectionTimeOut = CInt(nudConnectionTimeOut.Value)
            My.Settings.Save()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
