''' <summary>
''' Shows FrmConfig and checks that its numeric box starts at the saved ConnectionTimeOut. It then
''' saves a value 4 higher and expects it in MySettings.Default, with the form hidden. Finally puts
''' back and saves the earlier value.
''' </summary>
Public Class FrmConfigTests

    <Fact>
    Public Sub Save_StoresTheConnectionTimeOut()
        Dim settings = html_Parser.My.MySettings.Default
        Dim before = settings.ConnectionTimeOut
        Try
            Using config As New FrmConfig
                config.Show()
                Assert.Equal(before, CInt(config.nudConnectionTimeOut.Value))
                config.nudConnectionTimeOut.Value = before + 4
                config.btnSave.PerformClick()

                Assert.Equal(before + 4, settings.ConnectionTimeOut)
                Assert.False(config.Visible)
            End Using
        Finally
            settings.ConnectionTimeOut = before
            settings.Save()
        End Try
    End Sub
End Class
