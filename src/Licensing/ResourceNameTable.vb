Namespace Licensing

    ''' <summary>
    ''' Strings the program keeps out of plain sight. There is no table here: every id reads as an
    ''' empty string.
    ''' </summary>
    Public NotInheritable Class ResourceNameTable

        Private Sub New()
        End Sub

        Public Shared Function ReadPackedString(ByVal id As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
