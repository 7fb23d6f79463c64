Public Class FrmBrowser
    Private html_ As String
    Public Property html() As String
        Get
            Return html_
        End Get
        Set(ByVal value As String)
            Me.html_ = value
        End Set
    End Property

    Private Sub FrmBrowser_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            Dim htmlOfIndex = ""

            htmlOfIndex &= My.Resources.index_html

            htmlOfIndex = Replace(htmlOfIndex, "**replace_content**", Me.html_)


            System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", htmlOfIndex, System.Text.Encoding.UTF8)
            Me.WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

        Catch ex As Exception

        End Try
    End Sub
End Class
