' Wraps one boolean, fixed when the object is constructed and returned unchanged by a read-only
' property.
Namespace Licensing
    Friend Class FlagHolder
        Inherits ToggleBase

        ''' <summary>
        ''' Only the constructor can assign this field.
        ''' </summary>
        Private ReadOnly _enabled As Boolean

        Friend Sub New(value As Boolean)
            _enabled = value
        End Sub

        Friend ReadOnly Property Enabled As Boolean
            Get
                Return _enabled
            End Get
        End Property
    End Class
End Namespace
