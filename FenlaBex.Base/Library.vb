' The maker's small helper libraries that the program's files import.

Namespace GTS.Library.Common

    ''' <summary>
    ''' Null-safe reads of values coming from data rows, grid cells and bound properties.
    ''' </summary>
    Public Module NullSafeFunctions

        ''' <summary>
        ''' The value as text, or defaultValue when it is Nothing or DBNull.
        ''' </summary>
        Public Function NullSafeString(ByVal value As Object, Optional ByVal defaultValue As String = "") As String
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return defaultValue
            Return value.ToString()
        End Function

        ''' <summary>
        ''' The value as a date, or defaultValue when it is Nothing, DBNull or text that is not a
        ''' date.
        ''' </summary>
        Public Function NullSafeDate(ByVal value As Object, ByVal defaultValue As DateTime) As DateTime
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return defaultValue
            If TypeOf value Is DateTime Then Return CType(value, DateTime)
            Dim result As DateTime
            If DateTime.TryParse(value.ToString(), result) Then Return result
            Return defaultValue
        End Function

    End Module

End Namespace

Namespace GTS.Library

    ''' <summary>
    ''' Keys of the business messages in the message file.
    ''' </summary>
    Public NotInheritable Class BusinessMessages
        Private Sub New()
        End Sub

        ''' <summary>Saving a transaction dated in a lodged period; {0} and {1} name the action.</summary>
        Public Const BUS_MSG_3237 As String = "BUS_MSG_3237"
    End Class

End Namespace

Namespace GARDENOR.Library

    ''' <summary>
    ''' Symmetric text scrambling for values kept in settings (the same call encodes and decodes).
    ''' </summary>
    Public NotInheritable Class TextCrypt
        Private Sub New()
        End Sub

        Private Const CryptKey As String = "GARDENOR"

        Public Shared Function SimpleCrypt(ByVal text As String) As String
            If String.IsNullOrEmpty(text) Then Return ""
            Dim chars(text.Length - 1) As Char
            For i As Integer = 0 To text.Length - 1
                chars(i) = ChrW(AscW(text(i)) Xor (AscW(CryptKey(i Mod CryptKey.Length)) And &H1F))
            Next
            Return New String(chars)
        End Function
    End Class

End Namespace

Namespace MFPI.Library.Messaging

    ''' <summary>
    ''' Keys of the user-interface messages in the message file.
    ''' </summary>
    Public NotInheritable Class MsgKeys
        Private Sub New()
        End Sub

        ''' <summary>{0}: the file that already exists.</summary>
        Public Const UI_FILE_ALREADY_XXXXXX As String = "UI_FILE_ALREADY_XXXXXX"
        ''' <summary>{0}: the backup restored.</summary>
        Public Const UI_RESTORED_FROM_XXXX As String = "UI_RESTORED_FROM_XXXX"
        ''' <summary>{0}: the backup restored; {1}: the data file written.</summary>
        Public Const UI_RESTORED_FROM_XXXX_TO_YYYY As String = "UI_RESTORED_FROM_XXXX_TO_YYYY"
        ''' <summary>{0}: the backup that could not be used.</summary>
        Public Const UI_NO_SELECTED_FILE_XXXXX As String = "UI_NO_SELECTED_FILE_XXXXX"
        ''' <summary>{0}: the missing file.</summary>
        Public Const UI_FILE_XXXX_DOESNT_EXIST As String = "UI_FILE_XXXX_DOESNT_EXIST"
    End Class

End Namespace
