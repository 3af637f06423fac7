' Stand-in for the Janus common visual-style parts: the style manager with its colour schemes
' and the style enums. The schemes are kept as set; the standard controls draw as usual.
Imports System.ComponentModel

Namespace Janus.Windows.Common

    Public Enum VisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        VS2005 = 3
    End Enum

    Public Enum Office2007ColorScheme
        Blue = 0
        Silver = 1
        Black = 2
        Custom = 3
    End Enum

    Public Class JanusColorScheme
        Public Property Name As String = ""
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public Property Office2007ColorScheme As Office2007ColorScheme = Office2007ColorScheme.Blue
        Public Property Office2007CustomColor As Color = Color.Empty
        Public Property UseThemes As Boolean = True
        Public Property ActiveCaptionColor As Color = Color.Empty
        Public Property ActiveCaptionTextColor As Color = Color.Empty
        Public Property ControlColor As Color = Color.Empty
        Public Property ControlDarkColor As Color = Color.Empty
        Public Property ControlTextColor As Color = Color.Empty
        Public Property DisabledColor As Color = Color.Empty
        Public Property GrayTextColor As Color = Color.Empty
        Public Property HighlightColor As Color = Color.Empty
        Public Property HighlightTextColor As Color = Color.Empty
        Public Property InfoColor As Color = Color.Empty
        Public Property InfoTextColor As Color = Color.Empty
        Public Property MenuColor As Color = Color.Empty
        Public Property MenuTextColor As Color = Color.Empty
        Public Property WindowColor As Color = Color.Empty
        Public Property WindowTextColor As Color = Color.Empty
    End Class

    Public Class JanusColorSchemeCollection
        Inherits System.Collections.ObjectModel.Collection(Of JanusColorScheme)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As JanusColorScheme
            Get
                Return Me.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Keeps the schemes and the default scheme name without ever applying them, unlike Janus,
    ''' where the manager draws the controls tied to it in the chosen scheme.
    ''' </summary>
    Public Class VisualStyleManager
        Inherits Component

        Private ReadOnly _colorSchemes As New JanusColorSchemeCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property ColorSchemes As JanusColorSchemeCollection
            Get
                Return _colorSchemes
            End Get
        End Property

        ''' <summary>Name of the scheme the controls use.</summary>
        Public Property DefaultColorScheme As String = ""
    End Class

End Namespace
