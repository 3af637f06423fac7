' Stand-in for the StrataFrame themed link menu: a painted list of headings, each followed by
' its sub links, that tracks an active heading, hot (hovered) items and raises ItemClicked.

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace MicroFour.StrataFrame.UI.Windows.Forms

#Region " Enums "

    ''' <summary>
    ''' The kind of a link menu item.
    ''' </summary>
    Public Enum LinkMenuItemType
        Item = 0
        Separator = 1
    End Enum

    ''' <summary>
    ''' The display state of a link menu item. Active marks the menu's active heading.
    ''' </summary>
    Public Enum LinkMenuItemState
        Normal = 0
        Active = 1
        Hot = 2
        Down = 3
    End Enum

    ''' <summary>
    ''' How a link menu paints its headings.
    ''' </summary>
    Public Enum LinkMenuItemRenderStyle
        Classic = 0
        Popup = 1
        Flat = 2
    End Enum

#End Region

#Region " ThemedLinkMenuClickEventArgs "

    Public Class ThemedLinkMenuClickEventArgs
        Inherits EventArgs

        Private _item As ThemedLinkMenuItem

        Public Sub New(ByVal item As ThemedLinkMenuItem)
            _item = item
        End Sub

        ''' <summary>
        ''' The heading or sub link that was clicked.
        ''' </summary>
        Public ReadOnly Property Item() As ThemedLinkMenuItem
            Get
                Return _item
            End Get
        End Property

    End Class

#End Region

