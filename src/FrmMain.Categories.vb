' Menu handlers that choose a content category and fill the source list for it. Most of them store
' the category in the shared SelectionMode_ field, copy the clicked item's text into
' lblSelectedCategory, refill cboSelection with one label per source page, and then select the
' first entry. For the cinema, headline and political lists, each label's position matches a Case
' number in ShowCinemaNews, ShowNewsHeadlines and ShowPoliticalNews, so the order of labels here
' and the order of branches there must change together. ButtonItem6_Click is different: it fetches
' and renders one page directly. It uses the same search, clone, CorrectPath and template steps
' that those methods use.
Imports System.IO
Imports HtmlAgilityPack
Imports System.Text
Imports amirlibrary
Imports System.Windows.Forms

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfig.Click
        Try
            ' Shows the FrmConfig default instance modally, so this handler does not return until
            ' that dialog is closed.
            FrmConfig.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click

        Try
            ' The mode is assigned before the list is rebuilt, so anything that reacts to the
            ' selection change at the end of this handler already sees the new category.
            SelectionMode_ = SelectionMode.جدول_لیگهای_ورزشی
            ' sender is typed Object, so Text is resolved by late binding at run time; this only
            ' compiles with Option Strict Off.
            Me.lblSelectedCategory.Text = sender.Text
            ' Clear empties the list and resets SelectedIndex to -1. The later assignment of 0 is
            ' therefore always a real change and raises SelectedIndexChanged, even if index 0 was
            ' selected in the previous category.
            cboSelection.Items.Clear()
            With cboSelection.Items
                .Add("ليگ برتر فوتبال ایران")
                .Add("ليگ برتر فوتبال انگلیس")
                .Add("جدول بوندسلیگای آلمان")
                .Add("جدول لالیگای اسپانیا")
                .Add("جدول لوشامپیونه فرانسه")
                .Add("جدول سری آ ایتالیا")
            End With
            ' Choosing index 0 raises SelectedIndexChanged, so the first label becomes the active
            ' source without a further click.
            cboSelection.SelectedIndex = 0

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        Try
            SelectionMode_ = SelectionMode.آخرین_اخبار_ورزشی
            Me.lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            ' Seven labels, giving indices 0 to 6.
            With cboSelection.Items
                .Add("آخرین اخبار فوتبال ایران و جهان از سایت ورزش 3")
                .Add("نتایج زنده از سایت ورزش 3")
                .Add("tabnak.ir جدیدترین اخبار ورزشی")
                .Add("farsnews.com جدیدترین اخبار ورزشی")
                .Add("farsnews.com اخبار ورزشی")
                .Add("yjc.ir اخبار ورزشی")
                .Add("tasnimnews.com اخبار ورزشی")
            End With
            cboSelection.SelectedIndex = 0

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        Try
            SelectionMode_ = SelectionMode.آخرین_قیمت_سکه_طلا_ارز
            Me.lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            ' Seven labels, giving indices 0 to 6. The order here is the index that selects each
            ' source.
            With cboSelection.Items
                .Add("نرخ ارز بازار از سایت فی بازار")
                .Add("قیمت ارز بانک مرکزی از سایت فی بازار")
                .Add("نمودار سی روز اخیر قیمت ارز از سایت فی بازار")
                .Add("قیمت سکه از سایت فی بازار")
                .Add("نمودار سی روز اخیر قیمت سکه از سایت فی بازار")
                .Add("قیمت طلا از سایت فی بازار")
                .Add("نمودار سی روز اخیر قیمت طلا از سایت فی بازار")
            End With
            cboSelection.SelectedIndex = 0

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        Try
            SelectionMode_ = SelectionMode.آخرین_قیمت_خودرو
            Me.lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            ' Forty-four labels, giving indices 0 to 43. The first five name whole sites, and the
            ' remaining thirty-nine share one domain prefix followed by a single make.
            With cboSelection.Items
                .Add("قیمت روز خودرو از سایت فی بازار")
                .Add("قیمت روز خودرو از سایت ایران جیب")
                .Add("قیمت روز خودرو از سایت خبر خودرو")
                .Add("قیمت روز خودرو از سایت وان کار")
                .Add("قیمت روز خودرو از سایت خبرگزاری فارس")
                .Add("car.ir قیمت محصولات ایران خودرو")
                .Add("car.ir قیمت محصولات سایپا")
                .Add("car.ir قیمت محصولات پارس خودرو")
                .Add("car.ir قیمت محصولات ام وی ام . چری")
                .Add("car.ir قیمت محصولات پژو")
                .Add("car.ir قیمت محصولات مزدا")
                .Add("car.ir قیمت محصولات رنو")
                .Add("car.ir قیمت محصولات کیا")
                .Add("car.ir قیمت محصولات هیوندای")
                .Add("car.ir قیمت محصولات تویوتا")
                .Add("car.ir قیمت محصولات سوبارو")
                .Add("car.ir قیمت محصولات آلفا رومئو")
                .Add("car.ir قیمت محصولات آئودی")
                .Add("car.ir قیمت محصولات ام جی")
                .Add("car.ir قیمت محصولات بی ام دبلیو")
                .Add("car.ir قیمت محصولات پروتون")
                .Add("car.ir قیمت محصولات پورشه")
                .Add("car.ir قیمت محصولات جیلی")
                .Add("car.ir قیمت محصولات جک")
                .Add("car.ir قیمت محصولات حافی")
                .Add("car.ir قیمت محصولات دیار خودرو")
                .Add("car.ir قیمت محصولات سیتروئن")
                .Add("car.ir قیمت محصولات سوزوکی")
                .Add("car.ir قیمت محصولات سانگ یانگ")
                .Add("car.ir قیمت محصولات لکسوس")
                .Add("car.ir قیمت محصولات کاپرا")
                .Add("car.ir قیمت محصولات گریت وال")
                .Add("car.ir قیمت محصولات لیفان")
                .Add("car.ir قیمت محصولات فاو")
                .Add("car.ir قیمت محصولات فولکس واگن")
                .Add("car.ir قیمت محصولات فیات")
                .Add("car.ir قیمت محصولات میتسوبیشی")
                .Add("car.ir قیمت محصولات مرسدس بنز")
                .Add("car.ir قیمت محصولات مازراتی")
                .Add("car.ir قیمت محصولات مینی")
                .Add("car.ir قیمت محصولات مرتب خودرو")
                .Add("car.ir قیمت محصولات نیسان")
                .Add("car.ir قیمت محصولات ولوو")
                .Add("car.ir قیمت محصولات هوندا")
            End With
            cboSelection.SelectedIndex = 0

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_سینما
            Me.lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            ' Four labels, in the same order as Case 0 to Case 3 of ShowCinemaNews. For example,
            ' index 3 runs the branch that looks up the element with id divRecords.
            With cboSelection.Items
                .Add("cinematicket.org جدول فروش فیلمها")
                .Add("iranmdb.com برنامه اکران سینماهای تهران")
                .Add("tehranmiladtower.ir برنامه سینماهای برج میلاد")
                .Add("cinemakhabar.ir اخبار سینمایی")
            End With
            cboSelection.SelectedIndex = 0

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        ' Unlike the other category handlers, this one leaves SelectionMode_ and cboSelection
        ' untouched and renders one page immediately.
        Try
            lblSelectedCategory.Text = sender.Text
            ' Both variables hold the same address. The first is the page that is downloaded; the
            ' second is passed to CorrectPath as both its second and third argument.
            Dim RootPathOfDependencies As String = "http://new.surfportal.example"
            Dim rootPath As String = "http://new.surfportal.example"
            Dim attributeName As String = "class"
            ' The whole multi-class string is passed as one attribute value.
            Dim attributeValue As String = "col-md-9 article-block"
            Dim HtmlResult As String = ""
            Dim srcHtmlStr = GetDataFromInternet(RootPathOfDependencies)

            Dim doc As New HtmlAgilityPack.HtmlDocument() ' Load your content into doc
            doc.LoadHtml(srcHtmlStr)

            Dim CurrentNode As HtmlAgilityPack.HtmlNode = Nothing


            ' foundedHtmlNode is shared form state that FindAttributeValueInHtmlNodes writes. It
            ' is cleared first so that a match left over from an earlier search is not shown when
            ' this page has none.
            foundedHtmlNode = Nothing

            FindAttributeValueInHtmlNodes(doc.DocumentNode, attributeName, attributeValue)
            CurrentNode = foundedHtmlNode
            ' The clone goes into CorrectedPathHtmlNode, so CorrectPath edits a copy rather than
            ' the parsed document. If nothing matched, the null-conditional leaves the field as
            ' Nothing instead of throwing.
            CorrectedPathHtmlNode = CurrentNode?.Clone

            ' CorrectPath gets no node argument and works through CorrectedPathHtmlNode. That
            ' field must be set directly before this call and read back directly after it.
            CorrectPath(Nothing, rootPath, rootPath)

            CurrentNode = CorrectedPathHtmlNode

            ' With no match, HtmlResult stays empty and the placeholder is replaced with nothing,
            ' but the page is still written and displayed.
            If CurrentNode IsNot Nothing Then
                HtmlResult &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                HtmlResult &= CurrentNode.OuterHtml
                HtmlResult &= "</div>" & vbCrLf
            End If

            Dim strStaticContent As String
            strStaticContent = ""
            strStaticContent &= My.Resources.index_html

            ' Replace swaps every occurrence of the placeholder. If the resource does not contain
            ' it, the template is written unchanged.
            strStaticContent = Replace(strStaticContent, "**replace_content**", HtmlResult)

            ' WriteAllText replaces the whole file but does not create missing folders, so
            ' html\html_templates must already exist under the startup folder. Encoding.UTF8 also
            ' writes a byte order mark before the text.
            File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", strStaticContent, Encoding.UTF8)

            ' For example, if StartupPath is C:\App, the browser opens
            ' C:\App\html\html_templates\index.html, which is the file just written.
            WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

        Catch ex As Exception
            ' Unlike the other handlers in this file, this one shows the failure message to the
            ' user.
            MsgBox(ex.Message)
        End Try
    End Sub

    

