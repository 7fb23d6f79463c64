' Stand-in for the commercial DevComponents.DotNetBar library, which no package registry serves.
' It holds only the types and members that FrmMain uses, built on plain Windows Forms controls.
Namespace DevComponents.DotNetBar

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eButtonColor
        OrangeWithBackground
    End Enum

    Public Enum eButtonImageListSelection
        NotSet
    End Enum

    Public Enum eColorSchemePart
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eDotNetBarStyle
        Office2007
    End Enum

    Public Enum eImagePosition
        Right
    End Enum

    ''' <summary>A colour taken from a part of the colour scheme.</summary>
    Public Class ItemStyleColor
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public Property BackColor1 As New ItemStyleColor
        Public Property BackColor2 As New ItemStyleColor
        Public Property Border As eBorderType
        Public Property BorderColor As New ItemStyleColor
        Public Property ForeColor As New ItemStyleColor
        Public Property GradientAngle As Integer
    End Class

    Public Class PanelEx
        Inherits Panel
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public ReadOnly Property Style As New ItemStyle
    End Class

    Public Class LabelX
        Inherits Label
    End Class

    Public Class ButtonX
        Inherits Button
        Public Property ColorTable As eButtonColor
    End Class

    ''' <summary>An item of a side bar: a panel or a button.</summary>
    Public Class BaseItem
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class ButtonItem
        Inherits BaseItem
        Public Property ImageListSizeSelection As eButtonImageListSelection
        Public Property ImagePaddingHorizontal As Integer
        Public Property ImagePosition As eImagePosition
        Public Event Click As EventHandler

        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class SideBarPanelItem
        Inherits BaseItem
        Public Property FontBold As Boolean
        Public ReadOnly Property SubItems As New List(Of BaseItem)
    End Class

    ''' <summary>
    ''' Shows each panel's title and, under the expanded panel's title, that panel's items; a click on a
    ''' title expands its panel, a click on an item raises that item's Click.
    ''' </summary>
    Public Class SideBar
        Inherits Control

        Private expandedPanel_ As SideBarPanelItem
        Public Property BorderStyle As eBorderType
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property Panels As New List(Of BaseItem)

        Public Property ExpandedPanel As SideBarPanelItem
            Get
                Return expandedPanel_
            End Get
            Set(value As SideBarPanelItem)
                expandedPanel_ = value
                If Created Then ShowPanels()
            End Set
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ShowPanels()
        End Sub

        Private Sub ShowPanels()
            SuspendLayout()
            Controls.Clear()
            Dim rows As New List(Of Control)
            For Each panel As SideBarPanelItem In Panels
                Dim title As New Button With {.Text = panel.Text, .Height = 30, .Font = New Font(Font, If(panel.FontBold, FontStyle.Bold, FontStyle.Regular))}
                Dim expanding = panel
                AddHandler title.Click, Sub() ExpandedPanel = expanding
                rows.Add(title)
                If panel IsNot expandedPanel_ Then Continue For
                For Each item As ButtonItem In panel.SubItems
                    Dim link As New Button With {.Text = item.Text, .Height = 26, .FlatStyle = FlatStyle.Flat, .ForeColor = Color.Navy}
                    link.FlatAppearance.BorderSize = 0
                    Dim clicked = item
                    AddHandler link.Click, Sub() clicked.PerformClick()
                    rows.Add(link)
                Next
            Next
            ' Controls docked to the top stack up from the last one added.
            rows.Reverse()
            For Each row In rows
                row.Dock = DockStyle.Top
                Controls.Add(row)
            Next
            ResumeLayout()
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A combo box that draws its own items, as its DrawMode asks.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then
                Dim flags = TextFormatFlags.VerticalCenter Or If(RightToLeft = RightToLeft.Yes, TextFormatFlags.Right Or TextFormatFlags.RightToLeft, TextFormatFlags.Left)
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, flags)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

End Namespace
