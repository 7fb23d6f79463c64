' Downloads a news-section page from a source chosen in cboSelection, cuts out one container
' element and shows it in WebBrowser1 through a local HTML file. Every case runs one pipeline:
' fetch with GetDataFromInternet, parse with HtmlAgilityPack, find the container by attribute
' search or by id, clone it into CorrectedPathHtmlNode so CorrectPath can rewrite it against the
' site's base address, then splice its markup into the index_html template. The search and the
' correction exchange nodes through the form fields foundedHtmlNode and CorrectedPathHtmlNode, so
' each must be set just before its call and read just after.
Imports DevComponents.DotNetBar
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports HtmlAgilityPack
Imports html_Parser.TempData

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Renders the container for the social-news page of the source at cboSelection.SelectedIndex.
    ''' Indexes 0 through 7 each pick one source. Any other index, such as -1 when nothing is
    ''' selected, matches no case, so the browser keeps showing whatever page it already had.
    ''' </summary>
    Private Sub ShowSocialNews()
        ' A failed download, parse step or write stops the rest of the case. The browser keeps its
        ' previous page unless the template file had already been rewritten before the failure.
        Try


            ' This index table differs from the one in ShowCulturalAndArtNews, where the same
            ' index can select a different site. The combo box items must be listed in the order
            ' of the cases of whichever method is being called.
            Select Case cboSelection.SelectedIndex
                Case 0

                    'http://www.farsnews.com/social
                    Dim URL As String = "http://farsnews.com/social"
                    ' Base address handed to CorrectPath. Like every base address here, it is the
                    ' scheme and host of URL with no trailing slash.
                    Dim enBasePath As String = "http://farsnews.com"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    ' The whole class attribute text, spaces included, is searched for as one
                    ' value rather than as a single class name. A page that adds, drops or
                    ' reorders one of these classes can make the search find nothing, which leaves
                    ' the content area empty.
                    Dim AttrituteValue As String = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    ' LoadHtml tolerates malformed markup, so a page whose layout changed still
                    ' parses. The failure then shows up later as no node being found, not as an
                    ' exception here.
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    ' Cleared first because FindAttributeValueInHtmlNodes reports its match only
                    ' through this form field. Without the reset, a search that finds nothing
                    ' could leave the node from an earlier selection in place, and another page's
                    ' content would be shown.
                    foundedHtmlNode = Nothing
                    ' Walks the parsed tree from the document root. The result is read back from
                    ' foundedHtmlNode on the next line, not returned.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    ' The null-conditional Clone leaves CorrectedPathHtmlNode as Nothing instead
                    ' of throwing when no container was found. Otherwise CorrectPath edits the
                    ' copy, and the node inside doc stays as parsed.
                    CorrectedPathHtmlNode = myNode?.Clone
                    ' CorrectPath gets no node argument and works on CorrectedPathHtmlNode, which
                    ' is why that field is filled just before this call and read just after. Here
                    ' both base-address arguments are the same host.
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    ' From here on, myNode is the corrected copy, or Nothing when the search
                    ' failed.
                    myNode = CorrectedPathHtmlNode


                    ' Buffer stays empty when no container was found. The template is still
                    ' written and shown, just with nothing in its content slot.
                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        ' The wrapper tag is written with single quotes and passed through
                        ' ReplaceSingleQute, while the extracted OuterHtml below goes into the
                        ' buffer untouched.
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        ' OuterHtml includes the container's own opening and closing tags, so its
                        ' class or id comes along with its children.
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    ' The template is read from the compiled resources, so each call starts from a
                    ' fresh copy and not from the file written by the previous call.
                    pageContent += My.Resources.index_html
                    ' Replace swaps every occurrence of the placeholder. If the resource lacked
                    ' the placeholder, the page would be written unchanged with no news in it.
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    ' Written as UTF-8 so that any character in the fetched text can be stored.
                    ' The html\html_templates folder under the startup path must already exist,
                    ' because WriteAllText does not create directories and would throw here. The
                    ' Catch below passes that exception on.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    ' The browser loads the file that was just written, so the write must come
                    ' first. Every source uses this same path, and navigating to it again picks up
                    ' the new content.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Same pipeline as case 0. Only the source address, base address and class value
                ' differ.
                Case 1
                    Dim URL As String = "http://www.tabnak.ir/fa/social"
                    Dim enBasePath As String = "http://www.tabnak.ir"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    ' A single class name here, rather than a full class list as in case 0.
                    Dim AttrituteValue As String = "majles_c_news_y"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Same pipeline again. This host and class value reappear as case 1 of
                ' ShowCulturalAndArtNews, with the art section in the path.
                Case 2
                    Dim URL As String = "http://www.yjc.ir/fa/social"
                    Dim enBasePath As String = "http://www.yjc.ir"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    Dim AttrituteValue As String = "ser_col2"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Finds the container by id instead of by attribute search, so foundedHtmlNode is
                ' neither reset nor read in this case.
                Case 3
                    Dim URL As String = "http://www.tasnimnews.com/Home/Category/2/"
                    Dim enBasePath As String = "http://www.tasnimnews.com"
                    ' find Id with Name
                    Dim AttrituteId As String = "gkMainbody"

                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    ' GetElementbyId returns Nothing when no element carries the id. The
                    ' null-conditional Clone below turns that into an empty content slot.
                    myNode = doc.GetElementbyId(AttrituteId)
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Also an id lookup. Cases 3 and 4 of ShowCulturalAndArtNews use the same id on
                ' other sections of this host.
                Case 4
                    Dim URL As String = "http://www.mehrnews.com/service/Society"
                    Dim enBasePath As String = "http://www.mehrnews.com"
                    ' find Id with Name
                    Dim AttrituteId As String = "news"

                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    myNode = doc.GetElementbyId(AttrituteId)
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Back to the attribute search. The same class value is used for this host's page
                ' in the cultural method.
                Case 5
                    Dim URL As String = "http://www.isna.ir/fa/service/Social"
                    Dim enBasePath As String = "http://www.isna.ir"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    ' Two class names joined by a space, searched for as one value in the same way
                    ' as case 0.
                    Dim AttrituteValue As String = "top news-top3"

                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                Case 6
                    ' The path is kept in percent-encoded form inside the literal, so no further
                    ' escaping is applied here.
                    Dim URL As String = "http://www.irna.ir/fa/services/32/%D8%A7%D8%AC%D8%AA%D9%85%D8%A7%D8%B9%DB%8C"
                    Dim enBasePath As String = "http://www.irna.ir"
                    ' Second base address, passed as CorrectPath's third argument. It holds the
                    ' same value as enBasePath, so the call receives matching arguments as in the
                    ' other cases, but it can be changed on its own for this source.
                    Dim enBasePath2 As String = "http://www.irna.ir"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    Dim AttrituteValue As String = "Box1"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    ' Unlike the other cases, the third argument comes from enBasePath2 and not
                    ' from enBasePath.
                    CorrectPath(Nothing, enBasePath, enBasePath2)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Case 7 of the cultural method fetches the same host and service path with a
                ' different trailing number.
                Case 7
                    Dim URL As String = "http://snn.ir/service/news/5"
                    Dim enBasePath As String = "http://snn.ir"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    Dim AttrituteValue As String = "Centers"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")


            End Select


        Catch ex As Exception
            ' Throw with no argument rethrows the original exception with its stack trace.
            ' Network, parsing and file errors therefore reach the caller exactly as raised, and
            ' nothing is displayed or logged here.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Renders the container for the culture and art page of the source at
    ''' cboSelection.SelectedIndex, using the same pipeline as ShowSocialNews. Cases 3 and 4 point
    ''' at two sections of one host, so the eight cases cover seven distinct hosts.
    ''' </summary>
    Private Sub ShowCulturalAndArtNews()
        Try


            ' Index 1 here selects the host that is index 2 in ShowSocialNews, and the host at
            ' social index 1 has no entry in this method. The two methods therefore do not share
            ' one index table.
            Select Case cboSelection.SelectedIndex
                ' Same host and class value as social case 0. Only the section path differs.
                Case 0

                    'http://www.farsnews.com/culture
                    Dim URL As String = "http://farsnews.com/culture"
                    Dim enBasePath As String = "http://farsnews.com"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    Dim AttrituteValue As String = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Same host and class value as social case 2, fetching the art section.
                Case 1
                    Dim URL As String = "http://www.yjc.ir/fa/art"
                    Dim enBasePath As String = "http://www.yjc.ir"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    Dim AttrituteValue As String = "ser_col2"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Same host and id as social case 3. Only the category number in the path changes.
                Case 2
                    Dim URL As String = "http://www.tasnimnews.com/Home/Category/4/"
                    Dim enBasePath As String = "http://www.tasnimnews.com"
                    ' find Id with Name
                    Dim AttrituteId As String = "gkMainbody"

                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    ' As in the social id cases, foundedHtmlNode is untouched, and a missing id
                    ' yields Nothing.
                    myNode = doc.GetElementbyId(AttrituteId)
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Cases 3 and 4 fetch two sections of the same host and look up the same id, so a
                ' change to that site's layout affects both.
                Case 3
                    Dim URL As String = "http://www.mehrnews.com/service/Culture"
                    Dim enBasePath As String = "http://www.mehrnews.com"
                    ' find Id with Name
                    Dim AttrituteId As String = "news"

                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    myNode = doc.GetElementbyId(AttrituteId)
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Identical to case 3 except for the service path.
                Case 4
                    Dim URL As String = "http://www.mehrnews.com/service/Art"
                    Dim enBasePath As String = "http://www.mehrnews.com"
                    ' find Id with Name
                    Dim AttrituteId As String = "news"

                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    myNode = doc.GetElementbyId(AttrituteId)
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' The space in the service name is escaped as %20 inside the literal.
                Case 5
                    Dim URL As String = "http://www.isna.ir/fa/service/Culture%20and%20Art"
                    Dim enBasePath As String = "http://www.isna.ir"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    Dim AttrituteValue As String = "top news-top3"

                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)

                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' The path is percent-encoded in the literal, as in case 6 of ShowSocialNews.
                Case 6
                    Dim URL As String = "http://www.irna.ir/fa/services/41/%D9%81%D8%B1%D9%87%D9%86%DA%AF%DB%8C"
                    Dim enBasePath As String = "http://www.irna.ir"
                    Dim enBasePath2 As String = "http://www.irna.ir"

                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    Dim AttrituteValue As String = "Box1"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    ' As in case 6 of ShowSocialNews, the third argument is the separate
                    ' enBasePath2.
                    CorrectPath(Nothing, enBasePath, enBasePath2)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Same host and class as case 7 of ShowSocialNews. Only the trailing number of the
                ' service path differs.
                Case 7
                    Dim URL As String = "http://snn.ir/service/news/4"
                    Dim enBasePath As String = "http://snn.ir"
                    ' find class with Name
                    Dim AttrituteName As String = "class"
                    Dim AttrituteValue As String = "Centers"


                    'get html data from server
                    Dim htmlData As String = GetDataFromInternet(URL)

                    'load html data + load whole dom
                    Dim doc As New HtmlAgilityPack.HtmlDocument()
                    doc.LoadHtml(htmlData)

                    Dim myNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode, AttrituteName, AttrituteValue)
                    myNode = foundedHtmlNode
                    CorrectedPathHtmlNode = myNode?.Clone
                    CorrectPath(Nothing, enBasePath, enBasePath)
                    myNode = CorrectedPathHtmlNode


                    Dim Buffer As String = ""
                    If Not myNode Is Nothing Then
                        Buffer += ReplaceSingleQute("<div class='col-md-12'>") + vbNewLine
                        Buffer += myNode.OuterHtml
                        Buffer += "</div>" + vbNewLine
                    End If

                    Dim pageContent As String = ""
                    pageContent += My.Resources.index_html
                    pageContent = Replace(pageContent, "**replace_content**", Buffer)


                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", pageContent, Encoding.UTF8)

                    ' Both methods end by loading the same local file, so whichever ran last
                    ' decides what the browser shows.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

            End Select


        Catch ex As Exception
            ' Rethrows unchanged, as in ShowSocialNews.
            Throw
        End Try
    End Sub

End Class
