' Stand-in for the StrataFrame theme properties: the base class of a custom theme (such as
' FenlaBex.FenlaBexTheme) with one overridable value for each colour, gradient, width and effect.
' The themed controls read the active theme through ApplicationTheme.CurrentTheme.
' The property list is generated from the overrides of FenlaBexTheme.

Namespace MicroFour.StrataFrame.UI.Windows.Forms

Public Class ApplicationThemeProperties

    Public Overridable ReadOnly Property BodyGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property BodyGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property BodyGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property BorderColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlDark
        End Get
    End Property

    Public Overridable ReadOnly Property SolidBackground() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property GroupBackgroundOpacity() As Integer
        Get
            Return 100
        End Get
    End Property

    Public Overridable ReadOnly Property GroupBorderWidth() As Integer
        Get
            Return 1
        End Get
    End Property

    Public Overridable ReadOnly Property GroupCornerStyle() As MicroFour.StrataFrame.UI.ThemedGroupBoxCornerType
        Get
            Return MicroFour.StrataFrame.UI.ThemedGroupBoxCornerType.Square
        End Get
    End Property

    Public Overridable ReadOnly Property GroupDrawBorder() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overridable ReadOnly Property GroupFillBody() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property GroupSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTabbedTitleTextColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleHeadingGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleHeadingGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleHeadingGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleHeight() As Integer
        Get
            Return 20
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleShadow() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleStyle() As ThemedGroupBoxTitleType
        Get
            Return MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Heading
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleTextColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlText
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleXOffset() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property GroupTitleYOffset() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderAlternateGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderAlternateGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderAlternateGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderAlternateLineColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderAlternateSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderAlternateTitleColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlText
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderAlternateTitleShadow() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Window
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderLineColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlDark
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderLineWidth() As Integer
        Get
            Return 1
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderSeparatorLine() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderTitleColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlText
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderTitleShadow() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderTitleShadowAlpha() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderTitleShadowColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderTitleXOffset() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderTitleYOffset() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderWatermarkBackLayerColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property HeaderWatermarkFrontLayerColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property MenuStripGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property MenuStripGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property MenuStripGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripAlternateBarSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripAlternateGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripAlternateGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripAlternateGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripAlternateGradientMiddle() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripBarSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownBackgroundOpacity() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownBorderColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownOverBorderColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownOverGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownOverGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownOverGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownOverSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownPressedBorderColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownPressedGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownPressedGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownPressedGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownPressedSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownTextDisabled() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownTextNormal() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlText
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownTextOver() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripDropDownTextPressed() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripGripColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripGripShadowColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripImageMarginGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripImageMarginGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripImageMarginGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripMenuItemSeparatorColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripMenuItemSeparatorOpacity() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripMenuItemSeparatorWidth() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripMenuItemTextNormal() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlText
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripSeparatorColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripSeparatorOpacity() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ToolstripSeparatorWidth() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ContainerSymbolHot() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ContainerSymbolNormal() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ContainerSymbolPressed() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormBodyGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormBodyGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormBodyGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormBorderGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormBorderGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormEventIDTextColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormSeparatorLineColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormTitleGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormTitleGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormTitleGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormTitleShadowOpacity() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ThemeFormTitleTextColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property SplitterBorderColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property SplitterGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property SplitterGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property SplitterHorizontalGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property SplitterVerticalGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property PanelBackgroundOpacity() As Integer
        Get
            Return 100
        End Get
    End Property

    Public Overridable ReadOnly Property PanelBaseColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property PanelGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property PanelGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property PanelGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageFooterGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageFooterGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageFooterGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageFooterSeparatorGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageFooterSeparatorGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageSeparatorGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageSeparatorGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageSeparatorWidth() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageSetupPageAdornmentBackColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property WizardPageSetupPageAdornmentRadialColors() As System.Drawing.Color()
        Get
            Return New System.Drawing.Color() {}
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedDetailWindowDescriptionTextColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlText
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuBackgroundStyle() As BackgroundStyles
        Get
            Return BackgroundStyles.Gradient
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuBorderColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackDownBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackDownDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackDownEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackHoverBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackHoverDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackHoverEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackNormalBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackNormalDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackNormalEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackSelectedBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackSelectedDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackSelectedEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBackSpecialEffect() As ApplicationThemeEffects
        Get
            Return ApplicationThemeEffects.None
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBorder() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemBorderColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemRenderStyle() As LinkMenuItemRenderStyle
        Get
            Return LinkMenuItemRenderStyle.Classic
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemTextDisabledColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.GrayText
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemTextDownColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.HotTrack
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemTextHoverColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.HotTrack
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemTextNormalColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlText
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuItemTextSelectedColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.ControlText
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuRenderSubItemsWithBackground() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSeparatorGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSeparatorGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSeparatorGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSeparatorHeight() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSubItemBackgroundArea() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSubItemBackgroundBorderColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSubItemBackgroundDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSubItemBackgroundGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property ThemedLinkMenuSubItemBackgroundGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property StatusStripDisabledTextColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property StatusStripGradientBegin() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property StatusStripGradientDirection() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return System.Drawing.Drawing2D.LinearGradientMode.Vertical
        End Get
    End Property

    Public Overridable ReadOnly Property StatusStripGradientEnd() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property StatusStripNormalTextColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property StatusStripShadowColor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property TextboxDisabledBackcolor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.Control
        End Get
    End Property

    Public Overridable ReadOnly Property TextboxDisabledForecolor() As System.Drawing.Color
        Get
            Return System.Drawing.SystemColors.GrayText
        End Get
    End Property

End Class

End Namespace
