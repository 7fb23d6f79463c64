' Fetches an economic or international news listing page picked in cboSelection, cuts one region
' out of it and shows that region in WebBrowser1 through a local HTML file. Each Select Case
' branch downloads the page with GetDataFromInternet and parses it with HtmlAgilityPack. It then
' finds the region either through FindAttributeValueInHtmlNodes or by element id, runs a clone of
' it through CorrectPath, wraps it in a div and puts it into the index_html resource at the
' **replace_content** marker. The branches pass nodes through the form fields foundedHtmlNode and
' CorrectedPathHtmlNode, so the reset, search, clone, CorrectPath call and read-back must run in
' that order. Both methods write the same index.html, so each display replaces the one before it.
Imports System
Imports System.Text
Imports System.IO
Imports System.Math
Imports AmirLibrary
Imports System.Security.Cryptography
Imports DevComponents.Editors
Imports html_Parser.Class1_Class
Imports DevComponents.DotNetBar
Imports System.IO.Path
Imports html_Parser.Form1
Imports DevComponents.DotNetBar.Controls
Imports html_Parser.GlobalVariable
Imports html_Parser.FrmSelectLinks
Imports System.Net.Mail
Imports DevComponents.Editors.DateTimeAdv

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Main Selection"

    ''' <summary>
    ''' Turns the selected index of cboSelection into one economic source, with a branch for each
    ''' index from 0 to 7. The index alone picks the URL, the filter and the base path, so the combo
    ''' must be filled in this same order. The method touches cboSelection and WebBrowser1, so it
    ''' belongs on the UI thread like any WinForms control access.
    ''' </summary>
    Private Sub ShowEconomicNews()
        Try
            ' SelectedIndex is -1 when nothing is selected, and that case falls through to Case
            ' Else.
            Select Case cboSelection.SelectedIndex
                Case 0
                    ' Listing page for case 0; each branch hard-codes its own page, filter and
                    ' base, and nothing is shared between branches except the form fields and the
                    ' output file.
                    Dim l_Site As String = "http://farsnews.com/economy"
                    Dim l_FilterClassOrID As String = "class"
                    ' Five space-separated class names held in one string and passed unchanged to
                    ' FindAttributeValueInHtmlNodes as the attribute value to look for.
                    Dim l_FilterText As String = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"
                    ' Scheme and host of l_Site. This value is passed to CorrectPath as both of
                    ' its path arguments below.
                    Dim l_ReplaceWithW3Path As String = "http://farsnews.com"
                    ' The file write comes only after the download returns, so a failed download
                    ' leaves the previously written page and the browser untouched; the exception
                    ' leaves through the rethrow at the end.
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    ' HtmlAgilityPack parses malformed markup without failing, so a page whose
                    ' layout changed usually ends with the search finding nothing instead of an
                    ' exception.
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    ' foundedHtmlNode is form-level state that the search fills. Clearing it first
                    ' keeps a node left by an earlier selection from being shown when this page
                    ' has no match.
                    foundedHtmlNode = Nothing
                    ' Searches the whole tree from DocumentNode for the attribute named by
                    ' l_FilterClassOrID with value l_FilterText. The result is read back from
                    ' foundedHtmlNode on the next line, not returned.
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    ' Clone makes a deep copy, so the later path edits touch a detached node and
                    ' not the parsed document. If the search found nothing, the null-conditional
                    ' sets CorrectedPathHtmlNode to Nothing.
                    CorrectedPathHtmlNode = l_Node?.Clone
                    ' CorrectPath gets Nothing as its first argument, and its result is read from
                    ' CorrectedPathHtmlNode on the next line. So it must come after the assignment
                    ' above. It is called even when that field is Nothing.
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    ' With no match the wrapper is skipped and l_DivContentHtml stays empty. The
                    ' template is still written with the marker replaced by nothing, so the
                    ' browser shows an empty content area, not an error.
                    If l_Node IsNot Nothing Then
                        ' The content is built in three pieces: the wrapper from ReplaceSingleQute
                        ' plus CRLF, the node's OuterHtml, then the closing div plus CRLF. For a
                        ' node "<ul>…</ul>" the list sits between the opening and closing div
                        ' lines.
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    ' Concatenating onto an empty string gives a string even if the resource were
                    ' Nothing, because VB's & treats Nothing as empty.
                    l_ReplacedContentHtml &= My.Resources.index_html
                    ' Strings.Replace swaps every occurrence of the marker, so a template with the
                    ' marker twice would show the content twice. A template without it is written
                    ' unchanged.
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    ' Overwrites one fixed file each time, the same one ShowInternationalNews
                    ' writes. The html\html_templates folder under the startup path must already
                    ' exist, because WriteAllText does not create folders. UTF-8 keeps the page's
                    ' non-ASCII text intact.
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    ' Loads the file that was just written, so the write has to finish first; a
                    ' new selection reloads the same path with new content.
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 1
                    ' Case 1 follows the same class-based steps as case 0, but its filter is a
                    ' single class name; this source has no branch in ShowInternationalNews.
                    Dim l_Site As String = "http://www.tabnak.ir/fa/economic"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "eghtesadi_right_sec"
                    Dim l_ReplaceWithW3Path As String = "http://www.tabnak.ir"
                    ' Each branch downloads its own page; nothing is cached between selections, so
                    ' choosing the same index again fetches again.
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 2
                    ' Case 2 is class-based; ShowInternationalNews uses the same filter, ser_col2,
                    ' in its case 1 for this source's other listing.
                    Dim l_Site As String = "http://www.yjc.ir/fa/comercial"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "ser_col2"
                    Dim l_ReplaceWithW3Path As String = "http://www.yjc.ir"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 3
                    ' Cases 3 and 4 select by id instead. foundedHtmlNode is neither cleared nor
                    ' read here, so a value left in it from an earlier search has no effect on
                    ' these branches.
                    Dim l_Site As String = "http://www.tasnimnews.com/Home/Category/7/"
                    Dim l_FilterText As String = "gkMainbody"
                    Dim l_ReplaceWithW3Path As String = "http://www.tasnimnews.com"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument()
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    ' GetElementbyId returns the node directly, or Nothing when no element has
                    ' that id, so no l_FilterClassOrID is needed here.
                    l_Node = l_HtmlDoc.GetElementbyId(l_FilterText)
                    ' From here on the id-based branches rejoin the shared steps through
                    ' CorrectedPathHtmlNode, the same as the class-based branches.
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 4
                    ' Also id-based. The region shown is the single element GetElementbyId returns
                    ' for the id held in l_FilterText.
                    Dim l_Site As String = "http://www.mehrnews.com/service/Economy"
                    Dim l_FilterText As String = "news"
                    Dim l_ReplaceWithW3Path As String = "http://www.mehrnews.com"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument()
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    ' A missing id gives Nothing here, and the branch then writes and shows the
                    ' empty template as described for case 0.
                    l_Node = l_HtmlDoc.GetElementbyId(l_FilterText)
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 5
                    ' Class-based again, with two class names held in one string as the filter
                    ' value.
                    Dim l_Site As String = "http://www.isna.ir/fa/service/Economy"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "top news-top3"
                    Dim l_ReplaceWithW3Path As String = "http://www.isna.ir"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 6
                    ' The path ends in a percent-encoded segment that is sent exactly as written.
                    Dim l_Site As String = "http://www.irna.ir/fa/services/20/%D8%A7%D9%82%D8%AA%D8%B5%D8%A7%D8%AF%DB%8C"
                    Dim l_ReplaceWithW3Path As String = "http://www.irna.ir"
                    ' A second base, passed as CorrectPath's last argument so it can be set apart
                    ' from l_ReplaceWithW3Path. It currently holds the same value, so this branch
                    ' behaves like the others.
                    Dim l_ReplaceWithSrcPath As String = "http://www.irna.ir"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "Box1"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    ' Unlike the other branches, the two path arguments come from separate
                    ' variables here.
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithSrcPath)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 7
                    ' Last economic branch. It uses the same filter as ShowInternationalNews case
                    ' 6; the two listing paths differ only in their final number, 8 here and 2
                    ' there.
                    Dim l_Site As String = "http://snn.ir/service/news/8"
                    Dim l_ReplaceWithW3Path As String = "http://snn.ir"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "Centers"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Indices above 7, and -1, do nothing: no download and no file write, and the page
                ' shown before stays.
                Case Else
            End Select
        Catch ex As Exception
            ' A bare Throw rethrows the caught exception with its original stack trace, so the
            ' caller sees download, parse and file errors unchanged.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for international listings, with seven branches from 0 to 6. From index 1 on,
    ''' each branch matches the economic branch one index higher, because the economic index-1
    ''' source has no branch here. The combo list has to follow this shorter order while this method
    ''' is in use.
    ''' </summary>
    Private Sub ShowInternationalNews()
        Try
            Select Case cboSelection.SelectedIndex
                Case 0
                    ' Same class filter and base as economic case 0; only the listing path
                    ' differs.
                    Dim l_Site As String = "http://farsnews.com/world"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"
                    Dim l_ReplaceWithW3Path As String = "http://farsnews.com"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    ' The reset matters here too. An economic search run earlier leaves its node
                    ' in this shared field, and without the reset that node would be shown when
                    ' this page has no match.
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    ' l_Node now points at the corrected clone, which is the only node whose HTML
                    ' is written out.
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    ' Writes to the file the economic view also uses, replacing whatever was shown
                    ' before.
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 1
                    ' Uses economic case 2's filter and base, applied to this source's world
                    ' listing.
                    Dim l_Site As String = "http://www.yjc.ir/fa/world"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "ser_col2"
                    Dim l_ReplaceWithW3Path As String = "http://www.yjc.ir"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 2
                    ' Same id as economic case 3; only the category number in the path changes,
                    ' from 7 to 8.
                    Dim l_Site As String = "http://www.tasnimnews.com/Home/Category/8/"
                    Dim l_FilterText As String = "gkMainbody"
                    Dim l_ReplaceWithW3Path As String = "http://www.tasnimnews.com"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument()
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    ' Id lookup, so foundedHtmlNode is not involved in this branch.
                    l_Node = l_HtmlDoc.GetElementbyId(l_FilterText)
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 3
                    ' Id-based like case 2, with the same id as economic case 4.
                    Dim l_Site As String = "http://www.mehrnews.com/service/International"
                    Dim l_FilterText As String = "news"
                    Dim l_ReplaceWithW3Path As String = "http://www.mehrnews.com"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument()
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    l_Node = l_HtmlDoc.GetElementbyId(l_FilterText)
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 4
                    ' Class filter and base shared with economic case 5.
                    Dim l_Site As String = "http://www.isna.ir/fa/service/World"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "top news-top3"
                    Dim l_ReplaceWithW3Path As String = "http://www.isna.ir"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 5
                    ' Percent-encoded segment kept exactly as written; base and filter are the
                    ' same as in economic case 6.
                    Dim l_Site As String = "http://www.irna.ir/fa/services/1/%D8%AE%D8%A7%D8%B1%D8%AC%DB%8C"
                    Dim l_ReplaceWithW3Path As String = "http://www.irna.ir"
                    Dim l_ReplaceWithSrcPath As String = "http://www.irna.ir"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "Box1"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    ' The two base variables hold equal values here too, so the call matches the
                    ' single-base branches.
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithSrcPath)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                Case 6
                    ' Same filter and base as economic case 7; only the final path number differs.
                    Dim l_Site As String = "http://snn.ir/service/news/2"
                    Dim l_ReplaceWithW3Path As String = "http://snn.ir"
                    Dim l_FilterClassOrID As String = "class"
                    Dim l_FilterText As String = "Centers"
                    Dim l_Html As String = GetDataFromInternet(l_Site)
                    Dim l_HtmlDoc As New HtmlAgilityPack.HtmlDocument
                    l_HtmlDoc.LoadHtml(l_Html)
                    Dim l_Node As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(l_HtmlDoc.DocumentNode, l_FilterClassOrID, l_FilterText)
                    l_Node = foundedHtmlNode
                    CorrectedPathHtmlNode = l_Node?.Clone
                    CorrectPath(Nothing, l_ReplaceWithW3Path, l_ReplaceWithW3Path)
                    l_Node = CorrectedPathHtmlNode
                    Dim l_DivContentHtml As String = ""
                    If l_Node IsNot Nothing Then
                        l_DivContentHtml &= ReplaceSingleQute("<div class='col-md-12'>") & vbCrLf
                        l_DivContentHtml &= l_Node.OuterHtml
                        l_DivContentHtml &= "</div>" & vbCrLf
                    End If
                    Dim l_ReplacedContentHtml As String = ""
                    l_ReplacedContentHtml &= My.Resources.index_html
                    l_ReplacedContentHtml = Replace(l_ReplacedContentHtml, "**replace_content**", l_DivContentHtml)
                    Call System.IO.File.WriteAllText(Application.StartupPath & "\html\html_templates\index.html", l_ReplacedContentHtml, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath & "\html\html_templates\index.html")
                ' Indices above 6 do nothing here. That includes index 7, which is valid for the
                ' economic list but has no international branch, and -1.
                Case Else
            End Select
        Catch ex As Exception
            ' Rethrows unchanged, as in ShowEconomicNews, so both methods report errors to their
            ' caller the same way.
            Throw
        End Try
    End Sub

#End Region

End Class
