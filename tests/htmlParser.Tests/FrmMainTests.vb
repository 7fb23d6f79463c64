' Drives FrmMain's category pages with Sites as the web proxy. Clicking a sidebar ButtonItem shows
' its text in lblSelectedCategory. Picking a source in cboSelection and clicking btnGo fetches
' that source and writes Sites.WrittenPage. That page must hold the source's element under an h2
' heading, with relative href and src made absolute and no scripts or onclick. btnGo, SideBar1 and
' cboSelection must be enabled again afterwards. Member and CallPrivate reach non-public members
' by reflection, so CorrectPath and FindAttributeValueInHtmlNodes are also tested alone on
' documents built here.
Imports System.Reflection
Imports DevComponents.DotNetBar
Imports HtmlAgilityPack

Public Class FrmMainTests

    Private Shared Function ShowMain() As FrmMain
        Dim form As New FrmMain
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' GetProperty returns Nothing for an unknown name, so a misspelt name throws instead of
    ''' failing an assertion.
    ''' </summary>
    Private Shared Function Member(form As FrmMain, name As String) As Object
        Return GetType(FrmMain).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    Private Shared Function CallPrivate(form As FrmMain, name As String, ParamArray args As Object()) As Object
        Return GetType(FrmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Function

    ''' <summary>A category's item, one of its sources and Go (none for «سایر سایتها», whose item fetches at once).</summary>
    <Theory>
    <InlineData("ButtonItem9", 0, "id=""anc-op""", "http://www.varzesh3.com")>
    <InlineData("ButtonItem1", 3, "class=""titleofnewspane col-lg-8 col-md-9""", "http://farsnews.com")>
    <InlineData("ButtonItem2", 3, "id=""tbl_container_coin-mrkt""", "http://www.fibazar.ir")>
    <InlineData("ButtonItem3", 6, "class=""price-list-box""", "http://www.car.ir")>
    <InlineData("ButtonItem4", 2, "class=""component""", "http://www.tehranmiladtower.ir")>
    <InlineData("ButtonItem10", 3, "id=""gkMainbody""", "http://www.tasnimnews.com")>
    <InlineData("ButtonItem7", 5, "class=""NewsImageVertical""", "http://www.irna.ir")>
    <InlineData("ButtonItem8", 6, "class=""Box1""", "http://www.irna.ir")>
    <InlineData("ButtonItem11", 3, "id=""news""", "http://www.mehrnews.com")>
    <InlineData("ButtonItem12", 1, "class=""majles_c_news_y""", "http://www.tabnak.ir")>
    <InlineData("ButtonItem13", 4, "id=""news""", "http://www.mehrnews.com")>
    <InlineData("ButtonItem14", 4, "class=""Box1""", "http://www.irna.ir")>
    <InlineData("ButtonItem16", 2, "class=""list_col1""", "http://www.yjc.ir")>
    <InlineData("ButtonItem15", 2, "class=""large-6 medium-8 large-push-3 columns main-content""", "http://digiato.com")>
    <InlineData("ButtonItem17", 7, "class=""Centers""", "http://snn.ir")>
    <InlineData("ButtonItem6", -1, "class=""col-md-9 article-block""", "http://new.surfportal.example")>
    Public Sub Category_WritesTheSourcesElementWithAbsoluteLinks(button As String, source As Integer, element As String, site As String)
        Using standIn As New Sites, form = ShowMain()
            Dim item = CType(Member(form, button), ButtonItem)
            item.PerformClick()
            Assert.Equal(item.Text, form.lblSelectedCategory.Text)
            If source >= 0 Then
                form.cboSelection.SelectedIndex = source
                form.btnGo.PerformClick()
            End If

            Dim page = Sites.ReadWrittenPage()
            Assert.Contains("<html dir=""rtl""", page)
            Assert.Contains(element, page)
            ' The heading is the chosen source's text, or, for an item with no sources, the item's
            ' own text.
            Assert.Contains("<h2>" & If(source < 0, item.Text, form.cboSelection.Text) & "</h2>", page)
            Assert.Contains("href=""" & site & "/", page)
            Assert.Contains("src=""" & site & "/", page)
            ' No root-relative href or dot-relative src may be left once links are made absolute.
            Assert.DoesNotContain("href=""/", page)
            Assert.DoesNotContain("src="".", page)
            Assert.DoesNotContain("<script", page)
            Assert.DoesNotContain("onclick", page)
            ' And, not AndAlso, so all three are read, and each must be True.
            Assert.True(form.btnGo.Enabled And form.SideBar1.Enabled And form.cboSelection.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Next_FetchesTheNextSource()
        Using standIn As New Sites, form = ShowMain()
            form.ButtonItem9.PerformClick()
            form.btnGo.PerformClick()
            ' Go writes source 0. Next then moves cboSelection to index 1 and writes that source's
            ' page.
            form.btnNext.PerformClick()

            Assert.Equal(1, form.cboSelection.SelectedIndex)
            Assert.Contains("<h2>ليگ برتر فوتبال انگلیس</h2>", Sites.ReadWrittenPage())
        End Using
    End Sub

    <Fact>
    Public Sub Go_WritesAnEmptyPageWhereTheSourceLacksTheElement()
        ' The file name stands for the address with its '?' written as '_'. The folder holds only
        ' this one page, and that page lacks the element the source looks for.
        Dim folder = Sites.Folder("www.varzesh3.com/leaguecomshow.do_machesid=standing90-900129-900507-full", "<html><body><div id='other'>جدول</div></body></html>")
        Using standIn As New Sites(folder), form = ShowMain()
            form.ButtonItem9.PerformClick()
            form.btnGo.PerformClick()

            ' With the element missing, the body is written empty, holding just two line feeds.
            Assert.Contains("<body>" & vbLf & vbLf & "</body>", Sites.ReadWrittenPage())
            Assert.True(form.btnGo.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Go_ShowsTheErrorWhereThePageCannotBeWritten()
        ' blocked is disposed first, so the folder is removed before the server stops.
        Using standIn As New Sites, form = ShowMain(), blocked = Sites.BlockWrittenPage()
            form.ButtonItem9.PerformClick()

            Assert.Equal(1, Sites.MessageBoxesShownBy(Sub() form.btnGo.PerformClick()))
            Assert.True(form.btnGo.Enabled And form.SideBar1.Enabled And form.cboSelection.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' CorrectPath gets the node, a site base and a media base. '../news/1' becomes the site base
    ''' plus /news/1, the img src 'img/1.jpg' takes the media base, and '/news/3' takes the site
    ''' base. Addresses that already start with http or https stay as they are.
    ''' </summary>
    <Fact>
    Public Sub CorrectPath_MakesRelativeAddressesAbsolute()
        Dim doc As New HtmlDocument
        doc.LoadHtml("<div><p><a href='../news/1'>a</a><img src='img/1.jpg'></p><a href='https://other.example/x'>b</a>" &
                     "<img src='http://www.site.example/2.jpg'><a href='/news/3'>c</a></div>")
        Using form As New FrmMain
            CallPrivate(form, "CorrectPath", doc.DocumentNode.FirstChild, "http://www.site.example", "http://media.site.example")
        End Using

        ' Quotes are made alike because HtmlAgilityPack keeps each attribute's own quote
        ' character.
        Assert.Equal("<div><p><a href=""http://www.site.example/news/1"">a</a><img src=""http://media.site.example/img/1.jpg""></p>" &
                     "<a href=""https://other.example/x"">b</a><img src=""http://www.site.example/2.jpg""><a href=""http://www.site.example/news/3"">c</a></div>",
                     doc.DocumentNode.OuterHtml.Replace("'", """"))
    End Sub

    ''' <summary>
    ''' Only a whole value that is equal apart from case matches. 'Box1 wide' is passed over and the
    ''' nested 'BOX1' is found, so the search descends into children and keeps its result in the
    ''' private field foundedHtmlNode.
    ''' </summary>
    <Fact>
    Public Sub FindAttributeValueInHtmlNodes_MatchesTheWholeValueInAnyCase()
        Dim doc As New HtmlDocument
        doc.LoadHtml("<div><p class='Box1 wide'>no</p><section><p class='BOX1'>yes</p></section></div>")
        Using form As New FrmMain
            CallPrivate(form, "FindAttributeValueInHtmlNodes", doc.DocumentNode, "class", "box1")
            Assert.Equal("yes", CType(GetType(FrmMain).GetField("foundedHtmlNode", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), HtmlNode).InnerText)
        End Using
    End Sub
End Class
