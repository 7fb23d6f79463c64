Imports Sylatro
Imports DevComponents.DotNetBar
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Enum SelectionMode
        None = 0
        جدول_لیگهای_ورزشی
        آخرین_اخبار_ورزشی
        آخرین_قیمت_سکه_طلا_ارز
        آخرین_قیمت_خودرو
        اخبار_سینما
        اخبار_از_خبرگزاریهای_مهم
        اخبار_سایتهای_مختلف
        عناوین_اخبار_روز
        اخبار_سیاسی
        اخبار_اقتصادی
        اخبار_بین_الملل
        اخبار_اجتماعی
        اخبار_فرهنگی_و_هنری
        اخبار_علمی
        اخبار_مجلس
        اخبار_فناوری
        اخبار_ورزشی
    End Enum

#Region "Function_Sub"
    Private Sub ShowSportsNews()
        Try
            Select Case cboSelection.SelectedIndex
                Case 0 'فارس نیوز --> اخبار ورزشی
                    Dim websiteRootAdress As String = "http://farsnews.com/sports"
                    Dim websiteRootAdress__ As String = "http://farsnews.com"
                    Dim attributeName As String = "class"
                    Dim attributeValue As String = "centercolumn col-xs-11 col-sm-8 col-md-6 col-lg-6 pull-right"
                    Dim htmlContent As String = GetDataFromInternet(websiteRootAdress)
                    Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
                    htmlDoc.LoadHtml(htmlContent)
                    Dim htmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(htmlDoc.DocumentNode, attributeName, attributeValue)
                    htmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = htmlNode?.Clone
                    CorrectPath(Nothing, websiteRootAdress__, websiteRootAdress__)
                    htmlNode = CorrectedPathHtmlNode
                    Dim strContent As String = ""
                    If Not htmlNode Is Nothing Then
                        strContent += ReplaceSingleQute("<div class='col-md-12'>") + vbCrLf
                        strContent += htmlNode.OuterHtml
                        strContent += "</div>" + vbCrLf
                    End If
                    Dim finalContent As String = ""
                    finalContent += My.Resources.index_html
                    finalContent = Replace(finalContent, "**replace_content**", strContent)
                    IO.File.WriteAllText(Application.StartupPath + "\html\html_templates\index.html", finalContent, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath + "\html\html_templates\index.html")
                Case 1 'تابناک --> اخبار ورزشی
                    Dim websiteRootAdress As String = "http://www.tabnak.ir/fa/sport"
                    Dim websiteRootAdress__ As String = "http://www.tabnak.ir"
                    Dim attributeName As String = "class"
                    Dim attributeValue As String = "sp_content"
                    Dim htmlContent As String = GetDataFromInternet(websiteRootAdress)
                    Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
                    htmlDoc.LoadHtml(htmlContent)
                    Dim htmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(htmlDoc.DocumentNode, attributeName, attributeValue)
                    htmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = htmlNode?.Clone
                    CorrectPath(Nothing, websiteRootAdress__, websiteRootAdress__)
                    htmlNode = CorrectedPathHtmlNode
                    Dim strContent As String = ""
                    If Not htmlNode Is Nothing Then
                        strContent += ReplaceSingleQute("<div class='col-md-12'>") + vbCrLf
                        strContent += htmlNode.OuterHtml
                        strContent += "</div>" + vbCrLf
                    End If
                    Dim finalContent As String = ""
                    finalContent += My.Resources.index_html
                    finalContent = Replace(finalContent, "**replace_content**", strContent)
                    IO.File.WriteAllText(Application.StartupPath + "\html\html_templates\index.html", finalContent, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath + "\html\html_templates\index.html")
                Case 2 'باشگاه خبرنگاران جوان --> اخبار ورزشی
                    Dim websiteRootAdress As String = "http://www.yjc.ir/fa/sports"
                    Dim websiteRootAdress__ As String = "http://www.yjc.ir"
                    Dim attributeName As String = "class"
                    Dim attributeValue As String = "ser_col2"
                    Dim htmlContent As String = GetDataFromInternet(websiteRootAdress)
                    Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
                    htmlDoc.LoadHtml(htmlContent)
                    Dim htmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(htmlDoc.DocumentNode, attributeName, attributeValue)
                    htmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = htmlNode?.Clone
                    CorrectPath(Nothing, websiteRootAdress__, websiteRootAdress__)
                    htmlNode = CorrectedPathHtmlNode
                    Dim strContent As String = ""
                    If Not htmlNode Is Nothing Then
                        strContent += ReplaceSingleQute("<div class='col-md-12'>") + vbCrLf
                        strContent += htmlNode.OuterHtml
                        strContent += "</div>" + vbCrLf
                    End If
                    Dim finalContent As String = ""
                    finalContent += My.Resources.index_html
                    finalContent = Replace(finalContent, "**replace_content**", strContent)
                    IO.File.WriteAllText(Application.StartupPath + "\html\html_templates\index.html", finalContent, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath + "\html\html_templates\index.html")
                Case 3 'تسنیم --> اخبار ورزشی
                    Dim websiteRootAdress As String = "http://www.tasnimnews.com/Home/Category/3/"
                    Dim websiteRootAdress__ As String = "http://www.tasnimnews.com"
                    Dim elementId As String = "gkMainbody"
                    Dim htmlContent As String = GetDataFromInternet(websiteRootAdress)
                    Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
                    htmlDoc.LoadHtml(htmlContent)
                    Dim htmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    htmlNode = htmlDoc.GetElementbyId(elementId)
                    CorrectedPathHtmlNode = htmlNode?.Clone
                    CorrectPath(Nothing, websiteRootAdress__, websiteRootAdress__)
                    htmlNode = CorrectedPathHtmlNode
                    Dim strContent As String = ""
                    If Not htmlNode Is Nothing Then
                        strContent += ReplaceSingleQute("<div class='col-md-12'>") + vbCrLf
                        strContent += htmlNode.OuterHtml
                        strContent += "</div>" + vbCrLf
                    End If
                    Dim finalContent As String = ""
                    finalContent += My.Resources.index_html
                    finalContent = Replace(finalContent, "**replace_content**", strContent)
                    IO.File.WriteAllText(Application.StartupPath + "\html\html_templates\index.html", finalContent, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath + "\html\html_templates\index.html")
                Case 4 'مهر --> اخبار ورزشی
                    Dim websiteRootAdress As String = "http://www.mehrnews.com/service/Sport"
                    Dim websiteRootAdress__ As String = "http://www.mehrnews.com"
                    Dim elementId As String = "news"
                    Dim htmlContent As String = GetDataFromInternet(websiteRootAdress)
                    Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
                    htmlDoc.LoadHtml(htmlContent)
                    Dim htmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    htmlNode = htmlDoc.GetElementbyId(elementId)
                    CorrectedPathHtmlNode = htmlNode?.Clone
                    CorrectPath(Nothing, websiteRootAdress__, websiteRootAdress__)
                    htmlNode = CorrectedPathHtmlNode
                    Dim strContent As String = ""
                    If Not htmlNode Is Nothing Then
                        strContent += ReplaceSingleQute("<div class='col-md-12'>") + vbCrLf
                        strContent += htmlNode.OuterHtml
                        strContent += "</div>" + vbCrLf
                    End If
                    Dim finalContent As String = ""
                    finalContent += My.Resources.index_html
                    finalContent = Replace(finalContent, "**replace_content**", strContent)
                    IO.File.WriteAllText(Application.StartupPath + "\html\html_templates\index.html", finalContent, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath + "\html\html_templates\index.html")
                Case 5 'ایسنا --> اخبار ورزشی
                    Dim websiteRootAdress As String = "http://www.isna.ir/fa/service/Sports"
                    Dim websiteRootAdress__ As String = "http://www.isna.ir"
                    Dim attributeName As String = "class"
                    Dim attributeValue As String = "top news-top3"
                    Dim htmlContent As String = GetDataFromInternet(websiteRootAdress)
                    Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
                    htmlDoc.LoadHtml(htmlContent)
                    Dim htmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(htmlDoc.DocumentNode, attributeName, attributeValue)
                    htmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = htmlNode?.Clone
                    CorrectPath(Nothing, websiteRootAdress__, websiteRootAdress__)
                    htmlNode = CorrectedPathHtmlNode
                    Dim strContent As String = ""
                    If Not htmlNode Is Nothing Then
                        strContent += ReplaceSingleQute("<div class='col-md-12'>") + vbCrLf
                        strContent += htmlNode.OuterHtml
                        strContent += "</div>" + vbCrLf
                    End If
                    Dim finalContent As String = ""
                    finalContent += My.Resources.index_html
                    finalContent = Replace(finalContent, "**replace_content**", strContent)
                    IO.File.WriteAllText(Application.StartupPath + "\html\html_templates\index.html", finalContent, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath + "\html\html_templates\index.html")
                Case 6 'ارنا --> اخبار ورزشی
                    Dim websiteRootAdress As String = "http://www.irna.ir/fa/services/14/%D9%88%D8%B1%D8%B2%D8%B4%DB%8C"
                    Dim websiteRootAdress__href As String = "http://www.irna.ir"
                    Dim websiteRootAdress__src As String = "http://www.irna.ir"
                    Dim attributeName As String = "class"
                    Dim attributeValue As String = "Box1"
                    Dim htmlContent As String = GetDataFromInternet(websiteRootAdress)
                    Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
                    htmlDoc.LoadHtml(htmlContent)
                    Dim htmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(htmlDoc.DocumentNode, attributeName, attributeValue)
                    htmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = htmlNode?.Clone
                    CorrectPath(Nothing, websiteRootAdress__href, websiteRootAdress__src)
                    htmlNode = CorrectedPathHtmlNode
                    Dim strContent As String = ""
                    If Not htmlNode Is Nothing Then
                        strContent += ReplaceSingleQute("<div class='col-md-12'>") + vbCrLf
                        strContent += htmlNode.OuterHtml
                        strContent += "</div>" + vbCrLf
                    End If
                    Dim finalContent As String = ""
                    finalContent += My.Resources.index_html
                    finalContent = Replace(finalContent, "**replace_content**", strContent)
                    IO.File.WriteAllText(Application.StartupPath + "\html\html_templates\index.html", finalContent, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath + "\html\html_templates\index.html")
                Case 7 'خبرگزاری دانشجو --> اخبار ورزشی
                    Dim websiteRootAdress As String = "http://snn.ir/service/news/7"
                    Dim websiteRootAdress__ As String = "http://snn.ir"
                    Dim attributeName As String = "class"
                    Dim attributeValue As String = "Centers"
                    Dim htmlContent As String = GetDataFromInternet(websiteRootAdress)
                    Dim htmlDoc As New HtmlAgilityPack.HtmlDocument
                    htmlDoc.LoadHtml(htmlContent)
                    Dim htmlNode As HtmlAgilityPack.HtmlNode = Nothing
                    foundedHtmlNode = Nothing
                    FindAttributeValueInHtmlNodes(htmlDoc.DocumentNode, attributeName, attributeValue)
                    htmlNode = foundedHtmlNode
                    CorrectedPathHtmlNode = htmlNode?.Clone
                    CorrectPath(Nothing, websiteRootAdress__, websiteRootAdress__)
                    htmlNode = CorrectedPathHtmlNode
                    Dim strContent As String = ""
                    If Not htmlNode Is Nothing Then
                        strContent += ReplaceSingleQute("<div class='col-md-12'>") + vbCrLf
                        strContent += htmlNode.OuterHtml
                        strContent += "</div>" + vbCrLf
                    End If
                    Dim finalContent As String = ""
                    finalContent += My.Resources.index_html
                    finalContent = Replace(finalContent, "**replace_content**", strContent)
                    IO.File.WriteAllText(Application.StartupPath + "\html\html_templates\index.html", finalContent, System.Text.Encoding.UTF8)
                    WebBrowser1.Navigate(Application.StartupPath + "\html\html_templates\index.html")
                Case Else
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function GetDataFromInternet(ByVal path_ As String) As String
        Dim result As String = ""
        Try

            Using WebClient As New myWebClient((My.Settings.ConnectionTimeOut * 60000)), Streamer As IO.Stream = WebClient.OpenRead(path_), Reader As New IO.StreamReader(Streamer)
                result = Reader.ReadToEnd
            End Using
        Catch ex As Exception
            MsgBox("پاسخی از سمت سرور دریافت نشد" + vbCrLf +
                   "در زمان دیگری سعی دوباره سعی کنید" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "خطا در برقراری ارتباط با سرور سایت")
        End Try
        Return result
    End Function

    Private Function ReplaceSingleQute(ByVal value_ As String) As String
        Dim returnValue As String = ""
        Try
            returnValue = Replace(value_, "'", ControlChars.Quote)
        Catch ex As Exception
        End Try
        Return returnValue
    End Function

