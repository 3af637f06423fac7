' Supplies a fixed blue color scheme to the StrataFrame theming layer by overriding the read-only
' members of ApplicationThemeProperties, grouped by the control family each value styles: base
' body, group boxes, headers, menus, tool strips and drop-downs, themed forms, splitters, panels,
' wizard pages, the detail window, link menus, status strips and text boxes. Each getter builds
' its result afresh from literal values, so the class holds no fields or state, and callers may
' read members in any order and as often as they like. Many gradients reuse a small set of shared
' blues, so retuning one shade usually means editing several members together.
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms

Namespace FenlaBex
''' <summary>
''' Concrete theme whose overrides only return constants; instances carry no data, so any instance
''' behaves like any other, and a member removed from here falls back to whatever
''' ApplicationThemeProperties returns for it.
''' </summary>
Public Class FenlaBexTheme
    Inherits ApplicationThemeProperties
#Region " Constructors "

    ''' <summary>
    ''' Does no work, because every value is produced inside the property getters; nothing has to be
    ''' set up before a member is read.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region " Properties "

#Region " Base Theme "

#Region " BodyGradientBegin "
    ''' <summary>
    ''' The color at the beginning of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property BodyGradientBegin() As System.Drawing.Color
        Get
            ' The three-argument Color.FromArgb takes red, green and blue in the range 0 to 255
            ' and sets alpha to 255, so every such color in this class is fully opaque. A
            ' component outside that range throws ArgumentException each time the getter runs, not
            ' when the class is created. This 193,216,245 begin color is also
            ' ToolstripGradientBegin, MenuStripGradientEnd and ThemeFormBodyGradientEnd.
            Return Color.FromArgb(193, 216, 245)
        End Get
    End Property
#End Region

#Region " BodyGradientDirection "
    ''' <summary>
    ''' The angle at which to rotate the gradient.
    ''' </summary>
    ''' <value><see cref="System.Drawing.Drawing2D.LinearGradientMode"/></value>
    Public Overrides ReadOnly Property BodyGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            ' ForwardDiagonal runs the body gradient from the upper-left corner to the
            ' lower-right, so 193,216,245 sits at the top-left and the paler 240,248,255 end color
            ' at the bottom-right.
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property
#End Region

#Region " BodyGradientEnd "
    ''' <summary>
    ''' The color at the end of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property BodyGradientEnd() As System.Drawing.Color
        Get
            ' Same value as MenuStripGradientBegin, ThemeFormBodyGradientBegin, PanelGradientBegin
            ' and WizardPageGradientBegin, which put it first rather than last; keep them in step
            ' when changing this pale shade.
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " BorderColor "
    ''' <summary>
    ''' The color to color the borders of objects.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property BorderColor() As System.Drawing.Color
        Get
            ' The mid blue 53,130,223 recurs as HeaderAlternateGradientEnd, PanelGradientEnd,
            ' ThemeFormTitleGradientBegin, ThemedLinkMenuBorderColor and several hover colors, so
            ' outlines match the strongest gradient stop used elsewhere.
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#Region " SolidBackground "
    ''' <summary>
    ''' The color to use for objects/forms with solid backgrounds.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property SolidBackground() As System.Drawing.Color
        Get
            ' Close to, but not equal to, the 240,248,255 used as BodyGradientEnd; changing one
            ' does not change the other.
            Return Color.FromArgb(240, 245, 255)
        End Get
    End Property
#End Region

#End Region

#Region " Group Box Properties "

#Region " GroupBackgroundOpacity "
    ''' <summary>
    ''' The level of opacity to apply to the background of the <see cref="GroupBox"/>'s.
    ''' </summary>
    ''' <value>128</value>
    Public Overrides ReadOnly Property GroupBackgroundOpacity() As Integer
        Get
            ' Shares 128 with ToolstripMenuItemSeparatorOpacity. The other opacity values in the
            ' class are 200 for drop-down backgrounds and tool strip separators and 80 for panels,
            ' so group backgrounds sit between those levels.
            Return 128
        End Get
    End Property
#End Region

#Region " GroupBorderWidth "
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property GroupBorderWidth() As Integer
        Get
            ' Thickness of the outline that GroupDrawBorder turns on; it is the same single-unit
            ' width as ToolstripSeparatorWidth and ToolstripMenuItemSeparatorWidth.
            Return 1
        End Get
    End Property
#End Region

#Region " GroupCornerStyle "
    ''' <summary>
    ''' The corner style to apply to the group.
    ''' </summary>
    ''' <value><see cref="MicroFour.StrataFrame.UI.ThemedGroupBoxCornerType"/></value>
    Public Overrides ReadOnly Property GroupCornerStyle() As MicroFour.StrataFrame.UI.ThemedGroupBoxCornerType
        Get
            ' Rounded corners apply to the group outline, while the title layout comes from
            ' GroupTitleStyle further down.
            Return ThemedGroupBoxCornerType.Rounded
        End Get
    End Property
#End Region

