''' <summary>
''' Drives Form1 as a user would, with Sites acting as the web proxy. LoadPage types an address into
''' txtUrl and clicks Button1, which fills txthtml and builds a node tree under a ROOT node.
''' Selecting a tree node, or searching by id or by text, fills txtNodeInnerHtml and
''' txtNodeInnerText. btnViewInBrowser writes the shown node to Sites.WrittenPage without its
''' scripts. A failed load or write shows one message box.
''' </summary>
Public Class Form1Tests

    Private Shared Function LoadPage(address As String) As Form1
        Dim parser As New Form1
        ' The form is shown first because PerformClick raises Click only on a button that can be
        ' selected, and that needs a visible form.
        parser.Show()
        parser.txtUrl.Text = address
        parser.Button1.PerformClick()
        Return parser
    End Function

    <Fact>
    Public Sub LoadHtml_ShowsThePageAndItsNodeTree()
        Using standIn As New Sites, parser = LoadPage("http://www.varzesh3.com")
            Assert.Equal(IO.File.ReadAllText(Path.Combine(Sites.StandInSites, "www.varzesh3.com", "index.html")), parser.txthtml.Text)
            Dim root = parser.TreeView1.Nodes("ROOT")
            Dim html = root.Nodes("html")
            Assert.NotNull(html.Nodes("body").Nodes("div"))

            parser.TreeView1.SelectedNode = html.Nodes("head")
            Assert.Contains("<title>ورزش سه</title>", parser.txtNodeInnerHtml.Text)
            Assert.Equal("ورزش سه", parser.txtNodeInnerText.Text.Trim)

            ' Find with False searches only body's direct children, so index 1 is body's second
            ' div.
            parser.TreeView1.SelectedNode = html.Nodes("body").Nodes.Find("div", False)(1)
            Assert.StartsWith(vbLf & "<h2>آخرین اخبار فوتبال ایران و جهان", parser.txtNodeInnerHtml.Text)

            ' The server answers 404 for this path. Sites closes the single message box, and the
            ' earlier page and tree stay in place.
            parser.txtUrl.Text = "http://www.varzesh3.com/missing"
            Assert.Equal(1, Sites.MessageBoxesShownBy(Sub() parser.Button1.PerformClick()))
            Assert.Contains("<title>ورزش سه</title>", parser.txthtml.Text)
            Assert.NotNull(parser.TreeView1.Nodes("ROOT"))
        End Using
    End Sub

    <Fact>
    Public Sub Search_ShowsTheNodeFoundByIdOrByText()
        Using standIn As New Sites, parser = LoadPage("http://www.varzesh3.com")
            parser.txtSearchId.Text = "latest-football-news"
            parser.btnSearchById.PerformClick()
            Assert.StartsWith(vbLf & "<h2>آخرین اخبار فوتبال ایران و جهان از سایت ورزش 3</h2>", parser.txtNodeInnerHtml.Text)
            Assert.Contains("تیتر اول ورزش سه", parser.txtNodeInnerText.Text)

            parser.txtNodeInnerHtml.Text = ""
            parser.txtSearchText.Text = "صفحه اصلی ورزش"
            parser.btnSearchByText.PerformClick()
            Assert.Equal("صفحه اصلی ورزش سه", parser.txtNodeInnerHtml.Text)
            Assert.Equal("صفحه اصلی ورزش سه", parser.txtNodeInnerText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Test_ShowsThePriceListAndViewInBrowserWritesIt()
        ' Button1 is clicked with txtUrl's starting text, so this test relies on the form's
        ' default address being one that the local sites hold.
        Using standIn As New Sites, parser As New Form1
            parser.Show()
            parser.Button1.PerformClick()
            parser.Button2.PerformClick()
            Assert.StartsWith(vbLf & "<table>", parser.txtNodeInnerHtml.Text)
            Assert.Contains("ایران خودرو", parser.txtNodeInnerHtml.Text)

            parser.btnViewInBrowser.PerformClick()
            Dim page = Sites.ReadWrittenPage()
            Assert.Contains("<html dir=""rtl""", page)
            Assert.Contains("<tr><td><a href=""/car/305548"">ایران خودرو مدل پایه</a></td><td>560</td></tr>", page)
            Assert.Contains("<script>", parser.txtNodeInnerHtml.Text)
            ' The script stays in the node view but is left out of the written page.
            Assert.DoesNotContain("<script>", page)
            ' With a folder in the page's place the write fails and shows one message box.
            ' Disposing the block removes the folder.
            Using blocked = Sites.BlockWrittenPage()
                Assert.Equal(1, Sites.MessageBoxesShownBy(Sub() parser.btnViewInBrowser.PerformClick()))
            End Using
            ' ToList copies OpenForms first, because closing a form changes that collection during
            ' the loop.
            For Each browser In Application.OpenForms.OfType(Of FrmBrowser).ToList
                browser.Close()
            Next

            parser.txtUrl.Text = "http://www.car.ir/price/Saipa"
            parser.Button1.PerformClick()
            parser.Button2.PerformClick()
            Assert.Contains("سایپا مدل پایه", parser.txtNodeInnerHtml.Text)
        End Using
    End Sub
End Class
