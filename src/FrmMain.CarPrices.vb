' Shows one block of markup, taken from a web page chosen in cboSelection, inside WebBrowser1.
' ShowCarPrices maps each combo index to a fixed URL and downloads and parses that page with
' HtmlAgilityPack. It then locates one element, either by id or by attribute value through
' FindAttributeValueInHtmlNodes. The element is cloned into the CorrectedPathHtmlNode field,
' passed through CorrectPath, wrapped in a column div and put in place of the **replace_content**
' marker of the index_html resource. The result overwrites html\html_templates\index.html under
' the startup folder, and the browser opens that file. foundedHtmlNode and CorrectedPathHtmlNode
' are form fields shared with those helper methods, so every case must set and read them in the
' order shown.
Option Explicit On
Option Strict On
Imports DevComponents.DotNetBar
Imports Microsoft.VisualBasic
Imports WelmeviaLib
Imports cWelmeviaConvert
Imports System.Diagnostics.Process
Imports System.IO
Imports System.Security.Permissions
Imports System.Security
Imports System.Data.OleDb
Imports Microsoft.Win32
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its only outputs are the rewritten index.html and
    ''' the navigation of WebBrowser1, so it has to run on the thread that owns that control. Each
    ''' of the 45 cases, indices 0 to 44, repeats the same download, locate, clone, rewrite, wrap,
    ''' write and navigate sequence with its own URL and lookup key. A change to that sequence must
    ''' therefore be made in every branch.
    ''' </summary>
    Private Sub ShowCarPrices()

        Try
            ' SelectedIndex is -1 when no item is chosen, and then no Case matches, so the method
            ' returns without touching the file or the browser. Each index from 0 to 44 is tied to
            ' one fixed source below. Reordering or inserting combo items therefore changes which
            ' page an entry loads, unless these Case numbers are changed to match.
            Select Case cboSelection.SelectedIndex
                ' Index 0 locates its element by id. It is the only case that wraps the result in
                ' col-md-6; every other case uses col-md-12.
                Case 0 'فیبازار خودرو
                    Dim strUrl = "http://www.fibazar.ir/v/car_prices"
                    Dim strBaseHref = "http://www.fibazar.ir"
                    Dim strAbsoluteUrl = "http://www.fibazar.ir"
                    Dim strHtmlElementID = "tbl_container_car-prices"
                    ' The download runs synchronously, so the calling thread waits for the whole
                    ' response before parsing starts. If it throws, nothing later in the case
                    ' runs, and the browser keeps whatever index.html held before.
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    ' A new document is created per call, so no nodes parsed for an earlier
                    ' selection stay in the tree being searched.
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    ' GetElementbyId returns Nothing when no element carries the id, for example
                    ' when the response is empty or the page no longer has that id. The following
                    ' steps carry that Nothing through to an empty content block instead of
                    ' failing.
                    mHtmlNode = mHtmlDoc.GetElementbyId(strHtmlElementID)
                    ' Clone makes a deep copy of the element and its descendants, so the link
                    ' rewriting that follows leaves mHtmlDoc as parsed. The ?. operator stores
                    ' Nothing instead of raising NullReferenceException when no element was found.
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    ' CorrectPath gets Nothing as its node argument while the clone sits in
                    ' CorrectedPathHtmlNode, and the field is read back on the next line. The
                    ' assignment must stay before this call and the read after it, because this
                    ' method hands the node over no other way.
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    ' bufferStr stays empty when no node survived the steps above. The marker is
                    ' then replaced by an empty string and the browser shows the bare template.
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        ' The opening div text goes through ReplaceSingleQute before it is
                        ' appended, while the closing tag is a plain literal. The assembled block
                        ' is the processed opening tag, CRLF, the element's OuterHtml, then </div>
                        ' and CRLF.
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-6'>") & vbCrLf
                        ' OuterHtml includes the element's own start and end tags, not only its
                        ' children, so the id that located it is also written to the output page.
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    ' The template comes from the compiled index_html resource and not from disk.
                    ' Edits made by hand to the written index.html are lost the next time any case
                    ' runs.
                    bufferIndex = bufferIndex & My.Resources.index_html
                    ' VB Replace substitutes every occurrence of the marker with the same block.
                    ' If the resource has no marker, the template is written unchanged and the
                    ' downloaded content is dropped.
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    ' WriteAllText creates or overwrites the file and, with Encoding.UTF8, writes
                    ' a byte order mark before the text. It throws if the html\html_templates
                    ' folder is missing. StartupPath has no trailing backslash, so with a startup
                    ' folder of C:\App the path becomes C:\App\html\html_templates\index.html.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    ' Navigate takes the local file path. WriteAllText returns only after the file
                    ' is closed, so the browser reads the complete content written just above.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 1 finds its element by attribute value instead of id. The pair class and
                ' items_table persian is handed to FindAttributeValueInHtmlNodes with the inner
                ' space kept exactly as written. How that value is compared with a page's class
                ' attribute is decided inside that method.
                Case 1 'جدول برای اتومبیل

                    Dim strUrl = "http://www.iranjib.ir/showgroup/45/%D9%82%DB%8C%D9%85%D8%AA-%D8%AE%D9%88%D8%AF%D8%B1%D9%88-%D8%AA%D9%88%D9%84%DB%8C%D8%AF-%D8%AF%D8%A7%D8%AE%D9%84/"
                    Dim strBaseHref = "http://www.iranjib.ir"
                    Dim strAbsoluteUrl = "http://www.iranjib.ir"
                    ' strClass names the attribute to look at and strClassValue the value it has
                    ' to carry; both are passed unchanged to the search below.
                    Dim strClass = "class"
                    Dim strClassValue = "items_table persian"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    ' foundedHtmlNode is read back two lines below. Clearing it first keeps a node
                    ' found for an earlier selection from reaching this page when the search
                    ' assigns nothing.
                    foundedHtmlNode = Nothing
                    ' The search starts at DocumentNode, the root of the parsed tree, so a
                    ' matching element may sit anywhere in the page.
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    ' The found node is copied out of the shared field into the local variable
                    ' before CorrectedPathHtmlNode is overwritten on the next line.
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        ' Uses col-md-12 where index 0 uses col-md-6, giving this block the wider
                        ' column class from the template's markup.
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If

                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 2 goes back to lookup by id, using News_Detail. Apart from the URL, the id
                ' and the col-md-12 wrapper, it runs exactly like index 0.
                Case 2 'خبر خودرو
                    Dim strUrl = "http://khabarkhodro.com/Price.asp"
                    Dim strBaseHref = "http://khabarkhodro.com"
                    Dim strAbsoluteUrl = "http://khabarkhodro.com"
                    Dim strHtmlElementID = "News_Detail"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    ' If News_Detail is absent, mHtmlNode is Nothing here, and the case still
                    ' writes the template, only with an empty content block.
                    mHtmlNode = mHtmlDoc.GetElementbyId(strHtmlElementID)
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    ' Overwrites the file written by whichever case ran last, so the page on
                    ' screen always reflects only the most recent selection.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 3 looks up the id pnl_Tprice. The query string mode=today&image=false is
                ' part of strUrl and is sent exactly as written, so the markup that comes back
                ' depends on those two parameters.
                Case 3 'جدول وانکار برای اتومبیل
                    Dim strUrl = "http://1car.ir/pricecontent.aspx?mode=today&image=false"
                    Dim strBaseHref = "http://1car.ir"
                    Dim strAbsoluteUrl = "http://1car.ir"
                    Dim strHtmlElementID = "pnl_Tprice"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    mHtmlNode = mHtmlDoc.GetElementbyId(strHtmlElementID)
                    ' Only the clone moves on to CorrectPath; mHtmlDoc keeps the markup as
                    ' downloaded.
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")


                ' Index 4 looks up the id Main. GetElementbyId yields at most one node, so only
                ' that element and its descendants reach the output.
                Case 4 'داده های فارس نیوز
                    Dim strUrl = "http://widgets.farsnews.com/cars/"
                    Dim strBaseHref = "http://widgets.farsnews.com"
                    Dim strAbsoluteUrl = "http://widgets.farsnews.com"
                    Dim strHtmlElementID = "Main"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    mHtmlNode = mHtmlDoc.GetElementbyId(strHtmlElementID)
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    ' UTF-8 keeps any non-ASCII text from the downloaded markup and the template
                    ' intact in the file the browser loads.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 5 starts a run, up to index 43, in which the same host is searched for
                ' class price-list-box. Across that run, the values passed to every call differ
                ' only in the path segment after /price/.
                Case 5 'داده کار ایران ایران خودرو
                    Dim strUrl = "http://www.car.ir/price/IKCO"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    ' price-list-box is the value searched for in every case from here to index
                    ' 43. If the pages stop using that class, all of those selections produce an
                    ' empty block together.
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' Which matching element ends up in foundedHtmlNode is decided inside
                    ' FindAttributeValueInHtmlNodes as it walks the tree from the root. This case
                    ' takes that node as is.
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    ' Both host arguments hold the same text here, so CorrectPath makes links
                    ' relative to the same host that served strUrl.
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 6 uses the same search and host as index 5, with only the path segment of
                ' strUrl changed. The value that CorrectPath receives through the field is built
                ' the same way.
                Case 6 'سایپا
                    Dim strUrl = "http://www.car.ir/price/Saipa"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    ' This reset must stay before the search call. Moving it after would erase the
                    ' result before the next line copies it.
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")


                ' Index 7 follows the price-list-box pattern of index 5; only the final path
                ' segment of strUrl differs.
                Case 7 'پارس خودرو
                    Dim strUrl = "http://www.car.ir/price/Pars-Khodro"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    ' When the search found nothing, Clone is skipped and Nothing is written to
                    ' CorrectedPathHtmlNode. That also clears the clone left by the previous
                    ' selection, so it cannot be shown again.
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 8 is another price-list-box lookup on the same host, with its own path
                ' segment in strUrl.
                Case 8 'MVM
                    Dim strUrl = "http://www.car.ir/price/MVM"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    ' A download failure raises an exception here and skips every later step of
                    ' this case, so index.html keeps the previous selection's content until the
                    ' exception is dealt with by the caller.
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 9 repeats the price-list-box lookup with a different final path segment in
                ' strUrl.
                Case 9 'پژو ایران خودرو
                    Dim strUrl = "http://www.car.ir/price/Peugeot"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    ' strClass and strClassValue hold the same pair for every index from 5 to 43;
                    ' strUrl is the only value that changes between these cases.
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 10 is a price-list-box lookup like index 5, addressed by its own path
                ' segment.
                Case 10 'مزادا
                    Dim strUrl = "http://www.car.ir/price/Mazda"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    ' mHtmlNode now refers to the rewritten clone rather than to the node inside
                    ' mHtmlDoc, so the OuterHtml read below reflects whatever CorrectPath changed.
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 11 repeats the index 5 pattern with a different brand path segment.
                Case 11 'رنو
                    Dim strUrl = "http://www.car.ir/price/Renault"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    ' The wrapper is added only around a real node. With no node, bufferStr stays
                    ' empty and no unmatched div tags are put into the template.
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 12 repeats the price-list-box lookup; its URL path segment is the only
                ' difference.
                Case 12 'KIA
                    Dim strUrl = "http://www.car.ir/price/KIA"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    ' bufferIndex starts empty and receives the whole resource in one
                    ' concatenation, which gives the same string as assigning the resource
                    ' directly.
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")


                ' Index 13 follows the same pattern; only the segment after /price/ in strUrl is
                ' different.
                Case 13 'HYUNDAI
                    Dim strUrl = "http://www.car.ir/price/Hyundai"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    ' The two host strings passed here are identical. Relative links inside the
                    ' clone are therefore resolved against the same host whichever parameter of
                    ' CorrectPath uses them.
                    CorrectPath(Nothing, strBaseHref, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 14 is another price-list-box lookup on the same host.
                Case 14 'TOYOTA
                    Dim strUrl = "http://www.car.ir/price/Toyota"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    ' strBaseHref is passed for both host parameters here. Because strBaseHref and
                    ' strAbsoluteUrl hold the same text, CorrectPath receives the same two values
                    ' as in indices 5 to 13.
                    CorrectPath(Nothing, strBaseHref, strBaseHref)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 15 is a price-list-box lookup on the same host. From here on CorrectPath
                ' receives strAbsoluteUrl in both positions, which again equals strBaseHref, so
                ' its inputs match the earlier cases.
                Case 15 'SUBARO
                    Dim strUrl = "http://www.car.ir/price/Subaro"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' The search is given the document root and the fixed attribute pair, so the
                    ' result depends only on the markup returned for this case's URL.
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 16 repeats the price-list-box lookup with its own path segment.
                Case 16 'ALFA-ROMEO
                    Dim strUrl = "http://www.car.ir/price/Alfa-Romeo"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    ' HtmlAgilityPack parses loose or malformed markup without throwing, so a
                    ' truncated response still loads. The search may then simply find no matching
                    ' element.
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 17 uses the same search and host, differing only in the final part of
                ' strUrl.
                Case 17 'AUDI
                    Dim strUrl = "http://www.car.ir/price/Audi"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    ' strUrl is fixed text, and the path segment after /price/ is what selects the
                    ' listing. A page that no longer exists at that path yields no matching box
                    ' and an empty block.
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 18 repeats the price-list-box lookup; the URL segment is the only change.
                Case 18 'MG
                    Dim strUrl = "http://www.car.ir/price/MG"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    ' VB Replace compares in binary mode unless told otherwise, so the marker in
                    ' the resource must match **replace_content** exactly, including case and
                    ' asterisks.
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 19 is another case of the price-list-box pattern with a different path
                ' segment.
                Case 19 'BMW
                    Dim strUrl = "http://www.car.ir/price/BMW"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    ' The output path is built anew in every case from StartupPath. Moving the
                    ' template folder means editing both this line and the Navigate line in all 45
                    ' cases.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 20 repeats the lookup of index 5 with its own path segment.
                Case 20 'Poroton
                    Dim strUrl = "http://www.car.ir/price/Poroton"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    ' The field shared with FindAttributeValueInHtmlNodes is cleared before each
                    ' search so this case cannot inherit a node from an earlier one.
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 21 follows the price-list-box pattern with a different final path segment.
                Case 21 'PORSCHE
                    Dim strUrl = "http://www.car.ir/price/Porsche"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    ' A deep copy is taken before link rewriting, so the parsed document and the
                    ' node handed to CorrectPath are separate trees.
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 22 is a price-list-box lookup on the same host with its own URL segment.
                Case 22 'GEELY
                    Dim strUrl = "http://www.car.ir/price/Geely"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    ' The rewritten node is read back from the shared field right after
                    ' CorrectPath returns. Anything that runs between the two lines and writes
                    ' CorrectedPathHtmlNode would change what is shown.
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 23 repeats the pattern; only the segment after /price/ differs.
                Case 23 'JAC
                    Dim strUrl = "http://www.car.ir/price/JAC"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        ' The element's own tag, including its price-list-box class, is kept in
                        ' the output, so styles in the template aimed at that class still apply to
                        ' it.
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")


                ' Index 24 is another price-list-box lookup; strUrl's last segment is the only
                ' difference.
                Case 24 'HAFEI
                    Dim strUrl = "http://www.car.ir/price/Hafei"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    ' foundedHtmlNode is Nothing at this point whenever the search assigned
                    ' nothing, since it was cleared two lines above.
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 25 follows the index 5 pattern with its own path segment.
                Case 25 'DIAR-KHODRO
                    Dim strUrl = "http://www.car.ir/price/Diar-Khodro"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    ' Same host passed twice, as in every case from index 15; CorrectPath's result
                    ' comes back through CorrectedPathHtmlNode on the next line.
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 26 is a price-list-box lookup addressed by a different path segment.
                Case 26 'CITROEN
                    Dim strUrl = "http://www.car.ir/price/Citroen"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        ' The opening wrapper is run through ReplaceSingleQute in every case, and
                        ' the closing </div> is appended directly, so both halves must be edited
                        ' together to keep the markup balanced.
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 27 repeats the lookup with a different segment after /price/.
                Case 27 'SUZUKI
                    Dim strUrl = "http://www.car.ir/price/Suzuki"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    ' File.WriteAllText replaces the whole file rather than appending, so only
                    ' this case's block is present once it returns.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 28 is the same price-list-box search on the same host; only strUrl
                ' changes.
                Case 28 'SsangYong
                    Dim strUrl = "http://www.car.ir/price/SsangYong"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    ' Each case parses into its own local document, so nothing from the previous
                    ' selection's tree can be matched here.
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 29 follows the pattern of index 5 with its own path segment.
                Case 29 'LEXUS
                    Dim strUrl = "http://www.car.ir/price/Lexus"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    ' After this line mHtmlNode may be Nothing even though a match was found, if
                    ' CorrectPath left the field empty. The check below covers both cases the same
                    ' way.
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 30 is a price-list-box lookup with a different URL segment.
                Case 30 'CAPRA
                    Dim strUrl = "http://www.car.ir/price/Capra"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    ' Writes to the same path as every other case, so the browser never sees two
                    ' selections at once and earlier output is not kept anywhere.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 31 repeats the price-list-box lookup; its path segment contains a hyphen
                ' and is sent as written.
                Case 31 'GREAT WALL
                    Dim strUrl = "http://www.car.ir/price/Great-Wall"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    ' Navigate is called even when the block is empty, so a failed lookup still
                    ' refreshes the browser to the bare template instead of leaving the previous
                    ' content on screen.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 32 follows the same pattern with a different final path segment.
                Case 32 'LIFAN
                    Dim strUrl = "http://www.car.ir/price/Lifan"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' The attribute pair passed here is the same as in every case from index 5, so
                    ' any change to how FindAttributeValueInHtmlNodes matches values affects all
                    ' of them together.
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 33 is another price-list-box lookup on the same host.
                Case 33 'FAW
                    Dim strUrl = "http://www.car.ir/price/FAW"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        ' OuterHtml is taken from the rewritten clone, so links in the written
                        ' page point at the host passed to CorrectPath rather than at the local
                        ' file's folder.
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 34 repeats the lookup; the mixed-case path segment is sent exactly as
                ' written.
                Case 34 'VolksWagen
                    Dim strUrl = "http://www.car.ir/price/VolksWagen"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    ' The search walks the tree from DocumentNode each time; there is no cache of
                    ' earlier results between selections.
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 35 follows the price-list-box pattern with its own URL segment.
                Case 35 'FIAT
                    Dim strUrl = "http://www.car.ir/price/Fiat"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        ' The column class is written inside single quotes in this literal; the
                        ' text passed to ReplaceSingleQute is the same for every case from index
                        ' 1.
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 36 is a price-list-box lookup; only strUrl differs from its neighbours.
                Case 36 'Mitsubishi
                    Dim strUrl = "http://www.car.ir/price/Mitsubishi"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    ' The same host string fills both parameters, matching the host in strUrl, so
                    ' relative links are resolved against the page they came from.
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 37 repeats the pattern; the path segment contains a hyphen and is used as
                ' written.
                Case 37 'Mercedes-Benz
                    Dim strUrl = "http://www.car.ir/price/Mercedes-Benz"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        ' The closing tag and CRLF end the wrapper. Without them the div opened
                        ' above would stay open in the template and enclose whatever follows the
                        ' marker.
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 38 follows the index 5 pattern with a different final path segment.
                Case 38 'Maserati
                    Dim strUrl = "http://www.car.ir/price/Maserati"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    ' Cloning Nothing is avoided by ?., so an absent box leaves
                    ' CorrectedPathHtmlNode empty rather than throwing before CorrectPath runs.
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 39 is another price-list-box lookup on the same host.
                Case 39 'Mini
                    Dim strUrl = "http://www.car.ir/price/Mini"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    ' bufferIndex is rebuilt from the resource every time, so a marker already
                    ' replaced by an earlier selection is available again for this one.
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 40 repeats the pattern, with a hyphenated path segment in strUrl.
                Case 40 'Moratab-Khodro
                    Dim strUrl = "http://www.car.ir/price/Moratab-Khodro"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    ' As in the surrounding cases, CorrectPath gets Nothing for the node and the
                    ' same host string twice, and the field set on the line above carries the
                    ' clone.
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 41 is a price-list-box lookup with its own URL segment.
                Case 41 'Nissan
                    Dim strUrl = "http://www.car.ir/price/Nissan"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    ' The bytes written here are exactly what the browser renders; nothing else in
                    ' this method changes the file after this point.
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 42 follows the same pattern; only the final path segment differs.
                Case 42 'Volvo
                    Dim strUrl = "http://www.car.ir/price/Volvo"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    ' The node copied here is the one FindAttributeValueInHtmlNodes left in the
                    ' field, or Nothing when the field was not assigned.
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 43 is the last case of the price-list-box run that began at index 5.
                Case 43 'Honda
                    Dim strUrl = "http://www.car.ir/price/Honda"
                    Dim strBaseHref = "http://www.car.ir"
                    Dim strAbsoluteUrl = "http://www.car.ir"
                    Dim strClass = "class"
                    Dim strClassValue = "price-list-box"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    ' Opening the file right after writing it means the browser's current page
                    ' changes on every selection, including ones that found nothing.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

                ' Index 44, the highest mapped index, uses another host and searches for class
                ' boxoffice instead of price-list-box. Its result is cloned, rewritten, wrapped in
                ' col-md-12 and written the same way as in the other cases.
                Case 44 'CINEMATIKET
                    Dim strUrl = "http://cinematicket.org/?p=films"
                    Dim strBaseHref = "http://cinematicket.org"
                    Dim strAbsoluteUrl = "http://cinematicket.org"
                    Dim strClass = "class"
                    Dim strClassValue = "boxoffice"
                    Dim bufferhtml = GetDataFromInternet(strUrl)
                    Dim mHtmlDoc = New HtmlAgilityPack.HtmlDocument()
                    mHtmlDoc.LoadHtml(bufferhtml)
                    Dim mHtmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(mHtmlDoc.DocumentNode, strClass, strClassValue)
                    mHtmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = mHtmlNode?.Clone
                    ' CorrectPath gets this case's own host for both parameters, so links in this
                    ' block are resolved against that host rather than the one used by indices 5
                    ' to 43.
                    CorrectPath(Nothing, strAbsoluteUrl, strAbsoluteUrl)
                    mHtmlNode = CorrectedPathHtmlNode
                    Dim bufferStr = ""
                    If mHtmlNode IsNot Nothing Then
                        bufferStr = bufferStr & ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        bufferStr = bufferStr & mHtmlNode.OuterHtml
                        bufferStr = bufferStr & "</div>" & vbCrLf
                    End If
                    Dim bufferIndex = ""
                    bufferIndex = bufferIndex & My.Resources.index_html
                    bufferIndex = Replace(bufferIndex, "**replace_content**", bufferStr)
                    File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", bufferIndex, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")

            End Select
        Catch ex As Exception
            ' Throw with no argument rethrows the caught exception with its original stack trace.
            ' Failures in downloading, parsing, CorrectPath or writing the file therefore reach
            ' the caller of ShowCarPrices unchanged, since no case handles a failure itself.
            Throw
        End Try

    End Sub


End Class