#Region " GroupDrawBorder "
    ''' <summary>
    ''' Whether or not to draw the group box's border.
    ''' </summary>
    ''' <value><see cref="System.Boolean"/></value>
    Public Overrides ReadOnly Property GroupDrawBorder() As Boolean
        Get
            ' Together with GroupBorderWidth of 1, this gives each group a thin outline.
            Return True
        End Get
    End Property
#End Region

#Region " GroupFillBody "
    ''' <summary>
    ''' Whether or not to fill the group body.
    ''' </summary>
    ''' <value><see cref="System.Boolean"/></value>
    Public Overrides ReadOnly Property GroupFillBody() As Boolean
        Get
            ' The group body is filled, and GroupBackgroundOpacity of 128 is the opacity set for
            ' that background.
            Return True
        End Get
    End Property
#End Region

#Region " GroupSpecialEffect "

    ''' <summary>
    ''' Group boxes get no special effect. Among all effect members here, the tool strip bar,
    ''' drop-down hover items, drop-down pressed items and link menu item backgrounds use Pressed,
    ''' and the rest use None.
    ''' </summary>
    Public Overrides ReadOnly Property GroupSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

#End Region

#Region " GroupTabbedTitleTextColor "
    ''' <summary>
    ''' The color of the title's text.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property GroupTabbedTitleTextColor() As System.Drawing.Color
        Get
            ' The dark blue 24,58,109 is shared with drop-down and menu item normal text, the tool
            ' strip separator, the status strip text and the end of the themed form border.
            Return Color.FromArgb(24, 58, 109)
        End Get
    End Property
#End Region

#Region " GroupTitleHeadingGradientBegin "
    ''' <summary>
    ''' The color at the beginning of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property GroupTitleHeadingGradientBegin() As System.Drawing.Color
        Get
            ' Begin and end are both 100,149,237, so the title heading fills as one solid color
            ' and the Vertical direction below has no visible effect. Change one of the pair to
            ' get a real gradient.
            Return Color.FromArgb(100, 149, 237)
        End Get
    End Property
#End Region

#Region " GroupTitleHeadingGradientDirection "
    ''' <summary>
    ''' The angle at which to rotate the gradient.
    ''' </summary>
    ''' <value><see cref="System.Drawing.Drawing2D.LinearGradientMode"/></value>
    Public Overrides ReadOnly Property GroupTitleHeadingGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            ' Top to bottom; this only shows once GroupTitleHeadingGradientBegin and End differ.
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property
#End Region

#Region " GroupTitleHeadingGradientEnd "
    ''' <summary>
    ''' The color at the end of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property GroupTitleHeadingGradientEnd() As System.Drawing.Color
        Get
            ' Change this together with GroupTitleHeadingGradientBegin to keep the heading solid.
            ' HeaderGradientBegin and End use the same 100,149,237 pair.
            Return Color.FromArgb(100, 149, 237)
        End Get
    End Property
#End Region

#Region " GroupTitleHeight "
    ''' <summary>
    ''' The height of the title bar.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property GroupTitleHeight() As Integer
        Get
            ' The title bar is 20 units high, and the text inside it is shifted by
            ' GroupTitleXOffset of 5 and GroupTitleYOffset of 0.
            Return 20
        End Get
    End Property
#End Region

#Region " GroupTitleShadow "
    ''' <summary>
    ''' Whether or not to draw a shadow behind the group box title. 
    ''' </summary>
    ''' <value><see cref="System.Boolean"/></value>
    Public Overrides ReadOnly Property GroupTitleShadow() As Boolean
        Get
            ' Unlike the header, which also overrides a shadow color and alpha, no group shadow
            ' color or alpha is overridden here.
            Return True
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Heading is one member of ThemedGroupBoxTitleType. Both a tabbed title text color and a plain
    ''' title text color are overridden in this class, so each kind of title has its own text color
    ''' here.
    ''' </summary>
    Public Overrides ReadOnly Property GroupTitleStyle() As ThemedGroupBoxTitleType
        Get
            Return ThemedGroupBoxTitleType.Heading
        End Get
    End Property

#Region " GroupTitleTextColor "
    ''' <summary>
    ''' The color of the title's text.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property GroupTitleTextColor() As System.Drawing.Color
        Get
            ' White title text over the solid 100,149,237 heading, with the shadow from
            ' GroupTitleShadow drawn behind it.
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property
#End Region

#Region " GroupTitleXOffset "
    ''' <summary>
    ''' Horizontal offset of the title text.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property GroupTitleXOffset() As Integer
        Get
            ' Moves the title 5 units across while GroupTitleYOffset leaves it at 0 vertically.
            ' The header uses the opposite pairing: 0 across and 5 down.
            Return 5
        End Get
    End Property
#End Region

#Region " GroupTitleYOffset "
    ''' <summary>
    ''' Vertical offset of the title text.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property GroupTitleYOffset() As Integer
        Get
            Return 0
        End Get
    End Property
#End Region

#End Region

#Region " Header Properties "

#Region " HeaderAlternateGradientBegin "
    ''' <summary>
    ''' The color at the beginning of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderAlternateGradientBegin() As System.Drawing.Color
        Get
            ' The alternate header runs from the lighter 153,191,238 to the stronger 53,130,223
            ' along ForwardDiagonal, so it darkens toward the lower-right. The main header's two
            ' stops are equal by contrast.
            Return Color.FromArgb(153, 191, 238)
        End Get
    End Property