#Region "public_Function_Sub"
    Private Sub FindAttributeValueInHtmlNodes(htmlNode_ As HtmlAgilityPack.HtmlNode, AttributeName As String, AttributeValue As String)
        Try
            If Not foundedHtmlNode Is Nothing Then Return
            For Each hh In htmlNode_.ChildNodes
                If hh.HasChildNodes Then
                    FindAttributeValueInHtmlNodes(hh, AttributeName, AttributeValue)
                    If Not foundedHtmlNode Is Nothing Then Return
                End If
                Dim nodeAttributeValue As String = hh.GetAttributeValue(AttributeName, "").ToLower
                If nodeAttributeValue = AttributeValue.ToLower Then
                    foundedHtmlNode = hh
                    Return
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CorrectPath(htmlNode_ As HtmlAgilityPack.HtmlNode, websiteRootAdress_href As String, websiteRootAdress_src As String)
        Try
            If htmlNode_ Is Nothing Then
                htmlNode_ = CorrectedPathHtmlNode
                If htmlNode_ Is Nothing Then Return
                RemoveActiveContent(htmlNode_)
            End If
            For Each hh In htmlNode_.ChildNodes
                If hh.HasChildNodes Then
                    CorrectPath(hh, websiteRootAdress_href, websiteRootAdress_src)
                End If
                Dim attributeValue_extracted_ As String = ""
                attributeValue_extracted_ = hh.GetAttributeValue("src", "")
                If attributeValue_extracted_.Trim.Length > 0 And Not attributeValue_extracted_.ToLower.StartsWith(websiteRootAdress_src.ToLower) And Not attributeValue_extracted_.ToLower.StartsWith("http://") And Not attributeValue_extracted_.ToLower.StartsWith("https://") Then
                    For jj = 0 To 10
                        If attributeValue_extracted_.Length > 0 Then
                            If attributeValue_extracted_.Substring(0, 1) = "." Then
                                attributeValue_extracted_ = attributeValue_extracted_.Substring(1)
                            End If
                        End If
                    Next
                    If Not attributeValue_extracted_.StartsWith("/") Then attributeValue_extracted_ = "/" + attributeValue_extracted_
                    hh.SetAttributeValue("src", websiteRootAdress_src + attributeValue_extracted_)
                End If
                Dim attributeValue_extracted__ As String = ""
                attributeValue_extracted__ = hh.GetAttributeValue("href", "")
                If attributeValue_extracted__.Trim.Length > 0 And Not attributeValue_extracted__.ToLower.StartsWith(websiteRootAdress_href.ToLower) And Not attributeValue_extracted__.ToLower.StartsWith("http://") And Not attributeValue_extracted__.ToLower.StartsWith("https://") Then
                    For jj = 0 To 10
                        If attributeValue_extracted__.Length > 0 Then
                            If attributeValue_extracted__.Substring(0, 1) = "." Then
                                attributeValue_extracted__ = attributeValue_extracted__.Substring(1)
                            End If
                        End If
                    Next
                    If Not attributeValue_extracted__.StartsWith("/") Then attributeValue_extracted__ = "/" + attributeValue_extracted__
                    hh.SetAttributeValue("href", websiteRootAdress_href + attributeValue_extracted__)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Takes a fetched node's scripts, embedded objects, event handlers and script addresses out, so
    ''' that none of them runs in the local page it is written into.
    ''' </summary>
    Friend Shared Sub RemoveActiveContent(htmlNode_ As HtmlAgilityPack.HtmlNode)
        For Each hh In htmlNode_.DescendantsAndSelf.ToList
            If hh.Name = "script" Or hh.Name = "object" Or hh.Name = "embed" Or hh.Name = "applet" Then
                hh.Remove()
            Else
                For Each attribute_ In hh.Attributes.ToList
                    Dim attributeValue_ As String = attribute_.Value.Trim.ToLower
                    If attribute_.Name.StartsWith("on") Or attributeValue_.StartsWith("javascript:") Or attributeValue_.StartsWith("vbscript:") Then attribute_.Remove()
                Next
            End If
        Next
    End Sub
