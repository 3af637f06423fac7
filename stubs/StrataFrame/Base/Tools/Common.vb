' Stand-in for the StrataFrame tools: the display value of an enum member.
Imports System.Reflection

Namespace MicroFour.StrataFrame.Tools

    ''' <summary>
    ''' Gives an enum member the text that GetEnumDisplayValue returns for it.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Field, AllowMultiple:=False)> _
    Public NotInheritable Class EnumDisplayValueAttribute
        Inherits Attribute

        Private ReadOnly _displayValue As String

        Public Sub New(ByVal displayValue As String)
            _displayValue = displayValue
        End Sub

        Public ReadOnly Property DisplayValue() As String
            Get
                Return _displayValue
            End Get
        End Property
    End Class

    Public NotInheritable Class Common
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The EnumDisplayValue text of an enum member; its name when it has none.
        ''' </summary>
        Public Shared Function GetEnumDisplayValue(ByVal value As [Enum]) As String
            If value Is Nothing Then Return ""
            Dim name As String = [Enum].GetName(value.GetType(), value)
            If name Is Nothing Then Return value.ToString()
            Dim field As FieldInfo = value.GetType().GetField(name, BindingFlags.Public Or BindingFlags.Static)
            Dim attribute As EnumDisplayValueAttribute = CType(System.Attribute.GetCustomAttribute(field, GetType(EnumDisplayValueAttribute)), EnumDisplayValueAttribute)
            If attribute Is Nothing Then Return name
            Return attribute.DisplayValue
        End Function
    End Class

End Namespace