#End Region

#Region " HeaderAlternateGradientDirection "
    ''' <summary>
    ''' The angle at which to rotate the gradient.
    ''' </summary>
    ''' <value><see cref="System.Drawing.Drawing2D.LinearGradientMode"/></value>
    Public Overrides ReadOnly Property HeaderAlternateGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            ' Upper-left to lower-right, matching HeaderGradientDirection and
            ' BodyGradientDirection.
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property
#End Region

#Region " HeaderAlternateGradientEnd "
    ''' <summary>
    ''' The color at the end of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderAlternateGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#Region " HeaderAlternateLineColor "
    ''' <summary>
    ''' The color to use when rendering the header's lines.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderAlternateLineColor() As System.Drawing.Color
        Get
            ' 43,102,190 is used only here; the main header's lines use 0,89,198 instead.
            Return Color.FromArgb(43, 102, 190)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The alternate header has no special effect, the same as HeaderSpecialEffect.
    ''' </summary>
    Public Overrides ReadOnly Property HeaderAlternateSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

#Region " HeaderAlternateTitleColor "
    ''' <summary>
    ''' The color of the header's title.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderAlternateTitleColor() As System.Drawing.Color
        Get
            ' White title text with a shadow (HeaderAlternateTitleShadow) repeats the main
            ' header's title settings.
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property
#End Region

#Region " HeaderAlternateTitleShadow "
    ''' <summary>
    ''' Whether or not to draw a shadow behind the header text. 
    ''' </summary>
    ''' <value><see cref="System.Boolean"/></value>
    Public Overrides ReadOnly Property HeaderAlternateTitleShadow() As Boolean
        Get
            Return True
        End Get
    End Property
#End Region

#Region " HeaderGradientBegin "
    ''' <summary>
    ''' The color at the beginning of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderGradientBegin() As System.Drawing.Color
        Get
            ' Begin and end are both 100,149,237, so the header body is one flat color and
            ' ForwardDiagonal changes nothing visible.
            Return Color.FromArgb(100, 149, 237)
        End Get
    End Property
#End Region

#Region " HeaderGradientDirection "
    ''' <summary>
    ''' The angle at which to rotate the gradient.
    ''' </summary>
    ''' <value><see cref="System.Drawing.Drawing2D.LinearGradientMode"/></value>
    Public Overrides ReadOnly Property HeaderGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property
#End Region

#Region " HeaderGradientEnd "
    ''' <summary>
    ''' The color at the end of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(100, 149, 237)
        End Get
    End Property
#End Region

#Region " HeaderLineColor "
    ''' <summary>
    ''' The color to use when rendering the header's lines.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderLineColor() As System.Drawing.Color
        Get
            ' Shared with ThemeFormSeparatorLineColor; drawn at HeaderLineWidth of 2, with
            ' HeaderSeparatorLine set to True.
            Return Color.FromArgb(0, 89, 198)
        End Get
    End Property
#End Region

#Region " HeaderLineWidth "
    ''' <summary>
    ''' The width of the lines to draw the header with.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property HeaderLineWidth() As Integer
        Get
            Return 2
        End Get
    End Property
#End Region

#Region " HeaderSeparatorLine "
    ''' <summary>
    ''' Whether to draw a separator line between the title and background, or not.
    ''' </summary>
    ''' <value><see cref="System.Boolean"/></value>
    Public Overrides ReadOnly Property HeaderSeparatorLine() As Boolean
        Get
            Return True
        End Get
    End Property
#End Region

    Public Overrides ReadOnly Property HeaderSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

#Region " HeaderTitleColor "
    ''' <summary>
    ''' The color of the header's title.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderTitleColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property
#End Region

#Region " HeaderTitleShadow "
    ''' <summary>
    ''' Whether or not to draw a shadow behind the header text. 
    ''' </summary>
    ''' <value><see cref="System.Boolean"/></value>
    Public Overrides ReadOnly Property HeaderTitleShadow() As Boolean
        Get
            ' The shadow uses HeaderTitleShadowColor together with HeaderTitleShadowAlpha.
            Return True
        End Get
    End Property
#End Region

#Region " HeaderTitleShadowAlpha "
    ''' <summary>
    ''' Opacity to apply to the title's shadow.
    ''' </summary>
    ''' <value>150</value>
    Public Overrides ReadOnly Property HeaderTitleShadowAlpha() As Integer
        Get
            ' HeaderTitleShadowColor is built by three-argument FromArgb and so carries alpha 255.
            ' That makes this 150 the only value in the class that lowers the header shadow's
            ' opacity.
            Return 150
        End Get
    End Property
#End Region

#Region " HeaderTitleShadowColor "
    ''' <summary>
    ''' Color of the header title's shadow.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderTitleShadowColor() As System.Drawing.Color
        Get
            ' Black shadow beneath the white text from HeaderTitleColor.
            Return Color.FromArgb(0, 0, 0)
        End Get
    End Property
#End Region

#Region " HeaderTitleXOffset "
    ''' <summary>
    ''' Horizontal offset of the window title.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property HeaderTitleXOffset() As Integer
        Get
            Return 0
        End Get
    End Property
#End Region

#Region " HeaderTitleYOffset "
    ''' <summary>
    ''' Vertical offset of the window title.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property HeaderTitleYOffset() As Integer
        Get
            ' Header titles sit 0 across and 5 down, the reverse of the group title's 5 across and
            ' 0 down.
            Return 5
        End Get
    End Property
#End Region

#Region " HeaderWatermarkBackLayerColor "
    ''' <summary>
    ''' The watermark back layer color.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderWatermarkBackLayerColor() As System.Drawing.Color
        Get
            ' A dark back layer, used only here, paired with a very light front layer. That front
            ' value, 227,238,251, is also StatusStripGradientBegin and the end of the link menu
            ' sub-item gradient.
            Return Color.FromArgb(16, 73, 173)
        End Get
    End Property
#End Region

#Region " HeaderWatermarkFrontLayerColor "
    ''' <summary>
    ''' The watermark front layer color.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property HeaderWatermarkFrontLayerColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(227, 238, 251)
        End Get
    End Property
#End Region

#End Region

#Region " Menu Properties "

#Region " MenuStripGradientBegin "
    ''' <summary>
    ''' The color at the beginning of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property MenuStripGradientBegin() As System.Drawing.Color
        Get
            ' The menu strip runs left to right from 240,248,255 to 193,216,245, the reverse of
            ' the body gradient's stops.
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " MenuStripGradientDirection "
    ''' <summary>
    ''' The angle at which to rotate the gradient.
    ''' </summary>
    ''' <value><see cref="System.Drawing.Drawing2D.LinearGradientMode"/></value>
    Public Overrides ReadOnly Property MenuStripGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Horizontal
        End Get
    End Property
#End Region

#Region " MenuStripGradientEnd "
    ''' <summary>
    ''' The color at the end of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property MenuStripGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(193, 216, 245)
        End Get
    End Property
#End Region

#End Region

#Region " ToolStrip Properties "

#Region " Alternate "

    ''' <summary>
    ''' The alternate bar uses None while the base bar uses Pressed, so the two tool strip looks
    ''' differ in effect as well as color.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripAlternateBarSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    ''' <summary>
    ''' The alternate tool strip is a three-stop blend, top to bottom: 225,237,251, then the middle
    ''' 193,216,245, then 153,191,238.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripAlternateGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(225, 237, 251)
        End Get
    End Property

    Public Overrides ReadOnly Property ToolstripAlternateGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overrides ReadOnly Property ToolstripAlternateGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(153, 191, 238)
        End Get
    End Property

    ''' <summary>
    ''' The middle stop equals ToolstripGradientBegin and the alternate end equals
    ''' ToolstripGradientEnd, so the alternate bar adds a lighter top band to the base bar's range.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripAlternateGradientMiddle() As System.Drawing.Color
        Get
            Return Color.FromArgb(193, 216, 245)
        End Get
    End Property

