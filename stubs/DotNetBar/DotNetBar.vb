' Stand-in for DevComponents DotNetBar (namespace DevComponents.DotNetBar): the side bar with its
' groups and items, the button and the label the main window uses, built on Windows Forms controls.
' Style settings are kept as plain properties; no gradients, reflections or themes are painted.

Namespace DevComponents.DotNetBar

    Public Enum eColorSchemePart
        ExplorerBarBackground
        ExplorerBarBackground2
        ItemPressedBackground
        ItemPressedBackground2
        BarBackground
        BarBackground2
        BarDockedBorder
    End Enum

    Public Enum eExplorerBarStockStyle
        SystemColors
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eButtonStyle
        ImageAndText
    End Enum

    Public Enum eHotTrackingStyle
        Color
    End Enum

    Public Enum eShortcut
        None
        F2
        AltDown
    End Enum

    Public Enum eButtonColor
        Blue
    End Enum

    ''' <summary>Style settings, kept as they are set.</summary>
    Public Class ElementStyle
        Public Property [Class] As String
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColor As Color
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRight As eStyleBorderType
        Public Property BorderRightWidth As Integer
        Public Property CornerDiameter As Integer
        Public Property CornerTypeTopLeft As eCornerType
        Public Property CornerTypeTopRight As eCornerType
        Public Property TextColor As Color
    End Class

    ''' <summary>A button of an input control (drop-down, free text), kept as set.</summary>
    Public Class InputButton
        Public Property Shortcut As eShortcut
        Public Property Visible As Boolean
    End Class

    ''' <summary>What the bar's Groups and a group's SubItems hold.</summary>
    Public Class BaseItem
        Public Property Name As String
        Public Property Text As String
        Public Property Cursor As Cursor
        Public ReadOnly Property SubItems As New List(Of BaseItem)
    End Class

    Public Class ExplorerBarGroupItem
        Inherits BaseItem
        Public Property Expanded As Boolean
        Public Property StockStyle As eExplorerBarStockStyle
        Public ReadOnly Property BackStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public ReadOnly Property TitleHotStyle As New ElementStyle
    End Class

    Public Class ButtonItem
        Inherits BaseItem
        Public Property ButtonStyle As eButtonStyle
        Public Property ForeColor As Color
        Public Property HotForeColor As Color
        Public Property HotFontUnderline As Boolean
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Event Click As EventHandler

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' A bar of groups: each group's title in bold with its items under it as flat buttons, named
    ''' after the item. Clicking one raises that item's Click. The bar is laid out at EndInit,
    ''' when the designer has set the groups and their items.
    ''' </summary>
    Public Class ExplorerBar
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Public ReadOnly Property Groups As New List(Of BaseItem)
        Public ReadOnly Property BackStyle As New ElementStyle
        Public Property GroupImages As ImageList
        Public Property Images As ImageList
        Public Property StockStyle As eExplorerBarStockStyle
        Public Property ThemeAware As Boolean

        Public Sub New()
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
            AutoScroll = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Controls.Clear()
            For Each group As BaseItem In Groups
                Dim title As New Label With {.Text = group.Text, .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)}
                title.Margin = New Padding(3, 8, 3, 2)
                Controls.Add(title)
                For Each item As BaseItem In group.SubItems
                    Dim boton As New Button With {.Name = item.Name, .Text = item.Text, .FlatStyle = FlatStyle.Flat}
                    Dim buttonItem = TryCast(item, ButtonItem)
                    boton.FlatAppearance.BorderSize = 0
                    boton.Margin = New Padding(15, 0, 3, 0)
                    boton.Width = Width - 25
                    boton.TextAlign = ContentAlignment.MiddleLeft
                    If buttonItem IsNot Nothing Then
                        boton.ForeColor = buttonItem.ForeColor
                        AddHandler boton.Click, Sub() buttonItem.RaiseClick()
                    End If
                    If item.Cursor IsNot Nothing Then boton.Cursor = item.Cursor
                    Controls.Add(boton)
                Next
            Next
        End Sub
    End Class

    ''' <summary>A button that can flash to draw the eye.</summary>
    Public Class ButtonX
        Inherits Button
        Public Property ColorTable As eButtonColor

        ''' <summary>Flashes the button three times.</summary>
        Public Sub Pulse()
            Dim flashes As Integer = 0
            Dim timer As New Timer With {.Interval = 150}
            AddHandler timer.Tick, Sub()
                                       flashes += 1
                                       If flashes Mod 2 = 1 Then
                                           BackColor = SystemColors.Highlight
                                       Else
                                           ResetBackColor()
                                       End If
                                       If flashes >= 6 Then
                                           timer.Stop()
                                           timer.Dispose()
                                       End If
                                   End Sub
            timer.Start()
        End Sub
    End Class

    Public Class LabelX
        Inherits Label
    End Class

End Namespace
