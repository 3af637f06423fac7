' Stand-in for the StrataFrame theme enumerations: the values the themed controls and the
' custom theme (FenlaBex.FenlaBexTheme) use.

Namespace MicroFour.StrataFrame.UI

    ''' <summary>How the corners of a themed group box are drawn.</summary>
    Public Enum ThemedGroupBoxCornerType
        Square = 0
        Rounded = 1
    End Enum

    ''' <summary>How the title of a themed group box is drawn.</summary>
    Public Enum ThemedGroupBoxTitleType
        Heading = 0
        Smoke = 1
    End Enum

End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>Extra drawing effect of a themed surface.</summary>
    Public Enum ApplicationThemeEffects
        None = 0
        Pressed = 1
    End Enum

    ''' <summary>How a themed control fills its background.</summary>
    Public Enum BackgroundStyles
        None = 0
        Solid = 1
        Gradient = 2
    End Enum

    ''' <summary>Which parts of a control follow the application theme.</summary>
    Public Enum ApplicationThemeSupport
        None = 0
        Background = 1
    End Enum

    ''' <summary>The themes an application can select.</summary>
    Public Enum ApplicationThemeName
        LuneOffice2007 = 0
        Custom = 1
    End Enum

    ''' <summary>Where a header draws its image.</summary>
    Public Enum HeaderImagePosition
        Left = 0
        TopLeft = 1
        TopRight = 2
    End Enum

End Namespace
