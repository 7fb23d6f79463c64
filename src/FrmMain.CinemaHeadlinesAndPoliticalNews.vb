' Three loaders that turn the current cboSelection index into a rendered page. Each branch picks a
' page address and a selector, downloads the HTML with GetDataFromInternet, parses it with
' HtmlAgilityPack and keeps a single element. The element is found either by an attribute search,
' whose result is read back from the shared foundedHtmlNode field, or by id through
' GetElementbyId. Most branches then clone the element into CorrectedPathHtmlNode and run
' CorrectPath on that field; the first two cinema branches instead run RemoveActiveContent on the
' found node. The element is wrapped in a div, substituted into the index_html resource, saved as
' index.html under the startup folder and loaded into WebBrowser1.
Imports HtmlAgilityPack
Imports System.Text
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "cinema news"

    ''' <summary> cinema
    ''' SelectionMode.اخبار_سینما
    ''' </summary>
    Private Sub ShowCinemaNews()
        Try
            ' SelectedIndex picks the branch. There is no Case Else, so an index of -1 or above 3
            ' runs nothing, and WebBrowser1 keeps showing whatever page it had.
            Select Case cboSelection.SelectedIndex
                Case 0
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, template As String
                    ' This branch and Case 1 skip CorrectPath and edit the found node directly
                    ' through RemoveActiveContent, so they never touch CorrectedPathHtmlNode.
                    Dim url As String = "http://cinematicket.org/?p=films"
                    attributeName = "class"
                    attributeValue = "boxoffice"
                    ' The downloaded markup is handed to LoadHtml as a plain string.
                    ' HtmlAgilityPack parses leniently, so imperfect markup from the site still
                    ' produces a document tree.
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    ' This code reads the search result only from foundedHtmlNode. Clearing it
                    ' before the search keeps a node left over from an earlier page from being
                    ' rendered when this page has no match.
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        ' RemoveActiveContent works on the node inside doc, not on a copy. doc is
                        ' discarded at the end of the branch, so the change does not reach any
                        ' other view.
                        RemoveActiveContent(node)
                        ' For a node whose OuterHtml is <table>…</table>, content becomes the
                        ' wrapper start tag, a CRLF, <table>…</table></div> and a final CRLF. The
                        ' closing tag follows the node with no line break between them.
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    ' Starting from an empty string and appending the resource keeps template from
                    ' being Nothing even if the resource were, because VB concatenation treats
                    ' Nothing as an empty string.
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    ' Every branch in these loaders, and ButtonItem6_Click, writes this same file.
                    ' Each write replaces the previous content completely, so only the latest
                    ' selection survives.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    ' Navigate is given a local file path, so the browser shows exactly what was
                    ' just written.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 1
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, template As String
                    Dim url As String = "http://iranmdb.com/movies-in-theaters/"
                    attributeName = "class"
                    ' Same steps as Case 0; only the page address and the class value differ.
                    attributeValue = "article"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        ' As in Case 0, the edit is made in place on the parsed node, because this
                        ' branch has no clone step.
                        RemoveActiveContent(node)
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 2
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://www.tehranmiladtower.ir/cinema"
                    ' siteUrl keeps only the site root, separate from the page address in url. It
                    ' is passed to CorrectPath as both its second and third argument.
                    siteUrl = "http://www.tehranmiladtower.ir"
                    attributeName = "class"
                    attributeValue = "component"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    ' The shared search result is cleared here as well, because this branch reads
                    ' it back on the next lines.
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    ' The null-conditional Clone leaves CorrectedPathHtmlNode as Nothing when no
                    ' element matched. After the read-back, node is then Nothing and content stays
                    ' empty.
                    CorrectedPathHtmlNode = node?.Clone()
                    ' CorrectPath takes no node and works on the CorrectedPathHtmlNode field. The
                    ' assignment above must come directly before this call, and the read-back
                    ' directly after it.
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 3
                    Dim elementId As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://www.cinemakhabar.ir/News.aspx?SubjectID=1"
                    siteUrl = "http://www.cinemakhabar.ir"
                    ' This branch finds its element by id, not by attribute search, so it neither
                    ' clears nor reads foundedHtmlNode.
                    elementId = "divRecords"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    ' GetElementbyId returns Nothing when no element carries that id, and that
                    ' result flows into the same empty-content path as a failed search.
                    node = doc.GetElementbyId(elementId)
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    ' The same output file is overwritten here, so choosing another cinema entry
                    ' replaces this page.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
            End Select
        Catch ex As Exception
            ' Throw with no operand rethrows the same exception with its original stack trace,
            ' leaving download, parse and file errors to the caller.
            Throw
        End Try
    End Sub
#End Region

#Region "news headlines"

    ''' <summary>news
    ''' SelectionMode.عناوین_اخبار_روز
    ''' </summary>
    Private Sub ShowNewsHeadlines()
        Try
            ' Indices 0 to 6 match the seven headline labels. An index outside that range runs no
            ' branch and leaves the browser unchanged.
            Select Case cboSelection.SelectedIndex
                Case 0
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://farsnews.com"
                    ' The front page itself is fetched here, so url and siteUrl hold the same
                    ' value.
                    siteUrl = "http://farsnews.com"
                    attributeName = "class"
                    attributeValue = "newsmainpane"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    ' Cleared before every attribute search in this method, so a previous branch's
                    ' result cannot leak into this one.
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    ' The clone is what gets edited and rendered. The node inside doc stays as
                    ' parsed.
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 1
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://www.tabnak.ir"
                    siteUrl = "http://www.tabnak.ir"
                    attributeName = "class"
                    attributeValue = "center_column_news"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    ' If the page no longer contains this class, foundedHtmlNode stays Nothing,
                    ' and the rendered page is the template with an empty content slot.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 2
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://www.yjc.ir"
                    siteUrl = "http://www.yjc.ir"
                    attributeName = "class"
                    ' A short, generic class value. Only the single node left in foundedHtmlNode
                    ' is rendered, whatever else on the page carries the same class.
                    attributeValue = "col2"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 3
                    Dim elementId As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    ' This branch fetches an archive page below the site root, while siteUrl keeps
                    ' only the root for CorrectPath.
                    Dim url As String = "http://www.tasnimnews.com/Home/Archive"
                    siteUrl = "http://www.tasnimnews.com"
                    elementId = "gkMainbody"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    ' Looked up by id, so foundedHtmlNode is not used here. The same id is used by
                    ' Case 2 of ShowPoliticalNews on a different page.
                    node = doc.GetElementbyId(elementId)
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 4
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    ' The query string belongs only to the fetched address. siteUrl drops it along
                    ' with the path.
                    Dim url As String = "http://www.mehrnews.com/archive?all=1"
                    siteUrl = "http://www.mehrnews.com"
                    attributeName = "class"
                    attributeValue = "third-news"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 5
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://www.isna.ir/fa"
                    siteUrl = "http://www.isna.ir"
                    attributeName = "class"
                    ' The value contains a space, so two class names are passed as one string. The
                    ' same string is searched in Case 4 of ShowPoliticalNews.
                    attributeValue = "top news-top3"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 6
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://snn.ir"
                    siteUrl = "http://snn.ir"
                    attributeName = "class"
                    ' The same Centers class is searched on the front page here and on a section
                    ' page in Case 6 of ShowPoliticalNews.
                    attributeValue = "Centers"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    ' Whether or not a node was found, the template is written and displayed, so a
                    ' miss shows an empty page rather than an error.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
            End Select
        Catch ex As Exception
            ' Rethrows unchanged, as in ShowCinemaNews.
            Throw
        End Try
    End Sub
