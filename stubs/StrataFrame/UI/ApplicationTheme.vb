' Stand-in for the StrataFrame application theme: the active theme of the application (a built-in
' one or a custom ApplicationThemeProperties subclass) that the themed controls paint with.

Imports System.ComponentModel

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>
    ''' Holds the active theme. Themed controls read CurrentTheme when they paint and repaint when
    ''' ThemeChanged is raised.
    ''' </summary>
    Public NotInheritable Class ApplicationTheme

        Private Shared _theme As ApplicationThemeName = ApplicationThemeName.LuneOffice2007
        Private Shared _customTheme As ApplicationThemeProperties
        Private Shared _defaultTheme As New ApplicationThemeProperties

        ''' <summary>Raised after the active theme changes.</summary>
        Public Shared Event ThemeChanged As EventHandler

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Creates the custom theme from a type that inherits ApplicationThemeProperties. It becomes
        ''' active once Theme is set to Custom.
        ''' </summary>
        Public Shared Sub LoadCustomTheme(ByVal themeType As Type)
            _customTheme = CType(Activator.CreateInstance(themeType), ApplicationThemeProperties)
            If _theme = ApplicationThemeName.Custom Then OnThemeChanged()
        End Sub

        ''' <summary>The active theme.</summary>
        Public Shared Property Theme() As ApplicationThemeName
            Get
                Return _theme
            End Get
            Set(ByVal value As ApplicationThemeName)
                _theme = value
                OnThemeChanged()
            End Set
        End Property

        ''' <summary>The properties of the active theme; the built-in values when no custom theme is active.</summary>
        Public Shared ReadOnly Property CurrentTheme() As ApplicationThemeProperties
            Get
                If _theme = ApplicationThemeName.Custom AndAlso _customTheme IsNot Nothing Then
                    Return _customTheme
                End If
                Return _defaultTheme
            End Get
        End Property

        Private Shared Sub OnThemeChanged()
            RaiseEvent ThemeChanged(Nothing, EventArgs.Empty)
        End Sub

    End Class

    ''' <summary>
    ''' Component that a form drops on to select the application theme at design time.
    ''' </summary>
    Public Class DefaultApplicationTheme
        Inherits Component


        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property SynchronizingObject As ISynchronizeInvoke

        ''' <summary>Selects the application-wide theme.</summary>
        Public Property Theme() As ApplicationThemeName
            Get
                Return ApplicationTheme.Theme
            End Get
            Set(ByVal value As ApplicationThemeName)
                ApplicationTheme.Theme = value
            End Set
        End Property

    End Class

End Namespace
