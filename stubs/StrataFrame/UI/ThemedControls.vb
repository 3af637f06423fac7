' Stand-in for the StrataFrame themed containers: a panel, a group box, a form header and a menu
' strip that paint themselves with the colours of the active application theme
' (ApplicationTheme.CurrentTheme).

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace MicroFour.StrataFrame.UI.Windows.Forms

#Region " ThemePainter "

    ''' <summary>Drawing helpers shared by the themed controls.</summary>
    Friend NotInheritable Class ThemePainter

        Private Sub New()
        End Sub

        Public Shared Function WithOpacity(ByVal c As Color, ByVal opacityPercent As Integer) As Color
            opacityPercent = Math.Max(0, Math.Min(100, opacityPercent))
            Return Color.FromArgb(CInt(c.A * opacityPercent / 100), c.R, c.G, c.B)
        End Function

        Public Shared Sub FillGradient(ByVal g As Graphics, ByVal rect As Rectangle, ByVal begin As Color, ByVal [end] As Color, ByVal mode As LinearGradientMode)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
            Using brush As New LinearGradientBrush(rect, begin, [end], mode)
                g.FillRectangle(brush, rect)
            End Using
        End Sub

        Public Shared Function RoundedRectangle(ByVal rect As Rectangle, ByVal radius As Integer) As GraphicsPath
            Dim path As New GraphicsPath
            Dim d As Integer = Math.Max(1, Math.Min(radius * 2, Math.Min(rect.Width, rect.Height)))
            path.AddArc(rect.X, rect.Y, d, d, 180, 90)
            path.AddArc(rect.Right - d, rect.Y, d, d, 270, 90)
            path.AddArc(rect.Right - d, rect.Bottom - d, d, d, 0, 90)
            path.AddArc(rect.X, rect.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function

    End Class

#End Region

#Region " ThemedPanel "

    ''' <summary>
    ''' A panel filled with a gradient: the theme's panel gradient when ThemeSupport is
    ''' Background, else its own GradientBegin/GradientEnd (the theme's body gradient when unset),
    ''' laid over BackColor with BackgroundOpacity.
    ''' </summary>
    Public Class ThemedPanel
        Inherits System.Windows.Forms.Panel

        Private _themeSupport As ApplicationThemeSupport = ApplicationThemeSupport.None
        Private _gradientBegin As Color = Color.Empty
        Private _gradientEnd As Color = Color.Empty
        Private _backgroundOpacity As Integer = 100

        Public Sub New()
            Me.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer _
                        Or System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
            AddHandler ApplicationTheme.ThemeChanged, AddressOf OnApplicationThemeChanged
        End Sub

        Public Property ThemeSupport() As ApplicationThemeSupport
            Get
                Return _themeSupport
            End Get
            Set(ByVal value As ApplicationThemeSupport)
                _themeSupport = value
                Me.Invalidate()
            End Set
        End Property

        Public Property GradientBegin() As Color
            Get
                Return _gradientBegin
            End Get
            Set(ByVal value As Color)
                _gradientBegin = value
                Me.Invalidate()
            End Set
        End Property

        Public Property GradientEnd() As Color
            Get
                Return _gradientEnd
            End Get
            Set(ByVal value As Color)
                _gradientEnd = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>Opacity of the gradient over BackColor, 0 to 100.</summary>
        Public Property BackgroundOpacity() As Integer
            Get
                Return _backgroundOpacity
            End Get
            Set(ByVal value As Integer)
                _backgroundOpacity = value
                Me.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Dim theme As ApplicationThemeProperties = ApplicationTheme.CurrentTheme
            Dim begin As Color
            Dim [end] As Color
            Dim mode As LinearGradientMode
            Dim opacity As Integer = _backgroundOpacity
            If _themeSupport = ApplicationThemeSupport.Background Then
                begin = theme.PanelGradientBegin
                [end] = theme.PanelGradientEnd
                mode = theme.PanelGradientDirection
                opacity = theme.PanelBackgroundOpacity
            ElseIf _gradientBegin <> Color.Empty OrElse _gradientEnd <> Color.Empty Then
                begin = If(_gradientBegin = Color.Empty, _gradientEnd, _gradientBegin)
                [end] = If(_gradientEnd = Color.Empty, _gradientBegin, _gradientEnd)
                mode = LinearGradientMode.Vertical
            Else
                begin = theme.BodyGradientBegin
                [end] = theme.BodyGradientEnd
                mode = theme.BodyGradientDirection
            End If
            ThemePainter.FillGradient(e.Graphics, Me.ClientRectangle, ThemePainter.WithOpacity(begin, opacity), ThemePainter.WithOpacity([end], opacity), mode)
        End Sub

        Private Sub OnApplicationThemeChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not Me.IsDisposed Then Me.Invalidate(True)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler ApplicationTheme.ThemeChanged, AddressOf OnApplicationThemeChanged
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " ThemedGroupBox "

    ''' <summary>
    ''' A group box drawn with the theme: a border (square or rounded), a title band with the title
    ''' text, and optionally a filled body.
    ''' </summary>
    Public Class ThemedGroupBox
        Inherits System.Windows.Forms.Panel
        Implements ISupportInitialize

        Private _title As String = ""
        Private _titleFont As Font
        Private _titleHeight As Integer = -1
        Private _titleStyle As UI.ThemedGroupBoxTitleType = UI.ThemedGroupBoxTitleType.Heading
        Private _fillBody As Boolean = True
        Private _baseBackgroundColor As Color = Color.Transparent
        Private _backgroundOpacity As Integer = 100
        Private _themeSupport As ApplicationThemeSupport = ApplicationThemeSupport.None

        Public Sub New()
            Me.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer _
                        Or System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
            Me.BackColor = Color.Transparent
            AddHandler ApplicationTheme.ThemeChanged, AddressOf OnApplicationThemeChanged
        End Sub

        Public Property Title() As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = If(value, "")
                Me.Invalidate()
            End Set
        End Property

        Public Property TitleFont() As Font
            Get
                If _titleFont Is Nothing Then Return New Font(Me.Font, FontStyle.Bold)
                Return _titleFont
            End Get
            Set(ByVal value As Font)
                _titleFont = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>Height of the title band; the theme's GroupTitleHeight when not set.</summary>
        Public Property TitleHeight() As Integer
            Get
                If _titleHeight < 0 Then Return Math.Max(ApplicationTheme.CurrentTheme.GroupTitleHeight, 18)
                Return _titleHeight
            End Get
            Set(ByVal value As Integer)
                _titleHeight = value
                Me.PerformLayout()
                Me.Invalidate()
            End Set
        End Property

        Public Property TitleStyle() As UI.ThemedGroupBoxTitleType
            Get
                Return _titleStyle
            End Get
            Set(ByVal value As UI.ThemedGroupBoxTitleType)
                _titleStyle = value
                Me.Invalidate()
            End Set
        End Property

        Public Property FillBody() As Boolean
            Get
                Return _fillBody
            End Get
            Set(ByVal value As Boolean)
                _fillBody = value
                Me.Invalidate()
            End Set
        End Property

        Public Property BaseBackgroundColor() As Color
            Get
                Return _baseBackgroundColor
            End Get
            Set(ByVal value As Color)
                _baseBackgroundColor = value
                Me.Invalidate()
            End Set
        End Property

        Public Property BackgroundOpacity() As Integer
            Get
                Return _backgroundOpacity
            End Get
            Set(ByVal value As Integer)
                _backgroundOpacity = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ThemeSupport() As ApplicationThemeSupport
            Get
                Return _themeSupport
            End Get
            Set(ByVal value As ApplicationThemeSupport)
                _themeSupport = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ParentContainer As IContainerControl

        ''' <summary>Layout is held back while the designer code sets the group box up.</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Me.SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>Docked children fill the body below the title band, inside the border.</summary>
        Public Overrides ReadOnly Property DisplayRectangle() As Rectangle
            Get
                Dim r As Rectangle = MyBase.DisplayRectangle
                Dim top As Integer = Math.Min(Me.TitleHeight, Math.Max(0, r.Height))
                Return New Rectangle(r.X + 2, r.Y + top, Math.Max(0, r.Width - 4), Math.Max(0, r.Height - top - 2))
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Dim theme As ApplicationThemeProperties = ApplicationTheme.CurrentTheme
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim bounds As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
            If bounds.Width <= 0 OrElse bounds.Height <= 0 Then Return
            Dim radius As Integer = If(theme.GroupCornerStyle = UI.ThemedGroupBoxCornerType.Rounded, 6, 0)

            Using path As GraphicsPath = If(radius > 0, ThemePainter.RoundedRectangle(bounds, radius), New GraphicsPath())
                If radius = 0 Then path.AddRectangle(bounds)

                If _baseBackgroundColor.A > 0 Then
                    Using b As New SolidBrush(ThemePainter.WithOpacity(_baseBackgroundColor, _backgroundOpacity))
                        g.FillPath(b, path)
                    End Using
                End If
                If _fillBody AndAlso theme.GroupFillBody Then
                    Using b As New LinearGradientBrush(bounds, ThemePainter.WithOpacity(theme.BodyGradientBegin, theme.GroupBackgroundOpacity), _
                                                       ThemePainter.WithOpacity(theme.BodyGradientEnd, theme.GroupBackgroundOpacity), theme.BodyGradientDirection)
                        g.FillPath(b, path)
                    End Using
                End If

                ' Title band: a gradient heading, or a soft band fading to the right (Smoke).
                Dim titleRect As New Rectangle(bounds.X, bounds.Y, bounds.Width, Math.Min(Me.TitleHeight, bounds.Height))
                If titleRect.Height > 0 Then
                    Dim oldClip As Region = g.Clip
                    g.SetClip(path, CombineMode.Intersect)
                    If _titleStyle = UI.ThemedGroupBoxTitleType.Smoke Then
                        ThemePainter.FillGradient(g, titleRect, theme.GroupTitleHeadingGradientBegin, Color.FromArgb(0, theme.GroupTitleHeadingGradientEnd), LinearGradientMode.Horizontal)
                    Else
                        ThemePainter.FillGradient(g, titleRect, theme.GroupTitleHeadingGradientBegin, theme.GroupTitleHeadingGradientEnd, theme.GroupTitleHeadingGradientDirection)
                    End If
                    g.Clip = oldClip
                    Dim textRect As New Rectangle(titleRect.X + 6 + theme.GroupTitleXOffset, titleRect.Y + theme.GroupTitleYOffset, titleRect.Width - 8, titleRect.Height)
                    Dim flags As System.Windows.Forms.TextFormatFlags = System.Windows.Forms.TextFormatFlags.VerticalCenter Or System.Windows.Forms.TextFormatFlags.Left _
                                                                        Or System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.SingleLine
                    System.Windows.Forms.TextRenderer.DrawText(g, _title, Me.TitleFont, textRect, theme.GroupTitleTextColor, flags)
                End If

                If theme.GroupDrawBorder AndAlso theme.GroupBorderWidth > 0 Then
                    Using pen As New Pen(theme.BorderColor, theme.GroupBorderWidth)
                        g.DrawPath(pen, path)
                    End Using
                End If
            End Using
        End Sub

        Private Sub OnApplicationThemeChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not Me.IsDisposed Then Me.Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler ApplicationTheme.ThemeChanged, AddressOf OnApplicationThemeChanged
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " GradientFormHeader "

    ''' <summary>
    ''' The band at the top of a form: a gradient with a title, a line of detail text and an
    ''' optional image.
    ''' </summary>
    Public Class GradientFormHeader
        Inherits System.Windows.Forms.Control

        Private _title As String = ""
        Private _detailText As String = ""
        Private _headerImage As Image
        Private _headerImageLocation As HeaderImagePosition = HeaderImagePosition.Left
        Private _imageLeft As Integer = 8
        Private _imageTop As Integer = 8
        Private _propertyToLocalize As String = ""

        Public Sub New()
            Me.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer _
                        Or System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.UserPaint, True)
            Me.Height = 60
            AddHandler ApplicationTheme.ThemeChanged, AddressOf OnApplicationThemeChanged
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' The title. "$ResourceString.Key" shows the text of message Key of the message file.
        ''' </summary>
        Public Property Title() As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = If(value, "")
                Me.Invalidate()
            End Set
        End Property

        Public Property DetailText() As String
            Get
                Return _detailText
            End Get
            Set(ByVal value As String)
                _detailText = If(value, "")
                Me.Invalidate()
            End Set
        End Property

        Public Property HeaderImage() As Image
            Get
                Return _headerImage
            End Get
            Set(ByVal value As Image)
                _headerImage = value
                Me.Invalidate()
            End Set
        End Property

        Public Property HeaderImageLocation() As HeaderImagePosition
            Get
                Return _headerImageLocation
            End Get
            Set(ByVal value As HeaderImagePosition)
                _headerImageLocation = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ImageLeft() As Integer
            Get
                Return _imageLeft
            End Get
            Set(ByVal value As Integer)
                _imageLeft = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ImageTop() As Integer
            Get
                Return _imageTop
            End Get
            Set(ByVal value As Integer)
                _imageTop = value
                Me.Invalidate()
            End Set
        End Property

        Public Property PropertyToLocalize() As String
            Get
                Return _propertyToLocalize
            End Get
            Set(ByVal value As String)
                _propertyToLocalize = If(value, "")
            End Set
        End Property

        Public Property ParentContainer As IContainerControl

        ''' <summary>The title as shown.</summary>
        Public ReadOnly Property DisplayTitle() As String
            Get
                Const prefix As String = "$ResourceString."
                If _title.StartsWith(prefix, StringComparison.Ordinal) Then
                    Return Messaging.MessageLoader.GetMessageTextByKey(_title.Substring(prefix.Length))
                End If
                Return _title
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            Dim theme As ApplicationThemeProperties = ApplicationTheme.CurrentTheme
            Dim g As Graphics = e.Graphics
            Dim rect As Rectangle = Me.ClientRectangle
            ThemePainter.FillGradient(g, rect, theme.HeaderGradientBegin, theme.HeaderGradientEnd, theme.HeaderGradientDirection)

            Dim textLeft As Integer = 12 + theme.HeaderTitleXOffset
            Dim textRight As Integer = rect.Right - 8
            If _headerImage IsNot Nothing Then
                Dim x As Integer = _imageLeft
                If _headerImageLocation = HeaderImagePosition.TopRight Then x = rect.Right - _imageLeft - _headerImage.Width
                g.DrawImage(_headerImage, x, _imageTop, _headerImage.Width, _headerImage.Height)
                If _headerImageLocation = HeaderImagePosition.TopRight Then
                    textRight = x - 8
                Else
                    textLeft = Math.Max(textLeft, _imageLeft + _headerImage.Width + 10)
                End If
            End If

            Using titleFont As New Font(Me.Font.FontFamily, Math.Max(Me.Font.Size * 1.4F, 11.0F), FontStyle.Bold)
                Dim titleRect As New Rectangle(textLeft, 6 + theme.HeaderTitleYOffset, Math.Max(0, textRight - textLeft), CInt(titleFont.GetHeight(g)) + 4)
                Dim flags As System.Windows.Forms.TextFormatFlags = System.Windows.Forms.TextFormatFlags.Left Or System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.SingleLine
                If theme.HeaderTitleShadow Then
                    Dim shadowRect As Rectangle = titleRect
                    shadowRect.Offset(1, 1)
                    System.Windows.Forms.TextRenderer.DrawText(g, Me.DisplayTitle, titleFont, shadowRect, Color.FromArgb(Math.Max(0, Math.Min(255, theme.HeaderTitleShadowAlpha)), theme.HeaderTitleShadowColor), flags)
                End If
                System.Windows.Forms.TextRenderer.DrawText(g, Me.DisplayTitle, titleFont, titleRect, theme.HeaderTitleColor, flags)
                Dim detailRect As New Rectangle(textLeft + 8, titleRect.Bottom, Math.Max(0, textRight - textLeft - 8), Math.Max(0, rect.Bottom - titleRect.Bottom - 2))
                System.Windows.Forms.TextRenderer.DrawText(g, _detailText, Me.Font, detailRect, theme.HeaderTitleColor, System.Windows.Forms.TextFormatFlags.Left Or System.Windows.Forms.TextFormatFlags.WordBreak Or System.Windows.Forms.TextFormatFlags.EndEllipsis)
            End Using

            If theme.HeaderSeparatorLine AndAlso theme.HeaderLineWidth > 0 Then
                Using pen As New Pen(theme.HeaderLineColor, theme.HeaderLineWidth)
                    Dim y As Integer = rect.Bottom - (theme.HeaderLineWidth + 1) \ 2
                    g.DrawLine(pen, rect.Left, y, rect.Right, y)
                End Using
            End If
        End Sub

        Private Sub OnApplicationThemeChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not Me.IsDisposed Then Me.Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler ApplicationTheme.ThemeChanged, AddressOf OnApplicationThemeChanged
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " ThemedMenuStrip "

    ''' <summary>A menu strip painted with the theme's menu strip gradient.</summary>
    Public Class ThemedMenuStrip
        Inherits System.Windows.Forms.MenuStrip

        Public Sub New()
            Me.Renderer = New ThemedToolStripRenderer(False)
            AddHandler ApplicationTheme.ThemeChanged, AddressOf OnApplicationThemeChanged
        End Sub

        Private Sub OnApplicationThemeChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not Me.IsDisposed Then Me.Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler ApplicationTheme.ThemeChanged, AddressOf OnApplicationThemeChanged
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>Paints menu strips and tool strips with the gradients of the active theme.</summary>
    Friend Class ThemedToolStripRenderer
        Inherits System.Windows.Forms.ToolStripProfessionalRenderer

        Private ReadOnly _alternate As Boolean

        Public Sub New(ByVal alternate As Boolean)
            _alternate = alternate
            Me.RoundedEdges = False
        End Sub

        Protected Overrides Sub OnRenderToolStripBackground(ByVal e As System.Windows.Forms.ToolStripRenderEventArgs)
            Dim theme As ApplicationThemeProperties = ApplicationTheme.CurrentTheme
            If TypeOf e.ToolStrip Is System.Windows.Forms.MenuStrip Then
                ThemePainter.FillGradient(e.Graphics, e.AffectedBounds, theme.MenuStripGradientBegin, theme.MenuStripGradientEnd, theme.MenuStripGradientDirection)
            ElseIf TypeOf e.ToolStrip Is System.Windows.Forms.ToolStripDropDown Then
                MyBase.OnRenderToolStripBackground(e)
            ElseIf _alternate Then
                ThemePainter.FillGradient(e.Graphics, e.AffectedBounds, theme.ToolstripAlternateGradientBegin, theme.ToolstripAlternateGradientEnd, theme.ToolstripAlternateGradientDirection)
            Else
                ThemePainter.FillGradient(e.Graphics, e.AffectedBounds, theme.ToolstripGradientBegin, theme.ToolstripGradientEnd, theme.ToolstripGradientDirection)
            End If
        End Sub

        Protected Overrides Sub OnRenderToolStripBorder(ByVal e As System.Windows.Forms.ToolStripRenderEventArgs)
            If TypeOf e.ToolStrip Is System.Windows.Forms.ToolStripDropDown Then MyBase.OnRenderToolStripBorder(e)
        End Sub

    End Class

#End Region

End Namespace