#End Region

#Region "political news"

    ''' <summary>political news
    ''' SelectionMode.اخبار_سیاسی
    ''' </summary>
    Private Sub ShowPoliticalNews()
        Try
            ' Branches 0 to 6 match the seven political labels. Index 5 here is a source the
            ' headline loader does not have, so equal indices fetch different sites in the two
            ' loaders.
            Select Case cboSelection.SelectedIndex
                Case 0
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://farsnews.com/politics"
                    siteUrl = "http://farsnews.com"
                    attributeName = "class"
                    ' One literal string holding five class names, passed whole as the attribute
                    ' value.
                    attributeValue = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 1
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    ' Fetches a section page, while siteUrl keeps only the root that is passed to
                    ' CorrectPath.
                    Dim url As String = "http://www.yjc.ir/fa/political"
                    siteUrl = "http://www.yjc.ir"
                    attributeName = "class"
                    attributeValue = "ser_col2"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 2
                    Dim elementId As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://www.tasnimnews.com/Home/Category/1"
                    siteUrl = "http://www.tasnimnews.com"
                    ' Same gkMainbody id as Case 3 of ShowNewsHeadlines, read from a category page
                    ' instead of the archive.
                    elementId = "gkMainbody"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    node = doc.GetElementbyId(elementId)
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 3
                    Dim elementId As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://www.mehrnews.com/service/Politic"
                    siteUrl = "http://www.mehrnews.com"
                    elementId = "news"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    ' Looks up the element with id news. If the page has no such id, node and
                    ' CorrectedPathHtmlNode both end up Nothing and content stays empty.
                    node = doc.GetElementbyId(elementId)
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 4
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, mediaUrl, template As String
                    Dim url As String = "http://www.isna.ir/fa/service/Politics"
                    siteUrl = "http://www.isna.ir"
                    ' mediaUrl holds a different host from siteUrl. It is passed to CorrectPath as
                    ' the third argument in place of the site root.
                    mediaUrl = "http://media.irna.ir"
                    attributeName = "class"
                    attributeValue = "top news-top3"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    ' This is the only CorrectPath call in these files whose second and third
                    ' arguments differ. Case 5 declares mediaUrl too but sets it equal to siteUrl.
                    CorrectPath(Nothing, siteUrl, mediaUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 5
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, mediaUrl, template As String
                    ' The page address ends in a percent-encoded path segment and is passed to
                    ' GetDataFromInternet exactly as written.
                    Dim url As String = "http://www.irna.ir/fa/services/5/%D8%B3%DB%8C%D8%A7%D8%B3%DB%8C"
                    siteUrl = "http://www.irna.ir"
                    mediaUrl = "http://www.irna.ir"
                    attributeName = "class"
                    attributeValue = "NewsImageVertical"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    ' siteUrl and mediaUrl hold the same value here, so this call receives the
                    ' same pair of arguments as the branches that pass siteUrl twice.
                    CorrectPath(Nothing, siteUrl, mediaUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 6
                    Dim attributeName, attributeValue As String
                    Dim doc As HtmlDocument
                    Dim node As HtmlNode
                    Dim content, html, siteUrl, template As String
                    Dim url As String = "http://snn.ir/service/news/1"
                    siteUrl = "http://snn.ir"
                    attributeName = "class"
                    ' The same class value as Case 6 of ShowNewsHeadlines, searched on a section
                    ' page instead of the front page.
                    attributeValue = "Centers"
                    html = GetDataFromInternet(url)
                    doc = New HtmlDocument()
                    doc.LoadHtml(html)
                    node = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
                    node = foundedHtmlNode
                    CorrectedPathHtmlNode = node?.Clone()
                    CorrectPath(Nothing, siteUrl, siteUrl)
                    node = CorrectedPathHtmlNode
                    content = ""
                    If node IsNot Nothing Then
                        content = content & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        content &= node.OuterHtml
                        content &= "</div>" & vbCrLf
                    End If
                    template = ""
                    template &= My.Resources.index_html
                    template = Replace(template, "**replace_content**", content)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", template, Encoding.UTF8)
                    ' The browser reloads the shared output file, now holding this branch's
                    ' content.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
            End Select
        Catch ex As Exception
            ' Rethrows with the original stack trace, leaving handling to the caller, as the other
            ' two loaders do.
            Throw
        End Try
    End Sub

#End Region


End Class
