' Downloads a page from the URL box, parses it with HtmlAgilityPack and mirrors the parsed node
' hierarchy in TreeView1, with each tree node's Tag holding its HtmlNode. Selecting a tree node or
' running one of the searches writes that node's inner HTML and text to the output boxes. The view
' button hands the inner HTML box to FrmBrowser. The parsed document is kept in a field that the
' selection and search handlers read, so Button1 must run first; before that, the searches fail on
' the empty field and the error is shown as a message.
Imports HtmlAgilityPack
Public Class Form1

    ''' <summary>
    ''' Set on each successful download; the searches and the ROOT selection read it.
    ''' </summary>
    Private htmlDocument As HtmlDocument
    ''' <summary>
    ''' Result slot for FindAttributeValueInHtmlNodes that also acts as the stop signal for its
    ''' recursion, so it must be reset before each search.
    ''' </summary>
    Private foundedHtmlNode As HtmlNode = Nothing

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Try

            ' Disabled while the synchronous download runs; the enable after the Try block
            ' restores it even when the download or parse fails.
            Me.Button1.Enabled = False

            Dim html = GetDataFromInternet(Me.txtUrl.Text)

            Me.txthtml.Text = html

            htmlDocument = New HtmlDocument
            htmlDocument.LoadHtml(html)

            Dim documentNode = htmlDocument.DocumentNode


            Me.TreeView1.Nodes.Clear()


            Dim mainNode As New TreeNode
            With mainNode
                ' TreeView1_AfterSelect recognises the document node by this fixed name.
                .Name = "ROOT"
                .Text = documentNode.Name
                .Tag = documentNode
            End With


            For Each childNode In documentNode.ChildNodes

                Dim treeNode As New TreeNode
                With treeNode
                    .Name = childNode.Name
                    .Text = "Name : " & childNode.Name & " id : " & childNode.Id & " OriginalName : " & childNode.OriginalName
                    .Tag = childNode
                End With

                ' Builds the whole subtree before attaching it, so the tree holds one TreeNode per
                ' HtmlNode, text and comment nodes included.
                AddNodes(treeNode, childNode)

                mainNode.Nodes.Add(treeNode)
            Next
            Me.TreeView1.Nodes.Add(mainNode)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.Button1.Enabled = True
    End Sub

    Private Sub TreeView1_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            Me.txtNodeInnerHtml.Text = ""

            If TreeView1.SelectedNode.Name = "ROOT" Then
                Me.txtNodeInnerHtml.Text = Me.htmlDocument.DocumentNode.InnerHtml
                Me.txtNodeInnerText.Text = Me.htmlDocument.DocumentNode.InnerText
            Else
                ' The Tag was set to the HtmlNode when the tree was built, so this cast recovers
                ' the parsed node.
                Dim selectedNode As HtmlNode = TreeView1.SelectedNode.Tag
                Me.txtNodeInnerHtml.Text = selectedNode.InnerHtml
                Me.txtNodeInnerText.Text = selectedNode.InnerText
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnViewInBrowser_Click(sender As System.Object, e As System.EventArgs) Handles btnViewInBrowser.Click
        Dim frm As New FrmBrowser
        ' Passes whatever the inner HTML box currently shows, which is the last selection or
        ' search result and not necessarily the selected tree node.
        frm.html = Me.txtNodeInnerHtml.Text
        frm.Show()
    End Sub


    Private Sub btnSearchByText_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchByText.Click
        Try
            Dim FoundNode As HtmlNode = Nothing
            Dim IsFounded As Boolean = False
            For Each node In htmlDocument.DocumentNode.Descendants

                ' Case-insensitive substring test on the element's inner HTML, so tag names and
                ' attributes can match too; a parent's inner HTML contains its child's markup, so
                ' matches nest.
                If node.NodeType = HtmlNodeType.Element AndAlso node.InnerHtml.ToLower.Contains(Me.txtSearchText.Text.ToLower) = True Then
                    ' The nodes come in document order, so the first match outside the last one's subtree ends the search.
                    If IsFounded = True AndAlso Not node.Ancestors.Contains(FoundNode) Then Exit For
                    ' For <div><p>abc</p></div> and the search text ABC, div matches first, then p
                    ' matches inside it and replaces it, so p, the deepest match on the first
                    ' chain, is shown.
                    FoundNode = node
                    IsFounded = True
                End If

            Next
            If IsFounded = True Then
                Me.txtNodeInnerHtml.Text = FoundNode.InnerHtml
                Me.txtNodeInnerText.Text = FoundNode.InnerText
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSearchById_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchById.Click
        Try
            Dim node As HtmlNode = Nothing
            ' GetElementbyId returns Nothing for an unknown id, which leaves the output boxes
            ' unchanged.
            node = Me.htmlDocument.GetElementbyId(Me.txtSearchId.Text)

            If node IsNot Nothing Then
                Me.txtNodeInnerHtml.Text = node.InnerHtml
                Me.txtNodeInnerText.Text = node.InnerText
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Function GetDataFromInternet(ByVal path_ As String) As String
        Dim html = ""
        Try
            ' The Using block disposes the reader, stream and client; OpenRead blocks the UI
            ' thread until the response arrives.
            Using objclient As New Net.WebClient(), objstream As IO.Stream = objclient.OpenRead(path_), objstrmrdr As New IO.StreamReader(objstream)

                html = (objstrmrdr.ReadToEnd)
            End Using

        Catch ex As Exception
            ' Rethrows so that Button1_Click reports the failure in its own handler.
            Throw
        End Try
        Return html
    End Function

    Private Sub AddNodes(ByVal treeNode_ As TreeNode, ByVal htmlNode_ As HtmlNode)
        Try

            For Each childNode In htmlNode_.ChildNodes
                Dim childTreeNode As New TreeNode
                With childTreeNode
                    .Name = childNode.Name
                    .Text = "Name : " & childNode.Name & ", id : " & childNode.Id & " OriginalName : " & childNode.OriginalName
                    .Tag = childNode
                End With

                ' Leaf nodes get no recursive call, so the recursion depth follows the nesting
                ' depth of the HTML.
                If childNode.HasChildNodes Then
                    AddNodes(childTreeNode, childNode)
                End If

                treeNode_.Nodes.Add(childTreeNode)

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub FindAttributeValueInHtmlNodes(ByVal htmlNode_ As HtmlNode, ByVal AttributeName As String, ByVal AttributeValue As String)
        Try

            ' Stops as soon as an earlier branch has set the shared result.
            If foundedHtmlNode IsNot Nothing Then
                Exit Sub
            End If
            For Each childNode In htmlNode_.ChildNodes

                ' A child's descendants are searched before the child itself, so a matching
                ' descendant wins over a matching ancestor.
                If childNode.HasChildNodes Then
                    FindAttributeValueInHtmlNodes(childNode, AttributeName, AttributeValue)
                    If foundedHtmlNode IsNot Nothing Then Exit Sub
                End If

                ' A missing attribute reads as an empty string; the whole attribute value must
                ' equal the target ignoring case, so a class list holding several names does not
                ' match.
                If childNode.GetAttributeValue(AttributeName, "").ToLower = AttributeValue.ToLower Then
                    foundedHtmlNode = childNode
                    Exit Sub
                End If

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try



            ' Clearing the result first is required, or the early exit would return the previous
            ' match without searching.
            Me.foundedHtmlNode = Nothing
            Me.FindAttributeValueInHtmlNodes(Me.htmlDocument.DocumentNode, "class", "price-list-box-content")
            If Me.foundedHtmlNode IsNot Nothing Then
                ' Only the inner HTML box is updated here; the inner text box keeps its old
                ' content.
                Me.txtNodeInnerHtml.Text = Me.foundedHtmlNode.InnerHtml

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
