' Handles the category menu, the Go and Next buttons, and the league-table fetch. Each category
' click stores a mode in SelectionMode_, refills cboSelection with that category's sources and
' selects the first. btnGo_Click then dispatches on SelectionMode_ to a Show routine, and
' ShowLeagueTables uses cboSelection.SelectedIndex to pick a source; btnNext_Click advances that
' index and reuses btnGo. ShowLeagueTables downloads a page and cuts one element out of it with
' HtmlAgilityPack. It passes that element through CorrectPath via the shared CorrectedPathHtmlNode
' field, splices it into the embedded index_html template, saves the result to disk and shows it
' in WebBrowser1.
Imports System.IO
Imports HtmlAgilityPack

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "categories"

    ''' <summary>
    ''' Switches to one news category: it sets the mode that btnGo dispatches on, shows the clicked
    ''' item's caption and rebuilds the source list. The order of the Add calls fixes each source's
    ''' index, so here index 0 is the first entry and 6 the last of seven. sender.Text is
    ''' late-bound, so it needs Option Strict Off and a sender with a Text property; any failure is
    ''' swallowed, leaving the form partly updated.
    ''' </summary>
    Private Sub ButtonItem11_Click(sender As Object, e As EventArgs) Handles ButtonItem11.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_بین_الملل
            lblSelectedCategory.Text = sender.Text
            ' Clearing first keeps entries from an earlier category out of this list; without it,
            ' a second click would append a duplicate set.
            cboSelection.Items.Clear()
            With cboSelection
                .Items.Add("farsnews.com خبرگزاری فارس")
                .Items.Add("yjc.ir باشگاه خبرنگاران")
                .Items.Add("tasnimnews.com خبرگزاری تسنیم")
                .Items.Add("mehrnews.com خبرگزاری مهر")
                .Items.Add("isna.ir خبرگزاری ایسنا")
                .Items.Add("irna.ir خبرگزاری ایرنا")
                .Items.Add("snn.ir خبرگزاری دانشجو")
            End With
            ' Selecting index 0 makes Next start from the first source and raises
            ' SelectedIndexChanged, whose handler does nothing.
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the previous handler, but this list has eight entries (indices 0 to 7) with
    ''' an extra source in second place, so every later entry sits one index higher than in lists
    ''' that omit it.
    ''' </summary>
    Private Sub ButtonItem12_Click(sender As Object, e As EventArgs) Handles ButtonItem12.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_اجتماعی
            lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            With cboSelection
                .Items.Add("farsnews.com خبرگزاری فارس")
                .Items.Add("tabnak.ir تابناک")
                .Items.Add("yjc.ir باشگاه خبرنگاران")
                .Items.Add("tasnimnews.com خبرگزاری تسنیم")
                .Items.Add("mehrnews.com خبرگزاری مهر")
                .Items.Add("isna.ir خبرگزاری ایسنا")
                .Items.Add("irna.ir خبرگزاری ایرنا")
                .Items.Add("snn.ir خبرگزاری دانشجو")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonItem13_Click(sender As Object, e As EventArgs) Handles ButtonItem13.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_فرهنگی_و_هنری
            lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            With cboSelection
                .Items.Add("farsnews.com خبرگزاری فارس")
                .Items.Add("yjc.ir باشگاه خبرنگاران")
                .Items.Add("tasnimnews.com خبرگزاری تسنیم")
                ' The same site appears here as two separate entries, at indices 3 and 4, so each
                ' one can be chosen on its own.
                .Items.Add("mehrnews.com خبرگزاری مهر . فرهنگ")
                .Items.Add("mehrnews.com خبرگزاری مهر . هنر")
                .Items.Add("isna.ir خبرگزاری ایسنا")
                .Items.Add("irna.ir خبرگزاری ایرنا")
                .Items.Add("snn.ir خبرگزاری دانشجو")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only six sources, so valid indices are 0 to 5 and Next stops at 5.
    ''' </summary>
    Private Sub ButtonItem14_Click(sender As Object, e As EventArgs) Handles ButtonItem14.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_علمی
            lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            With cboSelection
                .Items.Add("farsnews.com خبرگزاری فارس")
                .Items.Add("yjc.ir باشگاه خبرنگاران")
                .Items.Add("mehrnews.com خبرگزاری مهر")
                .Items.Add("isna.ir خبرگزاری ایسنا")
                .Items.Add("irna.ir خبرگزاری ایرنا")
                .Items.Add("snn.ir خبرگزاری دانشجو")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Six entries that end before the last two sources the other lists carry, so indices 0 to 5
    ''' only.
    ''' </summary>
    Private Sub ButtonItem16_Click(sender As Object, e As EventArgs) Handles ButtonItem16.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_مجلس
            lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            With cboSelection
                .Items.Add("farsnews.com خبرگزاری فارس")
                .Items.Add("tabnak.ir تابناک")
                .Items.Add("yjc.ir باشگاه خبرنگاران")
                .Items.Add("tasnimnews.com خبرگزاری تسنیم")
                .Items.Add("mehrnews.com خبرگزاری مهر")
                .Items.Add("isna.ir خبرگزاری ایسنا")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This list shares few sources with the others, so an index here refers to different sites
    ''' than the same index under other categories.
    ''' </summary>
    Private Sub ButtonItem15_Click(sender As Object, e As EventArgs) Handles ButtonItem15.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_فناوری
            lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            With cboSelection
                .Items.Add("yjc.ir باشگاه خبرنگاران")
                .Items.Add("zoomit.ir زومیت")
                .Items.Add("digiato.com دیجیاتو")
                .Items.Add("itna.ir ایتنا")
                .Items.Add("gadgetnews.ir گجت نیوز")
                .Items.Add("mehrnews.com خبرگزاری مهر")
                .Items.Add("isna.ir خبرگزاری ایسنا")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Eight entries in exactly the same order as the social category list, so indices 0 to 7 line
    ''' up between the two.
    ''' </summary>
    Private Sub ButtonItem17_Click(sender As Object, e As EventArgs) Handles ButtonItem17.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_ورزشی
            lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            With cboSelection
                .Items.Add("farsnews.com خبرگزاری فارس")
                .Items.Add("tabnak.ir تابناک")
                .Items.Add("yjc.ir باشگاه خبرنگاران")
                .Items.Add("tasnimnews.com خبرگزاری تسنیم")
                .Items.Add("mehrnews.com خبرگزاری مهر")
                .Items.Add("isna.ir خبرگزاری ایسنا")
                .Items.Add("irna.ir خبرگزاری ایرنا")
                .Items.Add("snn.ir خبرگزاری دانشجو")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "control events"

    ''' <summary>
    ''' Runs the fetch for the current mode and source on the UI thread. The controls that could
    ''' change the mode or index, or start another run, are disabled first and re-enabled in Finally
    ''' whatever happens.
    ''' </summary>
    Private Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        Try
            ' Clears the previous run's message so a stale offline notice does not linger.
            lblMessages.Text = ""

            btnGo.Enabled = False
            btnNext.Enabled = False
            SideBar1.Enabled = False
            cboSelection.Enabled = False

            ' Dispatches on the mode last stored by a menu click; ShowLeagueTables, for instance,
            ' then reads cboSelection.SelectedIndex itself to choose a source.
            Select Case SelectionMode_

                ' No category chosen yet: nothing runs, but the controls are still toggled and the
                ' offline check still happens.
                Case SelectionMode.None

                Case SelectionMode.جدول_لیگهای_ورزشی
                    ShowLeagueTables()

                Case SelectionMode.آخرین_اخبار_ورزشی
                    ShowLatestSportsNews()

                Case SelectionMode.آخرین_قیمت_سکه_طلا_ارز
                    ShowCoinGoldAndCurrencyPrices()

                Case SelectionMode.آخرین_قیمت_خودرو
                    ShowCarPrices()

                Case SelectionMode.اخبار_سینما
                    ShowCinemaNews()

                ' This mode has no routine, so Go does nothing visible for it.
                Case SelectionMode.اخبار_از_خبرگزاریهای_مهم

                Case SelectionMode.عناوین_اخبار_روز
                    ShowNewsHeadlines()

                Case SelectionMode.اخبار_سیاسی
                    ShowPoliticalNews()

                Case SelectionMode.اخبار_اقتصادی
                    ShowEconomicNews()

                Case SelectionMode.اخبار_بین_الملل
                    ShowInternationalNews()

                Case SelectionMode.اخبار_اجتماعی
                    ShowSocialNews()

                Case SelectionMode.اخبار_فرهنگی_و_هنری
                    ShowCulturalAndArtNews()

                Case SelectionMode.اخبار_علمی
                    ShowScienceNews()

                Case SelectionMode.اخبار_مجلس
                    ShowParliamentNews()

                Case SelectionMode.اخبار_فناوری
                    ShowTechnologyNews()

                Case SelectionMode.اخبار_ورزشی
                    ShowSportsNews()

            End Select

            ' This check runs after the dispatch, so the message appears on every run while
            ' WebBrowser1 reports offline mode, even when the dispatch did nothing.
            If WebBrowser1.IsOffline Then
                lblMessages.Text = "نرم افزار ویندوز اکسپلورر در مود آفلاین می باشد آنرا آنلاین نمایید"
            End If

            ' Processes pending window messages, such as repaints, before the Finally block
            ' re-enables the controls.
            My.Application.DoEvents()
        Catch ex As Exception
            ' Errors rethrown by the Show routines, for example a failed file write in
            ' ShowLeagueTables, surface here as a message box.
            MsgBox(ex.Message)
        Finally
            btnGo.Enabled = True
            btnNext.Enabled = True
            SideBar1.Enabled = True
            cboSelection.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the next source and runs it. The bound check stops at the last item: with 6 items
    ''' and index 5, 6 &lt;= 5 fails and nothing happens. With an empty list the index is -1 and 0
    ''' &lt;= -1 also fails; with items but no selection, index 0 is chosen.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try
            If cboSelection.SelectedIndex + 1 <= cboSelection.Items.Count - 1 Then
                cboSelection.SelectedIndex = cboSelection.SelectedIndex + 1
                ' PerformClick routes through btnGo_Click, so the disable/re-enable and error
                ' handling apply here too; the empty Catch here only covers the index change.
                btnGo.PerformClick()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSelection.SelectedIndexChanged
    End Sub