#End Region

#Region " Insertion Point "

#End Region

#Region " Base Toolstrip Properties "

    ''' <summary>
    ''' Pressed effect on the base tool strip bar, one of four members set to Pressed.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripBarSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.Pressed
        End Get
    End Property

#End Region

#Region " DropDown Properties "

#Region " ToolstripDropDownBackgroundOpacity "
    ''' <summary>
    ''' 200 is the highest opacity value in the class, shared with ToolstripSeparatorOpacity; group
    ''' backgrounds use 128 and panels 80.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownBackgroundOpacity() As Integer
        Get
            Return 200
        End Get
    End Property
#End Region

#Region " ToolstripDropDownBorderColor "
    ''' <summary>
    ''' 16,60,165 is used only for this border.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownBorderColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(16, 60, 165)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownGradientBegin "
    ''' <summary>
    ''' The drop-down background runs diagonally from 240,248,255 to 140,190,255, and that end value
    ''' also begins the image margin gradient.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownGradientDirection "
    Public Overrides ReadOnly Property ToolstripDropDownGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property
#End Region

#Region " ToolstripDropDownGradientEnd "
    Public Overrides ReadOnly Property ToolstripDropDownGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(140, 190, 255)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownItemMouseOverBorderColor "
    ''' <summary>
    ''' On hover, the border and the gradient begin are the same 53,130,223, so the border matches
    ''' the top of the Vertical hover fill.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownOverBorderColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownItemMouseOverGradientBegin "
    Public Overrides ReadOnly Property ToolstripDropDownOverGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownItemMouseOverGradientDirection "
    ''' <summary>
    ''' Top to bottom, from 53,130,223 down to 29,97,180; the link menu hover uses the same two
    ''' colors and direction.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownOverGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property
#End Region

#Region " ToolstripDropDownItemMouseOverGradientEnd "
    Public Overrides ReadOnly Property ToolstripDropDownOverGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(29, 97, 180)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownItemMouseOverSpecialEffect "

    ''' <summary>
    ''' Hovered drop-down items get the Pressed effect as well as pressed ones.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownOverSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.Pressed
        End Get
    End Property

#End Region

