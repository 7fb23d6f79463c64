Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.PanelMain = New DevComponents.DotNetBar.PanelEx
        Me.lblSelectedCategory = New DevComponents.DotNetBar.LabelX
        Me.btnNext = New DevComponents.DotNetBar.ButtonX
        Me.lblMessages = New DevComponents.DotNetBar.LabelX
        Me.btnGo = New DevComponents.DotNetBar.ButtonX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.cboSelection = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.SideBar1 = New DevComponents.DotNetBar.SideBar
        Me.SideBarPanelItem7 = New DevComponents.DotNetBar.SideBarPanelItem
        Me.btnConfig = New DevComponents.DotNetBar.ButtonItem
        Me.SideBarPanelItem5 = New DevComponents.DotNetBar.SideBarPanelItem
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem11 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem14 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem16 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem15 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem17 = New DevComponents.DotNetBar.ButtonItem
        Me.SideBarPanelItem1 = New DevComponents.DotNetBar.SideBarPanelItem
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.SideBarPanelItem2 = New DevComponents.DotNetBar.SideBarPanelItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.SideBarPanelItem3 = New DevComponents.DotNetBar.SideBarPanelItem
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.SideBarPanelItem4 = New DevComponents.DotNetBar.SideBarPanelItem
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.SideBarPanelItem6 = New DevComponents.DotNetBar.SideBarPanelItem
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.Timer_SiteView = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_StartInternetCommunication = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_NewVersion = New System.Windows.Forms.Timer(Me.components)
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelMain.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelMain.Controls.Add(Me.lblSelectedCategory)
        Me.PanelMain.Controls.Add(Me.btnNext)
        Me.PanelMain.Controls.Add(Me.lblMessages)
        Me.PanelMain.Controls.Add(Me.btnGo)
        Me.PanelMain.Controls.Add(Me.LabelX1)
        Me.PanelMain.Controls.Add(Me.cboSelection)
        Me.PanelMain.Controls.Add(Me.WebBrowser1)
        Me.PanelMain.Controls.Add(Me.SideBar1)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(854, 661)
        Me.PanelMain.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelMain.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelMain.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelMain.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelMain.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelMain.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelMain.Style.GradientAngle = 90
        Me.PanelMain.TabIndex = 0
        '
        'lblSelectedCategory
        '
        Me.lblSelectedCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedCategory.ForeColor = System.Drawing.Color.Maroon
        Me.lblSelectedCategory.Location = New System.Drawing.Point(3, 12)
        Me.lblSelectedCategory.Name = "lblSelectedCategory"
        Me.lblSelectedCategory.Size = New System.Drawing.Size(175, 19)
        Me.lblSelectedCategory.TabIndex = 6
        '
        'btnNext
        '
        Me.btnNext.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnNext.Location = New System.Drawing.Point(184, 12)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(46, 23)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "بعدی"
        '
        'lblMessages
        '
        Me.lblMessages.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessages.ForeColor = System.Drawing.Color.Maroon
        Me.lblMessages.Location = New System.Drawing.Point(3, 638)
        Me.lblMessages.Name = "lblMessages"
        Me.lblMessages.Size = New System.Drawing.Size(646, 19)
        Me.lblMessages.TabIndex = 4
        '
        'btnGo
        '
        Me.btnGo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnGo.Location = New System.Drawing.Point(236, 12)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(46, 23)
        Me.btnGo.TabIndex = 1
        Me.btnGo.Text = "برو"
        '
        'LabelX1
        '
        Me.LabelX1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Maroon
        Me.LabelX1.Location = New System.Drawing.Point(599, 12)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(47, 23)
        Me.LabelX1.TabIndex = 3
        Me.LabelX1.Text = "انتخابها"
        '
        'cboSelection
        '
        Me.cboSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSelection.DisplayMember = "Text"
        Me.cboSelection.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelection.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboSelection.ItemHeight = 17
        Me.cboSelection.Location = New System.Drawing.Point(288, 12)
        Me.cboSelection.Name = "cboSelection"
        Me.cboSelection.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboSelection.Size = New System.Drawing.Size(305, 23)
        Me.cboSelection.TabIndex = 2
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 42)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(646, 591)
        Me.WebBrowser1.TabIndex = 1
        '
        'SideBar1
        '
        Me.SideBar1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.SideBar1.BorderStyle = DevComponents.DotNetBar.eBorderType.None
        Me.SideBar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.SideBar1.ExpandedPanel = Me.SideBarPanelItem7
        Me.SideBar1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.SideBar1.Location = New System.Drawing.Point(652, 0)
        Me.SideBar1.Name = "SideBar1"
        Me.SideBar1.Panels.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SideBarPanelItem5, Me.SideBarPanelItem1, Me.SideBarPanelItem2, Me.SideBarPanelItem3, Me.SideBarPanelItem4, Me.SideBarPanelItem6, Me.SideBarPanelItem7})
        Me.SideBar1.Size = New System.Drawing.Size(202, 661)
        Me.SideBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SideBar1.TabIndex = 0
        Me.SideBar1.Text = "SideBar1"
        '
        'SideBarPanelItem7
        '
        Me.SideBarPanelItem7.FontBold = True
        Me.SideBarPanelItem7.Name = "SideBarPanelItem7"
        Me.SideBarPanelItem7.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnConfig})
        Me.SideBarPanelItem7.Text = "تنظیمات برنامه"
        '
        'btnConfig
        '
        Me.btnConfig.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.btnConfig.ImagePaddingHorizontal = 8
        Me.btnConfig.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Text = "تنظیمات برنامه"
        '
        'SideBarPanelItem5
        '
        Me.SideBarPanelItem5.FontBold = True
        Me.SideBarPanelItem5.Name = "SideBarPanelItem5"
        Me.SideBarPanelItem5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem10, Me.ButtonItem7, Me.ButtonItem8, Me.ButtonItem11, Me.ButtonItem12, Me.ButtonItem13, Me.ButtonItem14, Me.ButtonItem16, Me.ButtonItem15, Me.ButtonItem17})
        Me.SideBarPanelItem5.Text = "اخبار"
        '
        'ButtonItem10
        '
        Me.ButtonItem10.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem10.ImagePaddingHorizontal = 8
        Me.ButtonItem10.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.Text = "عناوین اخبار روز"
        '
        'ButtonItem7
        '
        Me.ButtonItem7.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem7.ImagePaddingHorizontal = 8
        Me.ButtonItem7.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem7.Name = "ButtonItem7"
        Me.ButtonItem7.Text = "سیاسی"
        '
        'ButtonItem8
        '
        Me.ButtonItem8.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem8.ImagePaddingHorizontal = 8
        Me.ButtonItem8.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.Text = "اقتصادی"
        '
        'ButtonItem11
        '
        Me.ButtonItem11.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem11.ImagePaddingHorizontal = 8
        Me.ButtonItem11.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem11.Name = "ButtonItem11"
        Me.ButtonItem11.Text = "بین الملل"
        '
        'ButtonItem12
        '
        Me.ButtonItem12.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem12.ImagePaddingHorizontal = 8
        Me.ButtonItem12.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem12.Name = "ButtonItem12"
        Me.ButtonItem12.Text = "اجتماعی"
        '
        'ButtonItem13
        '
        Me.ButtonItem13.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem13.ImagePaddingHorizontal = 8
        Me.ButtonItem13.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.Text = "فرهنگی و هنری"
        '
        'ButtonItem14
        '
        Me.ButtonItem14.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem14.ImagePaddingHorizontal = 8
        Me.ButtonItem14.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem14.Name = "ButtonItem14"
        Me.ButtonItem14.Text = "علمی"
        '
        'ButtonItem16
        '
        Me.ButtonItem16.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem16.ImagePaddingHorizontal = 8
        Me.ButtonItem16.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem16.Name = "ButtonItem16"
        Me.ButtonItem16.Text = "مجلس"
        '
        'ButtonItem15
        '
        Me.ButtonItem15.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem15.ImagePaddingHorizontal = 8
        Me.ButtonItem15.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem15.Name = "ButtonItem15"
        Me.ButtonItem15.Text = "فناوری"
        '
        'ButtonItem17
        '
        Me.ButtonItem17.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem17.ImagePaddingHorizontal = 8
        Me.ButtonItem17.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem17.Name = "ButtonItem17"
        Me.ButtonItem17.Text = "ورزشی"
        '
        'SideBarPanelItem1
        '
        Me.SideBarPanelItem1.FontBold = True
        Me.SideBarPanelItem1.Name = "SideBarPanelItem1"
        Me.SideBarPanelItem1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem9, Me.ButtonItem1})
        Me.SideBarPanelItem1.Text = "ورزش"
        '
        'ButtonItem9
        '
        Me.ButtonItem9.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem9.ImagePaddingHorizontal = 8
        Me.ButtonItem9.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.Text = "جدول لیگهای ورزشی"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem1.ImagePaddingHorizontal = 8
        Me.ButtonItem1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "آخرین اخبار ورزشی"
        '
        'SideBarPanelItem2
        '
        Me.SideBarPanelItem2.FontBold = True
        Me.SideBarPanelItem2.Name = "SideBarPanelItem2"
        Me.SideBarPanelItem2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem2})
        Me.SideBarPanelItem2.Text = "طلا، ارز و بورس"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem2.ImagePaddingHorizontal = 8
        Me.ButtonItem2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "آخرین قیمت سکه، طلا و ارز"
        '
        'SideBarPanelItem3
        '
        Me.SideBarPanelItem3.FontBold = True
        Me.SideBarPanelItem3.Name = "SideBarPanelItem3"
        Me.SideBarPanelItem3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem3})
        Me.SideBarPanelItem3.Text = "خودرو"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem3.ImagePaddingHorizontal = 8
        Me.ButtonItem3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "آخرین قیمت خودرو"
        '
        'SideBarPanelItem4
        '
        Me.SideBarPanelItem4.FontBold = True
        Me.SideBarPanelItem4.Name = "SideBarPanelItem4"
        Me.SideBarPanelItem4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem4})
        Me.SideBarPanelItem4.Text = "سینما"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem4.ImagePaddingHorizontal = 8
        Me.ButtonItem4.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "اخبار سینما"
        '
        'SideBarPanelItem6
        '
        Me.SideBarPanelItem6.FontBold = True
        Me.SideBarPanelItem6.Name = "SideBarPanelItem6"
        Me.SideBarPanelItem6.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem6})
        Me.SideBarPanelItem6.Text = "سایر سایتها"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.ButtonItem6.ImagePaddingHorizontal = 8
        Me.ButtonItem6.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.Text = "اخبار شرکت نمونه"
        '
        'Timer_SiteView
        '
        Me.Timer_SiteView.Interval = 300000
        '
        'Timer_StartInternetCommunication
        '
        Me.Timer_StartInternetCommunication.Enabled = True
        Me.Timer_StartInternetCommunication.Interval = 120000
        '
        'Timer_NewVersion
        '
        Me.Timer_NewVersion.Enabled = True
        Me.Timer_NewVersion.Interval = 150000
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 661)
        Me.Controls.Add(Me.PanelMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "وبگردی از نوعی دیگر . اطلاعات ارزشمند همه سایتها در یکجا"
        Me.PanelMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelMain As DevComponents.DotNetBar.PanelEx
    Friend WithEvents SideBar1 As DevComponents.DotNetBar.SideBar
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents SideBarPanelItem1 As DevComponents.DotNetBar.SideBarPanelItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cboSelection As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SideBarPanelItem2 As DevComponents.DotNetBar.SideBarPanelItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SideBarPanelItem3 As DevComponents.DotNetBar.SideBarPanelItem

End Class
