<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txthtml = New System.Windows.Forms.TextBox()
        Me.txtNodeInnerHtml = New System.Windows.Forms.TextBox()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.txtNodeInnerText = New System.Windows.Forms.TextBox()
        Me.btnViewInBrowser = New System.Windows.Forms.Button()
        Me.btnSearchByText = New System.Windows.Forms.Button()
        Me.txtSearchText = New System.Windows.Forms.TextBox()
        Me.btnSearchById = New System.Windows.Forms.Button()
        Me.txtSearchId = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 21)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Load html"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txthtml
        '
        Me.txthtml.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txthtml.Location = New System.Drawing.Point(378, 91)
        Me.txthtml.Multiline = True
        Me.txthtml.Name = "txthtml"
        Me.txthtml.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtml.Size = New System.Drawing.Size(394, 221)
        Me.txthtml.TabIndex = 1
        '
        'txtNodeInnerHtml
        '
        Me.txtNodeInnerHtml.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNodeInnerHtml.Location = New System.Drawing.Point(378, 347)
        Me.txtNodeInnerHtml.Multiline = True
        Me.txtNodeInnerHtml.Name = "txtNodeInnerHtml"
        Me.txtNodeInnerHtml.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNodeInnerHtml.Size = New System.Drawing.Size(394, 202)
        Me.txtNodeInnerHtml.TabIndex = 2
        '
        'txtUrl
        '
        Me.txtUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrl.Location = New System.Drawing.Point(93, 12)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(679, 21)
        Me.txtUrl.TabIndex = 3
        Me.txtUrl.Text = "http://www.car.ir/price/IKCO"
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Location = New System.Drawing.Point(12, 91)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(360, 221)
        Me.TreeView1.TabIndex = 4
        '
        'txtNodeInnerText
        '
        Me.txtNodeInnerText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNodeInnerText.Location = New System.Drawing.Point(12, 318)
        Me.txtNodeInnerText.Multiline = True
        Me.txtNodeInnerText.Name = "txtNodeInnerText"
        Me.txtNodeInnerText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNodeInnerText.Size = New System.Drawing.Size(360, 231)
        Me.txtNodeInnerText.TabIndex = 5
        '
        'btnViewInBrowser
        '
        Me.btnViewInBrowser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewInBrowser.Location = New System.Drawing.Point(378, 318)
        Me.btnViewInBrowser.Name = "btnViewInBrowser"
        Me.btnViewInBrowser.Size = New System.Drawing.Size(99, 23)
        Me.btnViewInBrowser.TabIndex = 6
        Me.btnViewInBrowser.Text = "View In Browser"
        Me.btnViewInBrowser.UseVisualStyleBackColor = True
        '
        'btnSearchByText
        '
        Me.btnSearchByText.Location = New System.Drawing.Point(12, 39)
        Me.btnSearchByText.Name = "btnSearchByText"
        Me.btnSearchByText.Size = New System.Drawing.Size(100, 21)
        Me.btnSearchByText.TabIndex = 7
        Me.btnSearchByText.Text = "search by text"
        Me.btnSearchByText.UseVisualStyleBackColor = True
        '
        'txtSearchText
        '
        Me.txtSearchText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchText.Location = New System.Drawing.Point(118, 39)
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(654, 21)
        Me.txtSearchText.TabIndex = 8
        '
        'btnSearchById
        '
        Me.btnSearchById.Location = New System.Drawing.Point(12, 65)
        Me.btnSearchById.Name = "btnSearchById"
        Me.btnSearchById.Size = New System.Drawing.Size(100, 21)
        Me.btnSearchById.TabIndex = 9
        Me.btnSearchById.Text = "search by id"
        Me.btnSearchById.UseVisualStyleBackColor = True
        '
        'txtSearchId
        '
        Me.txtSearchId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchId.Location = New System.Drawing.Point(118, 64)
        Me.txtSearchId.Name = "txtSearchId"
        Me.txtSearchId.Size = New System.Drawing.Size(654, 21)
        Me.txtSearchId.TabIndex = 10
        Me.txtSearchId.Text = "latest-football-news"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(483, 318)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(99, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Test"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtSearchId)
        Me.Controls.Add(Me.btnSearchById)
        Me.Controls.Add(Me.txtSearchText)
        Me.Controls.Add(Me.btnSearchByText)
        Me.Controls.Add(Me.btnViewInBrowser)
        Me.Controls.Add(Me.txtNodeInnerText)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.txtUrl)
        Me.Controls.Add(Me.txtNodeInnerHtml)
        Me.Controls.Add(Me.txthtml)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txthtml As System.Windows.Forms.TextBox
    Friend WithEvents txtNodeInnerHtml As System.Windows.Forms.TextBox
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents txtNodeInnerText As System.Windows.Forms.TextBox
    Friend WithEvents btnViewInBrowser As System.Windows.Forms.Button
    Friend WithEvents btnSearchByText As System.Windows.Forms.Button
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchById As System.Windows.Forms.Button
    Friend WithEvents txtSearchId As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