#Region " ToolstripDropDownItemMousePressedBorderColor "
    ''' <summary>
    ''' Pressed items switch to a black border, a 245,245,220 to 255,209,87 fill and black text.
    ''' Link menu selected items reuse that same fill pair.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownPressedBorderColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(0, 0, 0)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownItemMousePressedGradientBegin "
    Public Overrides ReadOnly Property ToolstripDropDownPressedGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(245, 245, 220)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownItemMousePressedGradientDirection "
    Public Overrides ReadOnly Property ToolstripDropDownPressedGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property
#End Region

#Region " ToolstripDropDownItemMousePressedGradientEnd "
    ''' <summary>
    ''' Keep this in step with ThemedLinkMenuItemBackSelectedEnd if pressed drop-down items and
    ''' selected link menu items should stay alike.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownPressedGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 209, 87)
        End Get
    End Property

    Public Overrides ReadOnly Property ToolstripDropDownPressedSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.Pressed
        End Get
    End Property
#End Region

#Region " ToolstripDropDownTextDisabled "
    ''' <summary>
    ''' Mid grey 128,128,128 for disabled drop-down text, darker than the 192,192,192 used for
    ''' disabled link menu and status strip text.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownTextDisabled() As System.Drawing.Color
        Get
            Return Color.FromArgb(128, 128, 128)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownTextNormal "
    Public Overrides ReadOnly Property ToolstripDropDownTextNormal() As System.Drawing.Color
        Get
            Return Color.FromArgb(24, 58, 109)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownTextOver "
    ''' <summary>
    ''' White text sits over the darker hover gradient, and black text
    ''' (ToolstripDropDownTextPressed) over the light pressed fill.
    ''' </summary>
    Public Overrides ReadOnly Property ToolstripDropDownTextOver() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property
#End Region

#Region " ToolstripDropDownTextPressed "
    Public Overrides ReadOnly Property ToolstripDropDownTextPressed() As System.Drawing.Color
        Get
            Return Color.FromArgb(0, 0, 0)
        End Get
    End Property
#End Region

#End Region

#Region " ToolstripGradientBegin "
    ''' <summary>
    ''' The color at the beginning of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripGradientBegin() As System.Drawing.Color
        Get
            ' The base tool strip runs from 193,216,245 at the top to 153,191,238 at the bottom,
            ' because its direction is Vertical.
            Return Color.FromArgb(193, 216, 245)
        End Get
    End Property
#End Region

#Region " ToolstripGradientDirection "
    ''' <summary>
    ''' The angle at which to rotate the gradient.
    ''' </summary>
    ''' <value><see cref="System.Drawing.Drawing2D.LinearGradientMode"/></value>
    Public Overrides ReadOnly Property ToolstripGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property
#End Region

#Region " ToolstripGradientEnd "
    ''' <summary>
    ''' The color at the end of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(153, 191, 238)
        End Get
    End Property
#End Region

#Region " ToolstripGripColor "
    ''' <summary>
    ''' The grip's color.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripGripColor() As System.Drawing.Color
        Get
            ' 8,40,90 appears only as the grip color; the grip shadow is the pale 240,248,255.
            Return Color.FromArgb(8, 40, 90)
        End Get
    End Property
#End Region

#Region " ToolstripGripShadowColor "
    ''' <summary>
    ''' An optional shadow color for the grip.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripGripShadowColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " ToolstripImageMarginGradientBegin "
    ''' <summary>
    ''' The color at the beginning of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripImageMarginGradientBegin() As System.Drawing.Color
        Get
            ' The image margin runs left to right from 140,190,255 to the mid blue 53,130,223.
            Return Color.FromArgb(140, 190, 255)
        End Get
    End Property
#End Region

#Region " ToolstripImageMarginGradientDirection "
    ''' <summary>
    ''' The angle at which to rotate the gradient.
    ''' </summary>
    ''' <value><see cref="System.Drawing.Drawing2D.LinearGradientMode"/></value>
    Public Overrides ReadOnly Property ToolstripImageMarginGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Horizontal
        End Get
    End Property
#End Region

#Region " ToolstipImageMarginEndColor "
    ''' <summary>
    ''' The color at the end of the gradient.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripImageMarginGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#Region " ToolstripMenuItemSeparatorColor "
    ''' <summary>
    ''' The color of the separator lines.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripMenuItemSeparatorColor() As System.Drawing.Color
        Get
            ' Menu separators use 29,97,180 at opacity 128 and width 1. Tool strip separators use
            ' 24,58,109 at opacity 200, also at width 1.
            Return Color.FromArgb(29, 97, 180)
        End Get
    End Property
#End Region

#Region " ToolstripMenuItemSeparatorOpacity "
    Public Overrides ReadOnly Property ToolstripMenuItemSeparatorOpacity() As Integer
        Get
            Return 128
        End Get
    End Property
#End Region

#Region " ToolstripMenuItemSeparatorWidth "
    ''' <summary>
    ''' The width of the separator line.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property ToolstripMenuItemSeparatorWidth() As Integer
        Get
            Return 1
        End Get
    End Property
#End Region

#Region " ToolstripMenuItemTextNormal "
    ''' <summary>
    ''' The text color to use when displaying normal text.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripMenuItemTextNormal() As System.Drawing.Color
        Get
            ' Menu item text uses the same dark blue as drop-down normal text and the tool strip
            ' separator.
            Return Color.FromArgb(24, 58, 109)
        End Get
    End Property
#End Region

#Region " ToolstripSeparatorColor "
    ''' <summary>
    ''' The separator's color.
    ''' </summary>
    ''' <value><see cref="System.Color"/></value>
    Public Overrides ReadOnly Property ToolstripSeparatorColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(24, 58, 109)
        End Get
    End Property
#End Region

#Region " ToolstripSeparatorOpacity "
    ''' <summary>
    ''' The opacity of the separator.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property ToolstripSeparatorOpacity() As Integer
        Get
            Return 200
        End Get
    End Property
#End Region

#Region " ToolstripSeparatorWidth "
    ''' <summary>
    ''' Width that the separator should be.
    ''' </summary>
    ''' <value><see cref="System.Int32"/></value>
    Public Overrides ReadOnly Property ToolstripSeparatorWidth() As Integer
        Get
            Return 1
        End Get
    End Property
#End Region

#End Region

#Region " Theme Form Properties "

#Region " ThemeFormCornerSymbolColorHot "
    ''' <summary>
    ''' The corner symbol has three states: normal is 240,248,255, hot is 255,222,173 and pressed is
    ''' 135,206,235. The hot and pressed colors appear nowhere else in the class.
    ''' </summary>
    Public Overrides ReadOnly Property ContainerSymbolHot() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 222, 173)
        End Get
    End Property
#End Region

#Region " ThemeFormCornerSymbolColorNormal "
    Public Overrides ReadOnly Property ContainerSymbolNormal() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " ThemeFormCornerSymbolColorPressed "
    Public Overrides ReadOnly Property ContainerSymbolPressed() As System.Drawing.Color
        Get
            Return Color.FromArgb(135, 206, 235)
        End Get
    End Property
#End Region

#Region " ThemeFormBodyGradientBegin "
    ''' <summary>
    ''' The themed form body matches WizardPageGradientBegin, WizardPageGradientDirection and
    ''' WizardPageGradientEnd exactly, so themed forms and wizard pages share one background.
    ''' </summary>
    Public Overrides ReadOnly Property ThemeFormBodyGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " ThemeFormBodyGradientDirection "
    Public Overrides ReadOnly Property ThemeFormBodyGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property
#End Region

#Region " ThemeFormBodyGradientEnd "
    Public Overrides ReadOnly Property ThemeFormBodyGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(193, 216, 245)
        End Get
    End Property
#End Region

#Region " ThemeFormBorderGradientBegin "
    ''' <summary>
    ''' The border blends from 74,142,225 to the dark text blue 24,58,109. No border direction
    ''' member is overridden in this class.
    ''' </summary>
    Public Overrides ReadOnly Property ThemeFormBorderGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(74, 142, 225)
        End Get
    End Property
#End Region

#Region " ThemeFormBorderGradientEnd "
    Public Overrides ReadOnly Property ThemeFormBorderGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(24, 58, 109)
        End Get
    End Property
#End Region

#Region " ThemeFormEventIDTextColor "
    ''' <summary>
    ''' Event ID text uses the pale 240,248,255, unlike the white used for ThemeFormTitleTextColor.
    ''' </summary>
    Public Overrides ReadOnly Property ThemeFormEventIDTextColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " ThemeFormSeparatorLineColor "
    Public Overrides ReadOnly Property ThemeFormSeparatorLineColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(0, 89, 198)
        End Get
    End Property
