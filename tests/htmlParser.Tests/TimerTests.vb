''' <summary>
''' Runs FrmMain's timers at once through Sites.Tick. The version timer reads a version file through
''' Sites. For a newer version it shows FrmNewerVersion near the form's lower right corner and
''' stops; for the program's own version it shows nothing. The start timer runs once and enables
''' Timer_SiteView.
''' </summary>
Public Class TimerTests

    Private Shared ReadOnly ProgramVersion As String = html_Parser.My.MyProject.Application.Info.Version.ToString

    <Fact>
    Public Sub NewVersion_ShowsTheNoticeWithTheNewerVersion()
        Using standIn As New Sites(Sites.Folder("updates.example/files/surfingversion.txt", "99.1.0.0")), form As New FrmMain
            form.Show()
            Sites.Tick(form.Timer_NewVersion)

            Dim notice = html_Parser.My.MyProject.Forms.FrmNewerVersion
            Assert.True(notice.Visible)
            Assert.Contains("99.1.0.0", notice.lblMessage.Text)
            ' The notice sits its own width plus 10 left of the form's right edge, and its own
            ' height plus 10 above the form's bottom.
            Assert.Equal(New Drawing.Point(form.Right - (notice.Width + 10), form.Bottom - (notice.Height + 10)), notice.DesktopLocation)
            Assert.False(form.Timer_NewVersion.Enabled)
            notice.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NewVersion_ShowsNothingForTheProgramsOwnVersion()
        Using standIn As New Sites(Sites.Folder("updates.example/files/surfingversion.txt", ProgramVersion)), form As New FrmMain
            form.Show()
            Sites.Tick(form.Timer_NewVersion)

            Assert.False(html_Parser.My.MyProject.Forms.FrmNewerVersion.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CompareVersion_IsGreaterThan_ComparesPartByPart()
        Using form As New FrmMain
            Assert.True(form.CompareVersion_IsGreaterThan("1.2.3.4", "1.3.0.0"))
            Assert.False(form.CompareVersion_IsGreaterThan("1.2.3.4", "1.1.9.9"))
            ' Spaces around the second version are ignored, so equal versions give False.
            Assert.False(form.CompareVersion_IsGreaterThan("1.2.3.4", " 1.2.3.4 "))
            ' Parts compare as numbers, so 10 counts as greater than 4.
            Assert.True(form.CompareVersion_IsGreaterThan("1.2.3.4", "1.2.3.10"))
            Assert.False(form.CompareVersion_IsGreaterThan("2.0.0.0", "1.9.9.9"))
        End Using
    End Sub

    <Fact>
    Public Sub StartInternetCommunication_RunsOnceAndStartsSiteView()
        Using form As New FrmMain
            Sites.Tick(form.Timer_StartInternetCommunication)

            Assert.False(form.Timer_StartInternetCommunication.Enabled)
            Assert.True(form.Timer_SiteView.Enabled)
        End Using
    End Sub
End Class
