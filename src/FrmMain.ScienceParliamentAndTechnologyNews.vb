' Each method turns the current cboSelection index into one news web page, downloads it and cuts
' out a single HTML element found by id or by attribute value. The element goes through the form
' fields foundedHtmlNode and CorrectedPathHtmlNode, which FindAttributeValueInHtmlNodes and
' CorrectPath use in place of return values, so the field must be reset or set right before each
' call and read right after. The chosen markup is wrapped in a div and put into the index_html
' resource template. The result is written to a fixed file under the startup folder and shown in
' WebBrowser1. ShowScienceNews, ShowParliamentNews and ShowTechnologyNews share this pipeline and
' differ only in the per-case URL, base domain and lookup value.
Imports HtmlAgilityPack

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the science page picked by cboSelection.SelectedIndex, 0 through 5. Each case builds
    ''' its page from scratch and overwrites the same index.html, so only the last choice is ever on
    ''' disk.
    ''' </summary>
    Private Sub ShowScienceNews()
        ' Any failure in download, parsing, lookup or file writing ends the method at the rethrow
        ' below, before WebBrowser1 is navigated, so the browser keeps whatever page it showed
        ' before.
        Try

            ' The position in cboSelection picks the source, so list items must line up with these
            ' Case numbers. No Case Else exists, so an index of -1 (nothing selected) or one past
            ' the last case does nothing: no download, no file write and no navigation.
            Select Case cboSelection.SelectedIndex
                ' Finds the block by class attribute. The same URL base and class string are used
                ' for parliament case 0, so one site change would affect both.
                Case 0
                    '****************************************************************************************  Science 
                    Dim mainUrl = "http://farsnews.com/lifestyle/science"
                    ' No trailing slash. CorrectPath gets this as the base it works from, so
                    ' adding a slash here changes the text it is given.
                    Dim firstPartDomain = "http://farsnews.com"
                    Dim attrName = "class"
                    ' The whole space-separated class attribute is passed as one value, not a
                    ' single class name, so the order and spacing of these classes are part of the
                    ' lookup key.
                    Dim attrValue = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    ' Both start values are copies of the same domain here. Case 4 shows they can
                    ' be set apart when links and other paths need different bases.
                    Dim startPath As String = firstPartDomain

                    ' The full page text is fetched before any parsing. The call blocks this
                    ' method until it returns.
                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    ' HtmlAgilityPack parses loosely, so malformed site markup still yields a tree
                    ' instead of an error.
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    ' FindAttributeValueInHtmlNodes reports its match through this field. Clearing
                    ' it first means a search that sets nothing leaves Nothing, instead of a node
                    ' left over from an earlier selection or method.
                    foundedHtmlNode = Nothing
                    ' The search starts at the document root so the whole page is examined.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    ' The null-conditional call leaves CorrectedPathHtmlNode as Nothing when no
                    ' match was found. When a match exists, CorrectPath then works on a copy and
                    ' not on the node inside doc.
                    CorrectedPathHtmlNode = result?.Clone
                    ' The first argument is Nothing and the two start strings carry the base
                    ' domain. The node to work on is passed only through the CorrectedPathHtmlNode
                    ' field set just above, so these two lines must stay in this order.
                    CorrectPath(Nothing, startPathHref, startPath)
                    ' The value shown is whatever CorrectedPathHtmlNode holds after CorrectPath
                    ' returns, not the node found by the search.
                    result = CorrectedPathHtmlNode

                    ' Stays empty when nothing was found, so the template placeholder is later
                    ' replaced by nothing and the page shows the bare template.
                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        ' The opening tag goes through ReplaceSingleQute, while the closing tag
                        ' below is a plain literal. Together they wrap the element in one
                        ' col-md-12 div.
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        ' OuterHtml includes the element's own start and end tags, so the matched
                        ' container itself is kept along with its children.
                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    ' A fresh copy of the index_html resource is used on each call, so content
                    ' from an earlier selection never builds up.
                    pageContent &= My.Resources.index_html
                    ' VB Replace changes every occurrence of the marker. For example, a template
                    ' line "<body>**replace_content**</body>" becomes "<body></body>" when
                    ' SaveNodeString is empty.
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    ' If StartupPath is C:\App, the file goes to
                    ' C:\App\html\html_templates\index.html and replaces any earlier one.
                    ' WriteAllText does not create missing folders, so html\html_templates must
                    ' already exist. Encoding.UTF8 writes a byte-order mark so the browser reads
                    ' the non-ASCII text as UTF-8.
                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    ' Navigation comes after the write so the browser loads the page just built.
                    ' Reversing the two lines would show the previous selection's file.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Same class-based lookup as case 0, with a shorter single-class value.
                Case 1 '******************************************************************************* Science And Tech *******************************************

                    '****************************************************************************************  Science 
                    Dim mainUrl = "http://www.yjc.ir/fa/sicence"
                    ' Shared with parliament case 2 and technology case 0, which use list pages on
                    ' the same domain.
                    Dim firstPartDomain = "http://www.yjc.ir"
                    Dim attrName = "class"
                    ' A single class token. Whether other elements carrying it can match first
                    ' depends on how FindAttributeValueInHtmlNodes walks the tree.
                    Dim attrValue = "ser_col2"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    ' The URL path is used exactly as written.
                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' The field was cleared on the line before, as in every class-based case.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    ' Nothing stays Nothing here, so a missing block produces an empty page
                    ' instead of an exception at this step.
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    ' Case 1 ends with the same write-then-navigate order as case 0.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Finds the block by id instead of by attribute, so no attrName is declared and
                ' foundedHtmlNode is neither cleared nor read.
                Case 2
                    '****************************************************************************************  Science 
                    Dim mainUrl = "http://www.mehrnews.com/service/HiTech"
                    Dim firstPartDomain = "http://www.mehrnews.com"
                    ' The element id to look up. The same id serves parliament case 4 and
                    ' technology case 5 on other pages of this site.
                    Dim attrValue = "news"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    ' HtmlDocument.GetElementbyId returns Nothing when no element has this id. The
                    ' result is assigned directly, with no shared field in between.
                    result = doc.GetElementbyId(attrValue)
                    ' As in the class-based cases, the copy goes through CorrectedPathHtmlNode so
                    ' CorrectPath works on it.
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        ' With no match, none of this wrapper is added.
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Class-based lookup. This value and the isna.ir domain recur in parliament case 5
                ' and technology case 6.
                Case 3
                    '****************************************************************************************  Science 
                    Dim mainUrl = "http://www.isna.ir/fa/service/Science%20and%20Tech"
                    ' Base for isna.ir. The page URL below it contains an encoded space (%20),
                    ' which is part of the path, not of the base.
                    Dim firstPartDomain = "http://www.isna.ir"
                    Dim attrName = "class"
                    ' Two class tokens in a fixed order, passed as one string.
                    Dim attrValue = "top news-top3"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' The match, if any, is left in foundedHtmlNode and copied into result on the
                    ' next line.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    ' Same fixed output file as every other case, so each pick replaces the last
                    ' one.
                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Only case whose two start values come from separate variables, even though both
                ' hold the same text.
                Case 4
                    '****************************************************************************************  Science 
                    Dim mainUrl = "http://www.irna.ir/fa/services/180/%D8%B9%D9%84%D9%85%DB%8C"
                    Dim firstPartDomain = "http://www.irna.ir"
                    ' Kept apart from firstPartDomain so startPath can use a different base from
                    ' startPathHref without touching the other one.
                    Dim firstPartDomainText = "http://www.irna.ir"

                    Dim attrName = "class"
                    ' Case-sensitive text is passed exactly as written.
                    Dim attrValue = "Box1"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    ' Takes firstPartDomainText, while startPathHref above takes firstPartDomain.
                    ' This is where the two bases given to CorrectPath split.
                    Dim startPath As String = firstPartDomainText

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    ' From here on case 4 is the same as the other class-based cases.
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Last science case. Any higher SelectedIndex falls through the Select with no
                ' effect.
                Case 5
                    '****************************************************************************************  Science 
                    Dim mainUrl = "http://snn.ir/service/news/3"
                    Dim firstPartDomain = "http://snn.ir"
                    Dim attrName = "class"
                    ' The class value begins with a capital letter, as written, and is passed
                    ' unchanged.
                    Dim attrValue = "Centers"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    ' No other step follows the navigation in any branch, so each case stands
                    ' alone.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

            End Select

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its stack trace, so the caller sees
            ' the original failure.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Same pipeline as ShowScienceNews, over six parliament sources selected by index 0 through 5.
    ''' </summary>
    Private Sub ShowParliamentNews()
        Try

            ' Reads the same cboSelection as the other two methods, so the list contents must
            ' match whichever of the three is being called.
            Select Case cboSelection.SelectedIndex
                ' Same site and class string as science case 0, with a different section path.
                Case 0
                    '****************************************************************************************
                    Dim mainUrl = "http://farsnews.com/politics/parliament"
                    Dim firstPartDomain = "http://farsnews.com"
                    Dim attrName = "class"
                    ' The whole class attribute text is passed, with spaces, as a single lookup
                    ' value.
                    Dim attrValue = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' The search writes its match to foundedHtmlNode, which was cleared just
                    ' before.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Class-based lookup on a single token.
                Case 1
                    '****************************************************************************************
                    Dim mainUrl = "http://www.tabnak.ir/fa/parliament"
                    Dim firstPartDomain = "http://www.tabnak.ir"
                    Dim attrName = "class"
                    ' Contains an underscore and is passed exactly as written.
                    Dim attrValue = "majles_c_news"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    ' Starts empty, so a failed lookup still yields a valid page made from the
                    ' template alone.
                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' A list page on the same domain as science case 1, with a different class to look
                ' for.
                Case 2
                    '****************************************************************************************
                    Dim mainUrl = "http://www.yjc.ir/fa/list/3/13"
                    Dim firstPartDomain = "http://www.yjc.ir"
                    Dim attrName = "class"
                    ' The same value is used in technology case 0 on another list of this site.
                    Dim attrValue = "list_col1"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Found by id, so attrName is not declared and the shared search field is not
                ' used.
                Case 3
                    '****************************************************************************************
                    Dim mainUrl = "http://www.tasnimnews.com/Home/Category/15/"
                    Dim firstPartDomain = "http://www.tasnimnews.com"
                    ' Element id passed to GetElementbyId as is. Ids are matched case-sensitively.
                    Dim attrValue = "gkMainbody"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    ' Returns Nothing when the page has no element with this id, which leaves the
                    ' placeholder replaced by an empty string.
                    result = doc.GetElementbyId(attrValue)
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    ' The field read back after CorrectPath becomes the content.
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Id-based lookup, sharing the id with science case 2.
                Case 4
                    '****************************************************************************************
                    Dim mainUrl = "http://www.mehrnews.com/service/Politic/Parliament"
                    Dim firstPartDomain = "http://www.mehrnews.com"
                    ' Same id as science case 2, so a change on that site's page layout would
                    ' affect both cases.
                    Dim attrValue = "news"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    ' The direct id lookup skips foundedHtmlNode entirely, so any stale value
                    ' there has no effect on this case.
                    result = doc.GetElementbyId(attrValue)
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Last parliament case. This method has no case 6, unlike ShowTechnologyNews.
                Case 5
                    '****************************************************************************************
                    Dim mainUrl = "http://www.isna.ir/fa/service/Politics/6003"
                    Dim firstPartDomain = "http://www.isna.ir"
                    Dim attrName = "class"
                    ' Same class pair as science case 3 and technology case 6.
                    Dim attrValue = "top news-top3"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' Runs the search that fills the field cleared on the line above.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    ' The browser is pointed at the file written on the line above.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")


            End Select

        Catch ex As Exception
            ' Rethrows unchanged, so a failed parliament fetch reaches the caller with its
            ' original stack trace.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Same pipeline over seven technology sources, index 0 through 6, one more than the other two
    ''' methods.
    ''' </summary>
    Private Sub ShowTechnologyNews()
        Try

            ' An index beyond 6, or -1, matches no case and leaves both the file and the browser
            ' untouched.
            Select Case cboSelection.SelectedIndex
                ' Class-based lookup on a list page of the same site as science case 1.
                Case 0
                    '****************************************************************************************
                    Dim mainUrl = "http://www.yjc.ir/fa/list/7/83"
                    Dim firstPartDomain = "http://www.yjc.ir"
                    Dim attrName = "class"
                    ' Same value as parliament case 2 on another list of this site.
                    Dim attrValue = "list_col1"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    ' The node shown is the CorrectedPathHtmlNode produced by CorrectPath, not the
                    ' original search result.
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Looked up by id, so foundedHtmlNode is neither cleared nor read in this case.
                Case 1
                    '****************************************************************************************
                    Dim mainUrl = "http://www.zoomit.ir/it-news"
                    Dim firstPartDomain = "http://www.zoomit.ir"
                    ' Element id passed to GetElementbyId exactly as written.
                    Dim attrValue = "k2Container"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    ' Nothing when the id is absent, and every later step then treats it as an
                    ' empty result.
                    result = doc.GetElementbyId(attrValue)
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' The page URL has a trailing slash while the base domain below does not.
                Case 2
                    '****************************************************************************************
                    Dim mainUrl = "http://digiato.com/"
                    Dim firstPartDomain = "http://digiato.com"
                    Dim attrName = "class"
                    ' The full multi-class attribute is passed as one value, so the class order
                    ' matters to the lookup.
                    Dim attrValue = "large-6 medium-8 large-push-3 columns main-content"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' Fills foundedHtmlNode, which was cleared on the line before.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Id-based lookup on the site's front page.
                Case 3
                    '****************************************************************************************
                    Dim mainUrl = "http://www.itna.ir/"
                    Dim firstPartDomain = "http://www.itna.ir"
                    ' The id contains an underscore and digits and is passed as is.
                    Dim attrValue = "main_div23"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    ' A direct id lookup with no shared field involved.
                    result = doc.GetElementbyId(attrValue)
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Class-based lookup on the site's front page.
                Case 4
                    '****************************************************************************************
                    Dim mainUrl = "http://gadgetnews.ir"
                    ' Identical to the page URL because the front page itself is fetched.
                    Dim firstPartDomain = "http://gadgetnews.ir"
                    Dim attrName = "class"
                    ' A single class token passed unchanged.
                    Dim attrValue = "cat-box-content"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    ' The final node comes from CorrectedPathHtmlNode after CorrectPath has run.
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Id-based lookup. The same id serves two other cases on this site.
                Case 5
                    '****************************************************************************************
                    Dim mainUrl = "http://www.mehrnews.com/service/HiTech/ICT"
                    Dim firstPartDomain = "http://www.mehrnews.com"
                    ' Same id as science case 2 and parliament case 4.
                    Dim attrValue = "news"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    ' Gives Nothing when the id is missing, which leads to an empty content block.
                    result = doc.GetElementbyId(attrValue)
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Extra technology case. It uses the isna.ir class pair again with a more specific
                ' service path.
                Case 6
                    '****************************************************************************************  Science 
                    Dim mainUrl = "http://www.isna.ir/fa/service/Science%20and%20Tech/2002"
                    Dim firstPartDomain = "http://www.isna.ir"
                    Dim attrName = "class"
                    ' Same two-token class value as science case 3 and parliament case 5.
                    Dim attrValue = "top news-top3"
                    '********************************************************************************************
                    Dim startPathHref As String = firstPartDomain
                    Dim startPath As String = firstPartDomain

                    Dim html As String = GetDataFromInternet(mainUrl)

                    Dim doc As New HtmlDocument()
                    doc.LoadHtml(html)

                    Dim result As HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, attrName, attrValue)
                    result = foundedHtmlNode
                    CorrectedPathHtmlNode = result?.Clone
                    CorrectPath(Nothing, startPathHref, startPath)
                    result = CorrectedPathHtmlNode

                    Dim SaveNodeString = ""
                    If result IsNot Nothing Then
                        SaveNodeString &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf

                        SaveNodeString &= result.OuterHtml

                        SaveNodeString &= "</div>" & vbCrLf
                    End If

                    Dim pageContent = ""
                    pageContent &= My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", SaveNodeString)

                    IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, System.Text.Encoding.UTF8())
                    ' Each branch, this one included, ends by loading the newly written
                    ' index.html.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

            End Select

        Catch ex As Exception
            ' Rethrows the original exception for the caller to handle.
            Throw
        End Try


    End Sub

End Class