#End Region

#Region " ThemeFormSpecialEffect "
    Public Overrides ReadOnly Property ThemeFormSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property
#End Region

#Region " ThemeFormTitleGradientBegin "
    ''' <summary>
    ''' The title runs diagonally from 53,130,223 to 153,191,238, the reverse of
    ''' HeaderAlternateGradientBegin and End.
    ''' </summary>
    Public Overrides ReadOnly Property ThemeFormTitleGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#Region " ThemeFormTitleGradientDirection "
    Public Overrides ReadOnly Property ThemeFormTitleGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property
#End Region

#Region " ThemeFormTitleGradientEnd "
    Public Overrides ReadOnly Property ThemeFormTitleGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(153, 191, 238)
        End Get
    End Property
#End Region

#Region " ThemeFormTitleShadowOpacity "
    Public Overrides ReadOnly Property ThemeFormTitleShadowOpacity() As Integer
        Get
            ' Title shadow opacity of 100, lower than the header's shadow alpha of 150.
            Return 100
        End Get
    End Property
#End Region

#Region " ThemeFormTitleTextColor "
    Public Overrides ReadOnly Property ThemeFormTitleTextColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property
#End Region

#End Region

#Region " Splitter Properties "

#Region " SplitterBorderColor "
    ''' <summary>
    ''' The splitter border and the gradient end share 29,97,180, and the gradient starts at
    ''' 153,191,238.
    ''' </summary>
    Public Overrides ReadOnly Property SplitterBorderColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(29, 97, 180)
        End Get
    End Property