#End Region

    Function CompareVersion_IsGreaterThan(ByVal VerCurrent_ As String, ByVal VerCompare_ As String) As Boolean
        Dim result As Boolean = False
        Try
            VerCurrent_ = VerCurrent_.Trim
            VerCompare_ = VerCompare_.Trim
            Dim vCur As String() = Split(VerCurrent_, ".")
            Dim vComp As String() = Split(VerCompare_, ".")
            For i = 0 To UBound(vComp)
                If CInt(vComp(i)) > CInt(vCur(i)) Then
                    result = True
                    Exit For
                ElseIf CInt(vComp(i)) < CInt(vCur(i)) Then
                    Exit For
                ElseIf CInt(vComp(i)) = CInt(vCur(i)) Then
                End If
            Next
        Catch ex As Exception

        End Try
        Return result
    End Function
    Private Sub Timer_NewVersion_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_NewVersion.Tick
        Try
            Try
                Dim currentVersion As String = My.Application.Info.Version.ToString
                Dim newVersion As String = GetDataFromInternet("http://updates.example/files/surfingversion.txt")
                If newVersion.Trim = "" Then Exit Sub
                If CompareVersion_IsGreaterThan(currentVersion.Trim, newVersion.Trim) Then
                    FrmNewerVersion.DesktopLocation = New Point(Me.Right - (FrmNewerVersion.Width + 10), Me.Bottom - (FrmNewerVersion.Height + 10))
                    FrmNewerVersion.NewVersion_ = newVersion
                    FrmNewerVersion.Show()
                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception
        Finally
            Me.Timer_NewVersion.Stop()
            Me.Timer_NewVersion.Enabled = False
        End Try
    End Sub

    Private Sub Timer_StartInternetCommunication_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_StartInternetCommunication.Tick
        Try
            Me.Timer_StartInternetCommunication.Stop()
            Me.Timer_SiteView.Start()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer_SiteView_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_SiteView.Tick
        Try
            webBrowserSEO.Navigate("http://new.surfportal.example")
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
