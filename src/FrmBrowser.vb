''' <summary>
''' Shows HTML handed in through the html property inside a page template. On load it parses that
''' HTML and passes its root to FrmMain.RemoveActiveContent. It then puts the serialized result in
''' place of a placeholder in the index_html resource, writes the page under the application folder
''' and navigates the browser to it.
''' </summary>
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

            Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
            htmlDoc.LoadHtml(Me.html_)
            FrmMain.RemoveActiveContent(htmlDoc.DocumentNode)
            htmlOfIndex = Replace(htmlOfIndex, "**replace_content**", htmlDoc.DocumentNode.OuterHtml)


            ' The file is overwritten on each load; if the html\html_templates folder is missing,
            ' the write throws and the error is shown as a message.
            System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", htmlOfIndex, System.Text.Encoding.UTF8)
            Me.WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