#End Region

#Region " SplitterGradientBegin "
    Public Overrides ReadOnly Property SplitterGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(153, 191, 238)
        End Get
    End Property
#End Region

#Region " SplitterGradientEnd "
    Public Overrides ReadOnly Property SplitterGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(29, 97, 180)
        End Get
    End Property
#End Region

#Region " SplitterHorizontalGradientDirection "
    ''' <summary>
    ''' The two directions are crossed: the horizontal splitter member uses Vertical and the
    ''' vertical splitter member uses Horizontal.
    ''' </summary>
    Public Overrides ReadOnly Property SplitterHorizontalGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property
#End Region

#Region " SplitterVerticalGradientDirection "
    Public Overrides ReadOnly Property SplitterVerticalGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Horizontal
        End Get
    End Property
#End Region

#End Region

#Region " Panel Properties "

#Region " PanelBackgroundOpacity "
    ''' <summary>
    ''' 80 is the lowest opacity value in the class. The panel base is white, and the panel gradient
    ''' runs diagonally from 240,248,255 to 53,130,223.
    ''' </summary>
    Public Overrides ReadOnly Property PanelBackgroundOpacity() As Integer
        Get
            Return 80
        End Get
    End Property
#End Region

#Region " PanelBaseColor "
    Public Overrides ReadOnly Property PanelBaseColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property
#End Region

#Region " PanelGradientBegin "
    Public Overrides ReadOnly Property PanelGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " PanelGradientDirection "
    Public Overrides ReadOnly Property PanelGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property
#End Region

#Region " PanelGradientEnd "
    Public Overrides ReadOnly Property PanelGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#End Region

#Region " Wizard Page Footer "

#Region " WizardPageFooterGradientBegin "
    ''' <summary>
    ''' Footer begin and end are both 129,176,235, so the footer is one flat color whatever its
    ''' Vertical direction.
    ''' </summary>
    Public Overrides ReadOnly Property WizardPageFooterGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(129, 176, 235)
        End Get
    End Property
#End Region

#Region " WizardPageFooterGradientDirection "
    Public Overrides ReadOnly Property WizardPageFooterGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property
#End Region

#Region " WizardPageFooterGradientEnd "
    Public Overrides ReadOnly Property WizardPageFooterGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(129, 176, 235)
        End Get
    End Property
#End Region

#Region " WizardPageFooterSeparatorGradientBegin "
    ''' <summary>
    ''' Both footer separator stops are 53,130,223, so this separator draws as a solid band.
    ''' </summary>
    Public Overrides ReadOnly Property WizardPageFooterSeparatorGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#Region " WizardPageFooterSeparatorGradientEnd "
    Public Overrides ReadOnly Property WizardPageFooterSeparatorGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property
#End Region

#End Region

#Region " Wizard Page "

#Region " WizardPageGradientBegin "
    ''' <summary>
    ''' Same begin, direction and end as the themed form body; keep the two sets matched if they
    ''' should look the same.
    ''' </summary>
    Public Overrides ReadOnly Property WizardPageGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property
#End Region

#Region " WizardPageGradientDirection "
    Public Overrides ReadOnly Property WizardPageGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property
#End Region

#Region " WizardPageGradientEnd "
    Public Overrides ReadOnly Property WizardPageGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(193, 216, 245)
        End Get
    End Property
#End Region

#Region " WizardPageSeparatorGradientBegin "
    ''' <summary>
    ''' The page separator is a real gradient, from 193,216,245 to 38,128,225, drawn at
    ''' WizardPageSeparatorWidth of 2.
    ''' </summary>
    Public Overrides ReadOnly Property WizardPageSeparatorGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(193, 216, 245)
        End Get
    End Property
#End Region

#Region " WizardPageSeparatorGradientEnd "
    Public Overrides ReadOnly Property WizardPageSeparatorGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(38, 128, 225)
        End Get
    End Property
#End Region

#Region " WizardPageSeparatorWidth "
    Public Overrides ReadOnly Property WizardPageSeparatorWidth() As Integer
        Get
            Return 2
        End Get
    End Property
#End Region

#Region " WizardPageSetupPageAdornmentBackColor "
    ''' <summary>
    ''' Equals the first two entries of WizardPageSetupPageAdornmentRadialColors.
    ''' </summary>
    Public Overrides ReadOnly Property WizardPageSetupPageAdornmentBackColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(193, 216, 245)
        End Get
    End Property
#End Region

#Region " WizardPageSetupPageAdornmentRadialColors "
    Public Overrides ReadOnly Property WizardPageSetupPageAdornmentRadialColors() As System.Drawing.Color()
        Get
            ' A new three-element array is built on every read, so a caller that changes an
            ' element does not affect later reads. The first two entries are both 193,216,245, and
            ' the last, 38,128,225, equals WizardPageSeparatorGradientEnd.
            Return New Color() {Color.FromArgb(193, 216, 245), Color.FromArgb(193, 216, 245), Color.FromArgb(38, 128, 225)}
        End Get
    End Property
#End Region

#End Region

