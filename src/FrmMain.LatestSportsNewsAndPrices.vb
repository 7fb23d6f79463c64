' Fetches a page from one of several fixed web sources chosen by the selection combo box, cuts one
' element out of it with HtmlAgilityPack, and shows that element in the form's embedded browser.
' Each case follows the same path: download the HTML, find the element either by id or through
' FindAttributeValueInHtmlNodes, put a clone in the form-level CorrectedPathHtmlNode field, call
' CorrectPath with the source's base address, and read the field back. The result is wrapped in a
' div and substituted for the **replace_content** placeholder in the index_html resource. It is
' then written to html\html_templates\index.html under the startup path, and that file is loaded
' into WebBrowser1. The node passes between these steps through form-level fields rather than
' arguments or return values, so the order of assignment, call and read-back in each case must be
' kept.
Imports DevComponents.DotNetBar

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders one sports-news source according to cboSelection.SelectedIndex, cases 0 through 6.
    ''' Any other index, including -1 when nothing is selected, matches no case and leaves the
    ''' browser unchanged. Cases 0, 1 and 6 find the element by id, and cases 2 to 5 find it by a
    ''' class attribute value. The same index means a different source in
    ''' ShowCoinGoldAndCurrencyPrices, so an index only has meaning together with whichever of the
    ''' two methods is called.
    ''' </summary>
    Private Sub ShowLatestSportsNews()
        Try
            Select Case cboSelection.SelectedIndex
				Case 0
                    '
					' ورزشی
					'
					Dim UrlToParse As String = "http://www.varzesh3.com"
					' baseHostName and baseUrl hold equal values in every case of both methods,
					' and they are used only as the last two arguments to CorrectPath.
					Dim baseHostName As String = "http://www.varzesh3.com"
					Dim baseUrl As String = "http://www.varzesh3.com"
                    ' The id must match the target page's markup exactly. If the page no longer
                    ' has it, GetElementbyId returns Nothing and the case renders the template
                    ' with an empty body instead of raising an error.
                    Dim searchIDTerm As String = "latest-football-news"

                    '
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    ' The null-conditional ?. turns a missing element into Nothing instead of
                    ' throwing. Storing a clone means CorrectPath handles a copy of the element
                    ' rather than the node inside the parsed document.
                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    ' No node is passed in here (the first argument is Nothing) and nothing is
                    ' returned. The node is handed over only through CorrectedPathHtmlNode, which
                    ' is set just before this call and read back just after it.
                    CorrectPath(Nothing, baseHostName, baseUrl)

                    ' Reading the field back picks up whatever CorrectPath left in it. If
                    ' CorrectPath changed nothing, the field still holds the clone, or Nothing
                    ' when no element was found.
                    FilteredNode = CorrectedPathHtmlNode

                    ' bodyStr stays empty when no element was found, so the placeholder is
                    ' replaced by nothing and the template is shown without content.
                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        ' The wrapper is written with single quotes and passed through
                        ' ReplaceSingleQute before it is appended. Cases 0 and 1 here and every
                        ' price case use col-md-6, while news cases 2 to 6 use col-md-12.
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        ' OuterHtml includes the element's own opening tag and attributes, not
                        ' only its children, so the id or class used to find it is carried into
                        ' the generated page.
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    ' The template is read from the index_html resource on every call and only
                    ' this local string is changed, so each render starts from a template that
                    ' still contains its placeholder.
                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    ' A start of 1 keeps the whole template, because a larger start would drop the
                    ' text before that position. The omitted count replaces every occurrence, so a
                    ' template holding the placeholder twice would get the body twice.
                    ' CompareMethod.Binary makes the match case-sensitive, so the template must
                    ' contain exactly **replace_content**.
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    ' Every case of both methods writes this same file, so each call overwrites
                    ' the previous output. The encoding is given as UTF-8 so the non-Latin text in
                    ' the scraped markup is stored intact. WriteAllText does not create folders,
                    ' so html\html_templates must already exist under the startup path.
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    ' Because the browser navigates to the file just written, relative references
                    ' in the template resolve against the html_templates folder.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				' Same pipeline as case 0, with a different page and a different element id.
				Case 1
                    '
					' لایو اسکور
					'
					Dim UrlToParse As String = "http://www.varzesh3.com/livescore/"
					Dim baseHostName As String = "http://www.varzesh3.com"
					Dim baseUrl As String = "http://www.varzesh3.com"
                    Dim searchIDTerm As String = "anc-op"

                    '
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        ' Unlike the other cases, no line break follows the closing div; this only
                        ' changes whitespace in the generated page.
                        bodyStr &= "</div>"
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				' Cases 2 through 5 find the element by attribute instead of by id, searching with
				' FindAttributeValueInHtmlNodes from the document root.
				Case 2
                    '
					'  تبناک ورزشی
					'
					Dim UrlToParse As String = "http://www.tabnak.ir/fa/sport"
					Dim baseHostName As String = "http://www.tabnak.ir"
					Dim baseUrl As String = "http://www.tabnak.ir"
                    ' The attribute search takes a name and a value. Here the value is a single
                    ' class name, whereas cases 3 and 4 pass a whole multi-token class string.
                    Dim searchAttribute As String = "class"
					Dim searchAttributeValue As String = "sp_content"

                    '
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing

                    ' foundedHtmlNode carries the search's result and is cleared first. A search
                    ' that sets nothing therefore leaves it Nothing, rather than leaving the node
                    ' from an earlier search in place.
                    foundedHtmlNode = Nothing
                    ' The search begins at DocumentNode, the root of the parsed tree, so any
                    ' element in the page can be reached. Which element is kept when several carry
                    ' the value is decided inside FindAttributeValueInHtmlNodes.
                    FindAttributeValueInHtmlNodes(doc.DocumentNode,
                                                  searchAttribute, searchAttributeValue)

                    ' From here the found node goes through the same clone, CorrectPath and
                    ' read-back steps as the id-based cases.
                    FilteredNode = foundedHtmlNode
                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				' Cases 3 and 4 share the same base values and differ only in the page fetched and
				' the class string searched for.
				Case 3
                    '
                    ' فارس نیوز ورزشی
                    '
                    Dim UrlToParse As String = "http://farsnews.com/sports/allstories"
                    Dim baseHostName As String = "http://farsnews.com"
                    Dim baseUrl As String = "http://farsnews.com"
                    Dim searchAttribute As String = "class"
                    ' This value is the element's complete class attribute text, with its tokens
                    ' in this order, not one class name. Whether it matches therefore depends on
                    ' how FindAttributeValueInHtmlNodes compares attribute values.
                    Dim searchAttributeValue As String = "titleofnewspane col-lg-8 col-md-9"

                    '
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode,
                                                  searchAttribute, searchAttributeValue)

                    FilteredNode = foundedHtmlNode
                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				Case 4
                    '
                    ' فارس نیوز غیر ورزشی
                    '
                    Dim UrlToParse As String = "http://farsnews.com/sports"
                    Dim baseHostName As String = "http://farsnews.com"
                    Dim baseUrl As String = "http://farsnews.com"
                    Dim searchAttribute As String = "class"
                    Dim searchAttributeValue As String = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"

                    '
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode,
                                                  searchAttribute, searchAttributeValue)

                    FilteredNode = foundedHtmlNode
                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				' Case 5 goes back to a single class name as the search value, like case 2.
				Case 5
                    '
					' خبر فوری ورزشی
					'
					Dim UrlToParse As String = "http://www.yjc.ir/fa/sports"
					Dim baseHostName As String = "http://www.yjc.ir"
					Dim baseUrl As String = "http://www.yjc.ir"
                    Dim searchAttribute As String = "class"
					Dim searchAttributeValue As String = "ser_col2"

                    '
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing

                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(doc.DocumentNode,
                                                  searchAttribute, searchAttributeValue)

                    FilteredNode = foundedHtmlNode
                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				' Case 6 goes back to lookup by id, like cases 0 and 1, so foundedHtmlNode is not
				' involved.
				Case 6
                    '
                    ' تسنیم ورزشی
                    '
                    Dim UrlToParse As String = "http://www.tasnimnews.com/Home/Category/3/"
                    Dim baseHostName As String = "http://www.tasnimnews.com"
                    Dim baseUrl As String = "http://www.tasnimnews.com"
                    Dim searchIDTerm As String = "gkMainbody"

                    '
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode = doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

            End Select

        Catch ex As Exception
            ' The Catch block only rethrows with Throw, which keeps the original stack trace.
            ' Download, parse and file errors therefore reach the caller of this method unchanged,
            ' and nothing is shown or logged here.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Renders one price table or chart element according to the same cboSelection.SelectedIndex,
    ''' cases 0 to 6, each found by id; an index outside that range does nothing. Cases 0 to 2
    ''' download one page and cases 3 to 6 another. No downloaded page is kept between calls, so
    ''' each call downloads again.
    ''' </summary>
    Private Sub ShowCoinGoldAndCurrencyPrices()
        Try
            Select Case cboSelection.SelectedIndex
                Case 0
                    '
					' بازار اونس طلا
                    '
                    Dim UrlToParse As String = "http://www.fibazar.ir/v/currency_prices"
                    Dim baseHostName As String = "http://www.fibazar.ir"
                    Dim baseUrl As String = "http://www.fibazar.ir"
                    ' Cases 0, 1 and 2 fetch the same page and differ only in the element id they
                    ' cut out of it.
                    Dim searchIDTerm As String = "tbl_container_curr-mrkt"

					'
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				Case 1
                    '
					' بازار اونس طلا و ارز
                    '
                    Dim UrlToParse As String = "http://www.fibazar.ir/v/currency_prices"
                    Dim baseHostName As String = "http://www.fibazar.ir"
                    Dim baseUrl As String = "http://www.fibazar.ir"
                    Dim searchIDTerm As String = "tbl_container_cbi-curr"

					'
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				Case 2
                    '
					' نمودار اونس طلا
                    '
                    Dim UrlToParse As String = "http://www.fibazar.ir/v/currency_prices"
                    Dim baseHostName As String = "http://www.fibazar.ir"
                    Dim baseUrl As String = "http://www.fibazar.ir"
                    ' Cases 4 and 6 also use this id, but on the other page. Ids are looked up
                    ' within each downloaded document, so the same id can name different elements
                    ' on different pages.
                    Dim searchIDTerm As String = "tbl_container_graph"

					'
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				' Cases 3 to 6 fetch the second page, each looking up its own element id.
				Case 3
                    '
					'  قیمت بورس کالای 50 ارزش نهایی
                    '
                    Dim UrlToParse As String = "http://www.fibazar.ir/v/coin_prices"
                    Dim baseHostName As String = "http://www.fibazar.ir"
                    Dim baseUrl As String = "http://www.fibazar.ir"
                    Dim searchIDTerm As String = "tbl_container_coin-mrkt"

					'
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				Case 4
                    '
					'  نمودار قیمت بورس کالای 50 ارزش نهایی
                    '
                    Dim UrlToParse As String = "http://www.fibazar.ir/v/coin_prices"
                    Dim baseHostName As String = "http://www.fibazar.ir"
                    Dim baseUrl As String = "http://www.fibazar.ir"
                    ' Cases 4 and 6 fetch the same page and look up the same id, so they produce
                    ' the same output.
                    Dim searchIDTerm As String = "tbl_container_graph"

                    '
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				Case 5
                    '
					' قیمت سکه
                    '
                    Dim UrlToParse As String = "http://www.fibazar.ir/v/coin_prices"
                    Dim baseHostName As String = "http://www.fibazar.ir"
                    Dim baseUrl As String = "http://www.fibazar.ir"
                    Dim searchIDTerm As String = "tbl_container_gold-mrkt"

					'
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

				Case 6
                    '
					' نمودار قیمت سکه
                    '
                    Dim UrlToParse As String = "http://www.fibazar.ir/v/coin_prices"
                    Dim baseHostName As String = "http://www.fibazar.ir"
                    Dim baseUrl As String = "http://www.fibazar.ir"
                    Dim searchIDTerm As String = "tbl_container_graph"

					'
                    ' get html from website
                    '
                    Dim htmlFromWebsite As String =
                        GetDataFromInternet(UrlToParse)

                    Dim doc = New HtmlAgilityPack.HtmlDocument
                    doc.LoadHtml(htmlFromWebsite)

                    Dim FilteredNode As HtmlAgilityPack.HtmlNode = Nothing
                    FilteredNode =
                        doc.GetElementbyId(searchIDTerm)

                    CorrectedPathHtmlNode = FilteredNode?.Clone

                    CorrectPath(Nothing, baseHostName, baseUrl)

                    FilteredNode = CorrectedPathHtmlNode

                    Dim bodyStr As String = ""
                    If FilteredNode IsNot Nothing Then
                        bodyStr &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        bodyStr &= FilteredNode.OuterHtml
                        bodyStr &= "</div>" & vbCrLf
                    End If

                    Dim masterHtmlText As String = ""
                    masterHtmlText &= My.Resources.index_html
                    masterHtmlText = Replace(masterHtmlText,
                                             "**replace_content**", bodyStr, 1, , CompareMethod.Binary)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html",
                                                masterHtmlText, System.Text.Encoding.UTF8)
                    ' As in every case, the file written just above is the one loaded, so the
                    ' browser shows whichever selection was rendered last.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

            End Select

        Catch ex As Exception
            ' Rethrows with the original stack trace, so callers see the same failure as in the
            ' news method.
            Throw
        End Try

    End Sub

End Class