#Region " ThemedLinkMenuItem "

    ''' <summary>
    ''' A heading (in ThemedLinkMenu.ItemCollection) or a sub link (in a heading's SubLinks).
    ''' </summary>
    Public Class ThemedLinkMenuItem

        Private _itemType As LinkMenuItemType = LinkMenuItemType.Item
        Private _key As String = String.Empty
        Private _groupKey As String = String.Empty
        Private _title As String = String.Empty
        Private _visible As Boolean = True
        Private _enabled As Boolean = True
        Private _itemImage As Image
        Private _state As LinkMenuItemState = LinkMenuItemState.Normal
        Private _subLinks As ThemedLinkMenuItemCollection
        Private _bounds As Rectangle = Rectangle.Empty

        ' Set by the collection that holds the item.
        Friend OwnerMenu As ThemedLinkMenu
        Friend ParentItem As ThemedLinkMenuItem

        Public Sub New()
            _subLinks = New ThemedLinkMenuItemCollection(Nothing, Me)
        End Sub

        Public Property ItemType() As LinkMenuItemType
            Get
                Return _itemType
            End Get
            Set(ByVal value As LinkMenuItemType)
                _itemType = value
                Me.Changed(True)
            End Set
        End Property

        Public Property Key() As String
            Get
                Return _key
            End Get
            Set(ByVal value As String)
                _key = If(value, String.Empty)
            End Set
        End Property

        Public Property GroupKey() As String
            Get
                Return _groupKey
            End Get
            Set(ByVal value As String)
                _groupKey = If(value, String.Empty)
            End Set
        End Property

        Public Property Title() As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = If(value, String.Empty)
                Me.Changed(False)
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Me.Changed(True)
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                Me.Changed(False)
            End Set
        End Property

        Public Property ItemImage() As Image
            Get
                Return _itemImage
            End Get
            Set(ByVal value As Image)
                _itemImage = value
                Me.Changed(False)
            End Set
        End Property

        ''' <summary>
        ''' Setting Active on a heading makes it the menu's ActiveItem (the other headings fall
        ''' back to Normal); setting another state on the active heading clears ActiveItem.
        ''' </summary>
        Public Property State() As LinkMenuItemState
            Get
                Return _state
            End Get
            Set(ByVal value As LinkMenuItemState)
                _state = value
                Dim menu As ThemedLinkMenu = Me.Menu
                If menu IsNot Nothing Then
                    menu.OnItemStateSet(Me)
                End If
            End Set
        End Property

        Public ReadOnly Property SubLinks() As ThemedLinkMenuItemCollection
            Get
                Return _subLinks
            End Get
        End Property

        ''' <summary>
        ''' True when the item sits in the SubLinks of a heading.
        ''' </summary>
        Public ReadOnly Property IsSubItem() As Boolean
            Get
                Return ParentItem IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Where the item was last laid out, in client coordinates of the menu.
        ''' </summary>
        Public ReadOnly Property Bounds() As Rectangle
            Get
                Return _bounds
            End Get
        End Property

        Friend Sub SetBounds(ByVal value As Rectangle)
            _bounds = value
        End Sub

        ' Changes the state without touching the active heading (hover tracking).
        Friend Sub SetStateSilent(ByVal value As LinkMenuItemState)
            _state = value
        End Sub

        Friend ReadOnly Property Menu() As ThemedLinkMenu
            Get
                If ParentItem IsNot Nothing Then Return ParentItem.Menu
                Return OwnerMenu
            End Get
        End Property

        Private Sub Changed(ByVal layout As Boolean)
            Dim menu As ThemedLinkMenu = Me.Menu
            If menu IsNot Nothing Then menu.OnItemsChanged(layout)
        End Sub

        Public Overrides Function ToString() As String
            Return _title
        End Function

    End Class

#End Region

#Region " ThemedLinkMenuItemCollection "

    ''' <summary>
    ''' The headings of a menu or the sub links of a heading. An index out of range gives
    ''' Nothing.
    ''' </summary>
    Public Class ThemedLinkMenuItemCollection
        Inherits System.Collections.CollectionBase

        Private _menu As ThemedLinkMenu
        Private _parent As ThemedLinkMenuItem

        Friend Sub New(ByVal menu As ThemedLinkMenu, ByVal parent As ThemedLinkMenuItem)
            _menu = menu
            _parent = parent
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ThemedLinkMenuItem
            Get
                If index < 0 OrElse index >= Me.List.Count Then Return Nothing
                Return CType(Me.List(index), ThemedLinkMenuItem)
            End Get
        End Property

        Public Function Add(ByVal item As ThemedLinkMenuItem) As Integer
            Return Me.List.Add(item)
        End Function

        Public Sub AddRange(ByVal items() As ThemedLinkMenuItem)
            For Each item As ThemedLinkMenuItem In items
                Me.List.Add(item)
            Next
        End Sub

        Public Sub Insert(ByVal index As Integer, ByVal item As ThemedLinkMenuItem)
            Me.List.Insert(index, item)
        End Sub

        Public Sub Remove(ByVal item As ThemedLinkMenuItem)
            Me.List.Remove(item)
        End Sub

        Public Function IndexOf(ByVal item As ThemedLinkMenuItem) As Integer
            Return Me.List.IndexOf(item)
        End Function

        Public Function Contains(ByVal item As ThemedLinkMenuItem) As Boolean
            Return Me.List.Contains(item)
        End Function

        Protected Overrides Sub OnValidate(ByVal value As Object)
            If Not TypeOf value Is ThemedLinkMenuItem Then
                Throw New ArgumentException("Only ThemedLinkMenuItem objects can be added.")
            End If
        End Sub

        Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
            Dim item As ThemedLinkMenuItem = CType(value, ThemedLinkMenuItem)
            item.OwnerMenu = _menu
            item.ParentItem = _parent
            Me.NotifyMenu()
        End Sub

        Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
            Dim item As ThemedLinkMenuItem = CType(value, ThemedLinkMenuItem)
            Dim menu As ThemedLinkMenu = item.Menu
            item.OwnerMenu = Nothing
            item.ParentItem = Nothing
            If menu IsNot Nothing Then menu.OnItemRemoved(item)
        End Sub

        Protected Overrides Sub OnClear()
            Dim menu As ThemedLinkMenu = Me.Menu
            For Each item As ThemedLinkMenuItem In Me.List
                If menu IsNot Nothing Then menu.OnItemRemoved(item)
                item.OwnerMenu = Nothing
                item.ParentItem = Nothing
            Next
        End Sub

        Protected Overrides Sub OnClearComplete()
            Me.NotifyMenu()
        End Sub

        Private ReadOnly Property Menu() As ThemedLinkMenu
            Get
                If _parent IsNot Nothing Then Return _parent.Menu
                Return _menu
            End Get
        End Property

        Private Sub NotifyMenu()
            Dim menu As ThemedLinkMenu = Me.Menu
            If menu IsNot Nothing Then menu.OnItemsChanged(True)
        End Sub

    End Class

#End Region

#Region " ThemedLinkMenu "

    ''' <summary>
    ''' A painted menu of headings (ItemCollection) each followed by its sub links. A click on an
    ''' item makes its heading active and raises ItemClicked. Up, Down and Enter reach the
    ''' PreviewKeyDown handlers of the form.
    ''' </summary>
    <ToolboxItem(True)> _
    Public Class ThemedLinkMenu
        Inherits Global.System.Windows.Forms.ScrollableControl