#End Region

#Region "get data functions"

    ''' <summary>
    ''' Builds a league-table page for the selected source index. Indices 0 to 5 each load a
    ''' different standings page from the same site, and the six cases differ only in the url. Any
    ''' other index, including -1, matches no case and leaves the browser as it was. Exceptions are
    ''' rethrown so that btnGo_Click reports them.
    ''' </summary>
    Private Sub ShowLeagueTables()
        Try
            Select Case cboSelection.SelectedIndex
                Case 0
                    'varzesh3
                    Dim url As String = "http://www.varzesh3.com/leaguecomshow.do?machesid=standing90-900129-900507-full"
                    Dim scheme As String = "http://www.varzesh3.com"
                    Dim Base_href As String = "http://www.varzesh3.com"
                    Dim ElementId As String = "anc-op"

                    ' GetDataFromInternet supplies the page markup, which HtmlAgilityPack parses
                    ' even when the HTML is malformed.
                    Dim value As String = GetDataFromInternet(url)

                    Dim doc As New HtmlDocument
                    doc.LoadHtml(value)

                    Dim nodeNew As HtmlNode = Nothing
                    ' Returns Nothing when no element has this id, for example if the page layout
                    ' changes; ?.Clone then stores Nothing and the table is left out.
                    nodeNew = doc.GetElementbyId(ElementId)
                    ' Clone gives a detached deep copy, so changes made through
                    ' CorrectedPathHtmlNode do not touch doc; the field is the hand-off to
                    ' CorrectPath.
                    CorrectedPathHtmlNode = nodeNew?.Clone

                    ' This call must come after the field is set and before it is read back. The
                    ' site root is passed as both scheme and base, and the result is taken from
                    ' CorrectedPathHtmlNode rather than from a return value.
                    CorrectPath(Nothing, scheme, Base_href)

                    nodeNew = Me.CorrectedPathHtmlNode

                    Dim str As String = ""
                    ' When the element was missing, str stays empty and the placeholder is
                    ' replaced with nothing, so the template shows without a table.
                    If nodeNew IsNot Nothing Then
                        ' Wraps the table in a column div; only this opening tag goes through
                        ' ReplaceSingleQute, while the table markup is inserted as it is.
                        str &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        str &= nodeNew.OuterHtml
                        str &= "</div>"
                    End If

                    Dim content As String = ""
                    content &= My.Resources.index_html
                    ' VB's Replace swaps every occurrence of the marker, so the template must
                    ' contain it for the table to appear.
                    content = Replace(content, "**replace_content**", str)
                    ' Overwrites the same file on each run. The html\html_templates folder under
                    ' the startup path must already exist, or WriteAllText throws and the error
                    ' reaches btnGo_Click. UTF8 keeps non-ASCII text in the page intact.
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", content, System.Text.Encoding.UTF8)

                    ' Navigate returns before the page finishes loading, so btnGo_Click may
                    ' re-enable the controls while WebBrowser1 is still rendering.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Cases 1 to 5 repeat case 0 step for step with a different standings url, so a
                ' change to one case must be made in all six.
                Case 1
                    'varzesh3
                    Dim url As String = "http://www.varzesh3.com/leaguecomshow.do?machesid=standing90-900134-900516-full"
                    Dim scheme As String = "http://www.varzesh3.com"
                    Dim Base_href As String = "http://www.varzesh3.com"
                    Dim ElementId As String = "anc-op"

                    Dim value As String = GetDataFromInternet(url)

                    Dim doc As New HtmlDocument
                    doc.LoadHtml(value)

                    Dim nodeNew As HtmlNode = Nothing
                    nodeNew = doc.GetElementbyId(ElementId)
                    CorrectedPathHtmlNode = nodeNew?.Clone

                    CorrectPath(Nothing, scheme, Base_href)

                    nodeNew = Me.CorrectedPathHtmlNode

                    Dim str As String = ""
                    If nodeNew IsNot Nothing Then
                        str &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        str &= nodeNew.OuterHtml
                        str &= "</div>"
                    End If

                    Dim content As String = ""
                    content &= My.Resources.index_html
                    content = Replace(content, "**replace_content**", str)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", content, System.Text.Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 2
                    'varzesh3
                    Dim url As String = "http://www.varzesh3.com/leaguecomshow.do?machesid=standing90-900132-900514-full"
                    Dim scheme As String = "http://www.varzesh3.com"
                    Dim Base_href As String = "http://www.varzesh3.com"
                    Dim ElementId As String = "anc-op"

                    Dim value As String = GetDataFromInternet(url)

                    Dim doc As New HtmlDocument
                    doc.LoadHtml(value)

                    Dim nodeNew As HtmlNode = Nothing
                    nodeNew = doc.GetElementbyId(ElementId)
                    CorrectedPathHtmlNode = nodeNew?.Clone

                    CorrectPath(Nothing, scheme, Base_href)

                    nodeNew = Me.CorrectedPathHtmlNode

                    Dim str As String = ""
                    If nodeNew IsNot Nothing Then
                        str &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        str &= nodeNew.OuterHtml
                        str &= "</div>"
                    End If

                    Dim content As String = ""
                    content &= My.Resources.index_html
                    content = Replace(content, "**replace_content**", str)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", content, System.Text.Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 3
                    'varzesh3
                    Dim url As String = "http://www.varzesh3.com/leaguecomshow.do?machesid=standing90-900133-900515-full"
                    Dim scheme As String = "http://www.varzesh3.com"
                    Dim Base_href As String = "http://www.varzesh3.com"
                    Dim ElementId As String = "anc-op"

                    Dim value As String = GetDataFromInternet(url)

                    Dim doc As New HtmlDocument
                    doc.LoadHtml(value)

                    Dim nodeNew As HtmlNode = Nothing
                    nodeNew = doc.GetElementbyId(ElementId)
                    CorrectedPathHtmlNode = nodeNew?.Clone

                    CorrectPath(Nothing, scheme, Base_href)

                    nodeNew = Me.CorrectedPathHtmlNode

                    Dim str As String = ""
                    If nodeNew IsNot Nothing Then
                        str &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        str &= nodeNew.OuterHtml
                        str &= "</div>"
                    End If

                    Dim content As String = ""
                    content &= My.Resources.index_html
                    content = Replace(content, "**replace_content**", str)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", content, System.Text.Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 4
                    'varzesh3
                    Dim url As String = "http://www.varzesh3.com/leaguecomshow.do?machesid=standing90-900130-900512-full"
                    Dim scheme As String = "http://www.varzesh3.com"
                    Dim Base_href As String = "http://www.varzesh3.com"
                    Dim ElementId As String = "anc-op"

                    Dim value As String = GetDataFromInternet(url)

                    Dim doc As New HtmlDocument
                    doc.LoadHtml(value)

                    Dim nodeNew As HtmlNode = Nothing
                    nodeNew = doc.GetElementbyId(ElementId)
                    CorrectedPathHtmlNode = nodeNew?.Clone

                    CorrectPath(Nothing, scheme, Base_href)

                    nodeNew = Me.CorrectedPathHtmlNode

                    Dim str As String = ""
                    If nodeNew IsNot Nothing Then
                        str &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        str &= nodeNew.OuterHtml
                        str &= "</div>"
                    End If

                    Dim content As String = ""
                    content &= My.Resources.index_html
                    content = Replace(content, "**replace_content**", str)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", content, System.Text.Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 5
                    'varzesh3
                    Dim url As String = "http://www.varzesh3.com/leaguecomshow.do?machesid=standing90-900131-900513-full"
                    Dim scheme As String = "http://www.varzesh3.com"
                    Dim Base_href As String = "http://www.varzesh3.com"
                    Dim ElementId As String = "anc-op"

                    Dim value As String = GetDataFromInternet(url)

                    Dim doc As New HtmlDocument
                    doc.LoadHtml(value)

                    Dim nodeNew As HtmlNode = Nothing
                    nodeNew = doc.GetElementbyId(ElementId)
                    CorrectedPathHtmlNode = nodeNew?.Clone

                    CorrectPath(Nothing, scheme, Base_href)

                    nodeNew = Me.CorrectedPathHtmlNode

                    Dim str As String = ""
                    If nodeNew IsNot Nothing Then
                        str &= ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        str &= nodeNew.OuterHtml
                        str &= "</div>"
                    End If

                    Dim content As String = ""
                    content &= My.Resources.index_html
                    content = Replace(content, "**replace_content**", str)
                    System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", content, System.Text.Encoding.UTF8)

                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
            End Select

        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its stack trace intact.
            Throw
        End Try
    End Sub

#End Region

End Class