#Region "download news"
    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        Try
            SelectionMode_ = SelectionMode.عناوین_اخبار_روز
            Me.lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            ' Seven labels, in the same order as Case 0 to Case 6 of ShowNewsHeadlines.
            With cboSelection.Items
                .Add("farsnews.com خبرگزاری فارس")
                .Add("tabnak.ir تابناک")
                .Add("yjc.ir باشگاه خبرنگاران")
                .Add("tasnimnews.com خبرگزاری تسنیم")
                .Add("mehrnews.com خبرگزاری مهر")
                .Add("isna.ir خبرگزاری ایسنا")
                .Add("snn.ir خبرگزاری دانشجو")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_سیاسی
            Me.lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            ' Seven labels, in the same order as Case 0 to Case 6 of ShowPoliticalNews. The same
            ' index can name a different source than in the headline list, as index 1 shows.
            With cboSelection.Items
                .Add("farsnews.com خبرگزاری فارس")
                .Add("yjc.ir باشگاه خبرنگاران")
                .Add("tasnimnews.com خبرگزاری تسنیم")
                .Add("mehrnews.com خبرگزاری مهر")
                .Add("isna.ir خبرگزاری ایسنا")
                .Add("irna.ir خبرگزاری ایرنا")
                .Add("snn.ir خبرگزاری دانشجو")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        Try
            SelectionMode_ = SelectionMode.اخبار_اقتصادی
            Me.lblSelectedCategory.Text = sender.Text
            cboSelection.Items.Clear()
            ' Eight labels: the seven headline sources with one more inserted at index 6, which
            ' moves the last headline source to index 7.
            With cboSelection.Items
                .Add("farsnews.com خبرگزاری فارس")
                .Add("tabnak.ir تابناک")
                .Add("yjc.ir باشگاه خبرنگاران")
                .Add("tasnimnews.com خبرگزاری تسنیم")
                .Add("mehrnews.com خبرگزاری مهر")
                .Add("isna.ir خبرگزاری ایسنا")
                .Add("irna.ir خبرگزاری ایرنا")
                .Add("snn.ir خبرگزاری دانشجو")
            End With
            cboSelection.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

#End Region
    
End Class
