Public Class FrmNewerVersion

    ''' <summary>The newer version that has been released; set before the form is shown.</summary>
    Public NewVersion_ As String = ""

    Private Sub FrmNewerVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMessage.Text = "نسخه جدید این برنامه (" & NewVersion_.Trim & ") منتشر شده است"
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