#Region " Private Fields "

        Private _items As ThemedLinkMenuItemCollection
        Private _activeItem As ThemedLinkMenuItem
        Private _hotItem As ThemedLinkMenuItem
        Private _downItem As ThemedLinkMenuItem
        Private _layoutValid As Boolean = False

        Private _backgroundStyle As BackgroundStyles
        Private _itemBackNormalBackground As Boolean = False
        Private _itemHeight As Integer = 21
        Private _itemRenderStyle As LinkMenuItemRenderStyle = LinkMenuItemRenderStyle.Classic
        Private _itemRowPaddingY As Integer = 1
        Private _itemTextPaddingX As Integer = 24
        Private _separatorHeight As Integer = 0
        Private _showBorder As Boolean = False
        Private _subItemBackgroundGradientBegin As Color = Color.Empty
        Private _subItemBackgroundGradientEnd As Color = Color.Empty
        Private _subItemHeight As Integer = 18
        Private _subItemMarginX As Integer = 20

#End Region

#Region " Events "

        ''' <summary>
        ''' Raised when a heading or sub link is clicked.
        ''' </summary>
        Public Event ItemClicked(ByVal sender As Object, ByVal e As ThemedLinkMenuClickEventArgs)

#End Region

#Region " Constructors "

        Public Sub New()
            MyBase.New()
            Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or _
                ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or _
                ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor Or _
                ControlStyles.StandardClick, True)
            Me.TabStop = True
            _items = New ThemedLinkMenuItemCollection(Me, Nothing)
        End Sub

#End Region

#Region " Public Properties "

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property ItemCollection() As ThemedLinkMenuItemCollection
            Get
                Return _items
            End Get
        End Property

        ''' <summary>
        ''' The heading whose state was last set to Active, or Nothing.
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property ActiveItem() As ThemedLinkMenuItem
            Get
                Return _activeItem
            End Get
        End Property

        Public Property BackgroundStyle() As BackgroundStyles
            Get
                Return _backgroundStyle
            End Get
            Set(ByVal value As BackgroundStyles)
                _backgroundStyle = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ThemeSupport As ApplicationThemeSupport

        Public Property ItemBackNormalBackground() As Boolean
            Get
                Return _itemBackNormalBackground
            End Get
            Set(ByVal value As Boolean)
                _itemBackNormalBackground = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ItemHeight() As Integer
            Get
                Return _itemHeight
            End Get
            Set(ByVal value As Integer)
                _itemHeight = Math.Max(1, value)
                Me.InvalidateLayout()
            End Set
        End Property

        Public Property ItemRenderStyle() As LinkMenuItemRenderStyle
            Get
                Return _itemRenderStyle
            End Get
            Set(ByVal value As LinkMenuItemRenderStyle)
                _itemRenderStyle = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ItemRowPaddingY() As Integer
            Get
                Return _itemRowPaddingY
            End Get
            Set(ByVal value As Integer)
                _itemRowPaddingY = Math.Max(0, value)
                Me.InvalidateLayout()
            End Set
        End Property

        Public Property ItemTextPaddingX() As Integer
            Get
                Return _itemTextPaddingX
            End Get
            Set(ByVal value As Integer)
                _itemTextPaddingX = Math.Max(0, value)
                Me.Invalidate()
            End Set
        End Property

        Public Property LinkedPanelManager As Object

        Public Property SeparatorHeight() As Integer
            Get
                Return _separatorHeight
            End Get
            Set(ByVal value As Integer)
                _separatorHeight = Math.Max(0, value)
                Me.InvalidateLayout()
            End Set
        End Property

        Public Property ShowBorder() As Boolean
            Get
                Return _showBorder
            End Get
            Set(ByVal value As Boolean)
                _showBorder = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Begin colour of the band behind the sub links; Empty takes the theme's.
        ''' </summary>
        Public Property SubItemBackgroundGradientBegin() As Color
            Get
                Return _subItemBackgroundGradientBegin
            End Get
            Set(ByVal value As Color)
                _subItemBackgroundGradientBegin = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' End colour of the band behind the sub links; Empty takes the theme's.
        ''' </summary>
        Public Property SubItemBackgroundGradientEnd() As Color
            Get
                Return _subItemBackgroundGradientEnd
            End Get
            Set(ByVal value As Color)
                _subItemBackgroundGradientEnd = value
                Me.Invalidate()
            End Set
        End Property

        Public Property SubItemHeight() As Integer
            Get
                Return _subItemHeight
            End Get
            Set(ByVal value As Integer)
                _subItemHeight = Math.Max(1, value)
                Me.InvalidateLayout()
            End Set
        End Property

        Public Property SubItemMarginX() As Integer
            Get
                Return _subItemMarginX
            End Get
            Set(ByVal value As Integer)
                _subItemMarginX = Math.Max(0, value)
                Me.Invalidate()
            End Set
        End Property

#End Region

#Region " Item Notifications "

        Friend Sub OnItemStateSet(ByVal item As ThemedLinkMenuItem)
            If Not item.IsSubItem Then
                If item.State = LinkMenuItemState.Active Then
                    If _activeItem IsNot Nothing AndAlso _activeItem IsNot item Then
                        _activeItem.SetStateSilent(LinkMenuItemState.Normal)
                    End If
                    _activeItem = item
                ElseIf item Is _activeItem Then
                    _activeItem = Nothing
                End If
            End If
            If item Is _hotItem AndAlso item.State <> LinkMenuItemState.Hot Then
                _hotItem = Nothing
            End If
            Me.Invalidate()
        End Sub

        Friend Sub OnItemRemoved(ByVal item As ThemedLinkMenuItem)
            If item Is _activeItem Then _activeItem = Nothing
            If item Is _hotItem Then _hotItem = Nothing
            If item Is _downItem Then _downItem = Nothing
            For Each subItem As ThemedLinkMenuItem In item.SubLinks
                If subItem Is _hotItem Then _hotItem = Nothing
                If subItem Is _downItem Then _downItem = Nothing
            Next
        End Sub

        Friend Sub OnItemsChanged(ByVal layout As Boolean)
            If layout Then
                Me.InvalidateLayout()
            Else
                Me.Invalidate()
            End If
        End Sub

#End Region

#Region " Layout "

        Private Sub InvalidateLayout()
            _layoutValid = False
            Me.Invalidate()
        End Sub

        Private Function SubItemFont() As Font
            Return New Font(Me.Font.FontFamily, Math.Max(6.0!, Me.Font.Size * 0.75!), FontStyle.Regular, Me.Font.Unit)
        End Function

        ' Places every visible heading and sub link top to bottom; bounds are in content
        ' coordinates (not scrolled).
        Private Sub PerformItemLayout()
            Dim y As Integer = _itemRowPaddingY
            Dim width As Integer = Math.Max(1, Me.ClientSize.Width)
            Dim first As Boolean = True
            For Each item As ThemedLinkMenuItem In _items
                If Not item.Visible Then
                    item.SetBounds(Rectangle.Empty)
                    Continue For
                End If
                If Not first Then y += _separatorHeight
                first = False
                If item.ItemType = LinkMenuItemType.Separator Then
                    item.SetBounds(New Rectangle(0, y, width, Math.Max(1, _separatorHeight)))
                    y += Math.Max(1, _separatorHeight) + _itemRowPaddingY
                    Continue For
                End If
                item.SetBounds(New Rectangle(0, y, width, _itemHeight))
                y += _itemHeight + _itemRowPaddingY
                For Each subItem As ThemedLinkMenuItem In item.SubLinks
                    If subItem.Visible Then
                        subItem.SetBounds(New Rectangle(_subItemMarginX, y, Math.Max(1, width - _subItemMarginX), _subItemHeight))
                        y += _subItemHeight + _itemRowPaddingY
                    Else
                        subItem.SetBounds(Rectangle.Empty)
                    End If
                Next
            Next
            If Me.AutoScroll Then
                Me.AutoScrollMinSize = New Size(0, y)
            End If
            _layoutValid = True
        End Sub

        Private Function ScrolledBounds(ByVal item As ThemedLinkMenuItem) As Rectangle
            Dim r As Rectangle = item.Bounds
            r.Offset(Me.AutoScrollPosition)
            Return r
        End Function

        ''' <summary>
        ''' The heading or sub link at a point in client coordinates, or Nothing.
        ''' </summary>
        Private Function HitTest(ByVal location As Point) As ThemedLinkMenuItem
            If Not _layoutValid Then Me.PerformItemLayout()
            For Each item As ThemedLinkMenuItem In _items
                If Not item.Visible OrElse item.ItemType = LinkMenuItemType.Separator Then Continue For
                If Me.ScrolledBounds(item).Contains(location) Then Return item
                For Each subItem As ThemedLinkMenuItem In item.SubLinks
                    If subItem.Visible AndAlso Me.ScrolledBounds(subItem).Contains(location) Then
                        Return subItem
                    End If
                Next
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            _layoutValid = False
            MyBase.OnResize(e)
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            _layoutValid = False
            MyBase.OnFontChanged(e)
        End Sub

