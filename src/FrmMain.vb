Imports System.Security
Imports System.Threading
Imports _AmirLibrary
Imports HtmlAgilityPack

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents control field below is declared without New, so it starts as Nothing; code
    ''' that touches those controls, including their Handles-bound handlers, relies on
    ''' InitializeComponent having run first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, so the managed components
            ' container is left alone and only the base form's cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still runs its own cleanup even if disposing the
            ' components container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnGo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SideBarPanelItem4 As DevComponents.DotNetBar.SideBarPanelItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents lblMessages As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnNext As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SideBarPanelItem5 As DevComponents.DotNetBar.SideBarPanelItem
    Friend WithEvents SideBarPanelItem6 As DevComponents.DotNetBar.SideBarPanelItem
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents lblSelectedCategory As DevComponents.DotNetBar.LabelX
    Friend WithEvents SideBarPanelItem7 As DevComponents.DotNetBar.SideBarPanelItem
    Friend WithEvents btnConfig As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' These are Windows Forms timers, so their Tick events run on the UI thread: handlers may
    ''' update controls directly, but a slow handler freezes the form until it returns.
    ''' </summary>
    Friend WithEvents Timer_SiteView As System.Windows.Forms.Timer
    Friend WithEvents Timer_StartInternetCommunication As System.Windows.Forms.Timer
    Friend WithEvents Timer_NewVersion As System.Windows.Forms.Timer

#Region "fields"
    Private SelectionMode_ As SelectionMode = SelectionMode.None
    ''' <summary>
    ''' Both node fields start as Nothing, so any code reading them must handle the case where no
    ''' node has been found or corrected yet.
    ''' </summary>
    Private foundedHtmlNode As HtmlNode = Nothing
    Private CorrectedPathHtmlNode As HtmlNode = Nothing
    ''' <summary>
    ''' A second browser, created along with the form and separate from the displayed WebBrowser1;
    ''' it is not WithEvents, so its events can only be wired with AddHandler.
    ''' </summary>
    Private webBrowserSEO As New WebBrowser
#End Region

End Class