#Region " Detail Window Properties "
    ''' <summary>
    ''' White description text in the themed detail window.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedDetailWindowDescriptionTextColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property
#End Region

#Region " Link Menu Properties "


    ''' <summary>
    ''' Solid background style. The menu's gradient pair is two equal stops of 240,248,255, so its
    ''' Horizontal direction has no visible effect either way.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuBackgroundStyle() As BackgroundStyles
        Get
            Return BackgroundStyles.Solid
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuBorderColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Horizontal
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property

    ''' <summary>
    ''' Pressed (down) items run diagonally from 29,97,180 to 53,130,223, the reverse of the hover
    ''' pair, with white text from ThemedLinkMenuItemTextDownColor.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuItemBackDownBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(29, 97, 180)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBackDownDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBackDownEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property

    ''' <summary>
    ''' Hover uses the same 53,130,223 to 29,97,180 top-to-bottom blend as hovered drop-down items,
    ''' with white text.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuItemBackHoverBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBackHoverDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBackHoverEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(29, 97, 180)
        End Get
    End Property

    ''' <summary>
    ''' Normal items fade from 153,191,238 at the top to 240,248,255 at the bottom, with black text.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuItemBackNormalBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(153, 191, 238)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBackNormalDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBackNormalEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property

    ''' <summary>
    ''' Selected items reuse the drop-down pressed pair, 245,245,220 to 255,209,87, and keep black
    ''' text.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuItemBackSelectedBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(245, 245, 220)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBackSelectedDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBackSelectedEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 209, 87)
        End Get
    End Property

    ''' <summary>
    ''' Link menu item backgrounds get the Pressed effect.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuItemBackSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.Pressed
        End Get
    End Property

    ''' <summary>
    ''' With item borders turned on, each item is outlined in 29,97,180 from
    ''' ThemedLinkMenuItemBorderColor.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuItemBorder() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemBorderColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(29, 97, 180)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemRenderStyle() As LinkMenuItemRenderStyle
        Get
            Return LinkMenuItemRenderStyle.Classic
        End Get
    End Property

    ''' <summary>
    ''' Disabled link menu text, 192,192,192, matches StatusStripDisabledTextColor.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuItemTextDisabledColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(192, 192, 192)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemTextDownColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemTextHoverColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemTextNormalColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(0, 0, 0)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuItemTextSelectedColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(0, 0, 0)
        End Get
    End Property

    ''' <summary>
    ''' Sub-items get a background, and ThemedLinkMenuSubItemBackgroundArea is also True. Its border
    ''' and diagonal fill come from the SubItemBackground members below.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuRenderSubItemsWithBackground() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The separator fades left to right from 29,97,180 into 240,248,255, at a height of 1.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuSeparatorGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(29, 97, 180)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuSeparatorGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Horizontal
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuSeparatorGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuSeparatorHeight() As Integer
        Get
            Return 1
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuSubItemBackgroundArea() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The sub-item area is outlined in 153,191,238 and filled diagonally from 240,248,255 to
    ''' 227,238,251.
    ''' </summary>
    Public Overrides ReadOnly Property ThemedLinkMenuSubItemBackgroundBorderColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(153, 191, 238)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuSubItemBackgroundDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.ForwardDiagonal
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuSubItemBackgroundGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(240, 248, 255)
        End Get
    End Property

    Public Overrides ReadOnly Property ThemedLinkMenuSubItemBackgroundGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(227, 238, 251)
        End Get
    End Property

#End Region

#Region " Status Strip Properties "

    Public Overrides ReadOnly Property StatusStripDisabledTextColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(192, 192, 192)
        End Get
    End Property

    ''' <summary>
    ''' The status strip runs from 227,238,251 at the top to 153,191,238 at the bottom.
    ''' </summary>
    Public Overrides ReadOnly Property StatusStripGradientBegin() As System.Drawing.Color
        Get
            Return Color.FromArgb(227, 238, 251)
        End Get
    End Property

    Public Overrides ReadOnly Property StatusStripGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overrides ReadOnly Property StatusStripGradientEnd() As System.Drawing.Color
        Get
            Return Color.FromArgb(153, 191, 238)
        End Get
    End Property

    ''' <summary>
    ''' Normal text uses the shared dark blue 24,58,109, disabled text 192,192,192, and the shadow
    ''' 53,130,223.
    ''' </summary>
    Public Overrides ReadOnly Property StatusStripNormalTextColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(24, 58, 109)
        End Get
    End Property

    Public Overrides ReadOnly Property StatusStripShadowColor() As System.Drawing.Color
        Get
            Return Color.FromArgb(53, 130, 223)
        End Get
    End Property

#End Region

#Region " TextBox Properties "

    ''' <summary>
    ''' Disabled text boxes keep a white background, with 70,70,70 text that is used only here.
    ''' </summary>
    Public Overrides ReadOnly Property TextboxDisabledBackcolor() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 255, 255)
        End Get
    End Property


    Public Overrides ReadOnly Property TextboxDisabledForecolor() As System.Drawing.Color
        Get
            Return Color.FromArgb(70, 70, 70)
        End Get
    End Property

#End Region

#End Region

End Class
End Namespace