#End Region

#Region " Painting "

        Private Shared ReadOnly Property Theme() As ApplicationThemeProperties
            Get
                Return ApplicationTheme.CurrentTheme
            End Get
        End Property

        Private Shared Sub FillGradient(ByVal g As Graphics, ByVal r As Rectangle, ByVal beginColor As Color, ByVal endColor As Color, ByVal mode As LinearGradientMode)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using brush As New LinearGradientBrush(r, beginColor, endColor, mode)
                g.FillRectangle(brush, r)
            End Using
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If _backgroundStyle <> BackgroundStyles.None Then
                Dim t As ApplicationThemeProperties = Theme
                If _backgroundStyle = BackgroundStyles.Solid Then
                    Using brush As New SolidBrush(t.ThemedLinkMenuGradientBegin)
                        e.Graphics.FillRectangle(brush, Me.ClientRectangle)
                    End Using
                Else
                    FillGradient(e.Graphics, Me.ClientRectangle, t.ThemedLinkMenuGradientBegin, t.ThemedLinkMenuGradientEnd, t.ThemedLinkMenuGradientDirection)
                End If
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not _layoutValid Then Me.PerformItemLayout()
            Dim g As Graphics = e.Graphics
            Dim t As ApplicationThemeProperties = Theme

            Using subFont As Font = Me.SubItemFont()
                For Each item As ThemedLinkMenuItem In _items
                    If Not item.Visible Then Continue For
                    If item.ItemType = LinkMenuItemType.Separator Then
                        FillGradient(g, Me.ScrolledBounds(item), t.ThemedLinkMenuSeparatorGradientBegin, t.ThemedLinkMenuSeparatorGradientEnd, t.ThemedLinkMenuSeparatorGradientDirection)
                        Continue For
                    End If
                    Me.PaintHeading(g, item, t)
                    Dim visibleSubs As New List(Of ThemedLinkMenuItem)
                    For Each subItem As ThemedLinkMenuItem In item.SubLinks
                        If subItem.Visible Then visibleSubs.Add(subItem)
                    Next
                    If visibleSubs.Count = 0 Then Continue For
                    If t.ThemedLinkMenuSubItemBackgroundArea Then
                        Dim area As Rectangle = Rectangle.Union(Me.ScrolledBounds(visibleSubs(0)), Me.ScrolledBounds(visibleSubs(visibleSubs.Count - 1)))
                        Dim beginColor As Color = If(_subItemBackgroundGradientBegin.IsEmpty, t.ThemedLinkMenuSubItemBackgroundGradientBegin, _subItemBackgroundGradientBegin)
                        Dim endColor As Color = If(_subItemBackgroundGradientEnd.IsEmpty, t.ThemedLinkMenuSubItemBackgroundGradientEnd, _subItemBackgroundGradientEnd)
                        FillGradient(g, area, beginColor, endColor, t.ThemedLinkMenuSubItemBackgroundDirection)
                        If area.Width > 1 AndAlso area.Height > 1 Then
                            Using pen As New Pen(t.ThemedLinkMenuSubItemBackgroundBorderColor)
                                g.DrawRectangle(pen, area.Left, area.Top, area.Width - 1, area.Height - 1)
                            End Using
                        End If
                    End If
                    For Each subItem As ThemedLinkMenuItem In visibleSubs
                        Me.PaintSubItem(g, subItem, subFont, t)
                    Next
                Next
            End Using

            If _showBorder Then
                Using pen As New Pen(t.ThemedLinkMenuBorderColor)
                    g.DrawRectangle(pen, 0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
                End Using
            End If
        End Sub

        ' Back colours and text colour of an item in its state; False when nothing is filled.
        Private Function StateColors(ByVal item As ThemedLinkMenuItem, ByVal t As ApplicationThemeProperties, ByRef beginColor As Color, ByRef endColor As Color, ByRef mode As LinearGradientMode, ByRef textColor As Color) As Boolean
            If Not item.Enabled Then
                textColor = t.ThemedLinkMenuItemTextDisabledColor
                Return False
            End If
            Select Case item.State
                Case LinkMenuItemState.Down
                    beginColor = t.ThemedLinkMenuItemBackDownBegin
                    endColor = t.ThemedLinkMenuItemBackDownEnd
                    mode = t.ThemedLinkMenuItemBackDownDirection
                    textColor = t.ThemedLinkMenuItemTextDownColor
                    Return True
                Case LinkMenuItemState.Hot
                    beginColor = t.ThemedLinkMenuItemBackHoverBegin
                    endColor = t.ThemedLinkMenuItemBackHoverEnd
                    mode = t.ThemedLinkMenuItemBackHoverDirection
                    textColor = t.ThemedLinkMenuItemTextHoverColor
                    Return True
                Case LinkMenuItemState.Active
                    beginColor = t.ThemedLinkMenuItemBackSelectedBegin
                    endColor = t.ThemedLinkMenuItemBackSelectedEnd
                    mode = t.ThemedLinkMenuItemBackSelectedDirection
                    textColor = t.ThemedLinkMenuItemTextSelectedColor
                    Return True
                Case Else
                    beginColor = t.ThemedLinkMenuItemBackNormalBegin
                    endColor = t.ThemedLinkMenuItemBackNormalEnd
                    mode = t.ThemedLinkMenuItemBackNormalDirection
                    textColor = t.ThemedLinkMenuItemTextNormalColor
                    Return False
            End Select
        End Function

        Private Sub PaintHeading(ByVal g As Graphics, ByVal item As ThemedLinkMenuItem, ByVal t As ApplicationThemeProperties)
            Dim r As Rectangle = Me.ScrolledBounds(item)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim beginColor, endColor, textColor As Color
            Dim mode As LinearGradientMode = LinearGradientMode.Vertical
            Dim filled As Boolean = Me.StateColors(item, t, beginColor, endColor, mode, textColor)
            If Not filled AndAlso item.Enabled AndAlso _itemBackNormalBackground Then filled = True
            If filled Then
                Dim back As Rectangle = r
                If _itemRenderStyle = LinkMenuItemRenderStyle.Popup Then back.Inflate(-1, 0)
                FillGradient(g, back, beginColor, endColor, mode)
                If t.ThemedLinkMenuItemBorder AndAlso back.Width > 1 Then
                    Using pen As New Pen(t.ThemedLinkMenuItemBorderColor)
                        g.DrawRectangle(pen, back.Left, back.Top, back.Width - 1, back.Height - 1)
                    End Using
                End If
            End If
            If item.ItemImage IsNot Nothing Then
                Dim size As Integer = Math.Min(16, r.Height - 2)
                g.DrawImage(item.ItemImage, r.Left + 4, r.Top + (r.Height - size) \ 2, size, size)
            End If
            Dim textRect As New Rectangle(r.Left + _itemTextPaddingX, r.Top, Math.Max(1, r.Width - _itemTextPaddingX), r.Height)
            TextRenderer.DrawText(g, item.Title, Me.Font, textRect, textColor, _
                TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            If Me.Focused AndAlso item Is _activeItem Then
                Dim fr As Rectangle = r
                fr.Inflate(-2, -2)
                ControlPaint.DrawFocusRectangle(g, fr)
            End If
        End Sub

        Private Sub PaintSubItem(ByVal g As Graphics, ByVal item As ThemedLinkMenuItem, ByVal subFont As Font, ByVal t As ApplicationThemeProperties)
            Dim r As Rectangle = Me.ScrolledBounds(item)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim beginColor, endColor, textColor As Color
            Dim mode As LinearGradientMode = LinearGradientMode.Vertical
            If Me.StateColors(item, t, beginColor, endColor, mode, textColor) Then
                FillGradient(g, r, beginColor, endColor, mode)
            End If
            Dim x As Integer = r.Left + 2
            If item.ItemImage IsNot Nothing Then
                Dim size As Integer = Math.Min(16, r.Height - 2)
                g.DrawImage(item.ItemImage, x, r.Top + (r.Height - size) \ 2, size, size)
                x += size + 4
            Else
                x += 20
            End If
            Dim textRect As New Rectangle(x, r.Top, Math.Max(1, r.Right - x), r.Height)
            TextRenderer.DrawText(g, item.Title, subFont, textRect, textColor, _
                TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
        End Sub

#End Region

#Region " Mouse and Keyboard "

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Me.SetHotItem(Me.HitTest(e.Location))
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            Me.SetHotItem(Nothing)
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not Me.Focused Then Me.Focus()
            If e.Button = MouseButtons.Left Then
                _downItem = Me.HitTest(e.Location)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim item As ThemedLinkMenuItem = Me.HitTest(e.Location)
            Dim downItem As ThemedLinkMenuItem = _downItem
            _downItem = Nothing
            If item Is Nothing OrElse item IsNot downItem Then Return
            Me.ClickItem(item)
        End Sub

        ' Makes the item's heading active and raises ItemClicked.
        Private Sub ClickItem(ByVal item As ThemedLinkMenuItem)
            If Not item.Enabled OrElse item.ItemType = LinkMenuItemType.Separator Then Return
            Dim heading As ThemedLinkMenuItem = If(item.IsSubItem, item.ParentItem, item)
            If heading IsNot _activeItem Then
                For Each other As ThemedLinkMenuItem In _items
                    If other IsNot heading AndAlso other.State = LinkMenuItemState.Active Then
                        other.SetStateSilent(LinkMenuItemState.Normal)
                    End If
                Next
                heading.State = LinkMenuItemState.Active
            End If
            Me.Invalidate()
            RaiseEvent ItemClicked(Me, New ThemedLinkMenuClickEventArgs(item))
        End Sub

        ' Hover: the item under the mouse is Hot; the one it leaves goes back to Active (the
        ' active heading) or Normal. ActiveItem is not changed.
        Private Sub SetHotItem(ByVal item As ThemedLinkMenuItem)
            If item Is _hotItem Then Return
            If _hotItem IsNot Nothing AndAlso _hotItem.State = LinkMenuItemState.Hot Then
                _hotItem.SetStateSilent(If(_hotItem Is _activeItem, LinkMenuItemState.Active, LinkMenuItemState.Normal))
            End If
            _hotItem = Nothing
            If item IsNot Nothing AndAlso item.Enabled AndAlso item.ItemType <> LinkMenuItemType.Separator Then
                item.SetStateSilent(LinkMenuItemState.Hot)
                _hotItem = item
                Me.Cursor = Cursors.Hand
            Else
                Me.Cursor = Cursors.Default
            End If
            Me.Invalidate()
        End Sub

        ' Up, Down and Enter stay with the menu so the form's PreviewKeyDown handlers move
        ' through it instead of the focus moving on.
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Me.Invalidate()
        End Sub

#End Region

    End Class

#End Region

End Namespace
