Imports System.IO

Namespace FenlaBex.Base

    ''' <summary>
    ''' Functions the screens and the data file control share.
    ''' </summary>
    Public NotInheritable Class Common
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Database kinds SQL text is written for.
        ''' </summary>
        Public Enum DatabaseTypes As Integer
            Access = 0
        End Enum

        ''' <summary>
        ''' Name of the help file; it sits beside the program.
        ''' </summary>
        Public Const HelpFileName As String = "FenlaBex.chm"

        Public Shared ReadOnly Property HelpFilePath() As String
            Get
                Return Path.Combine(Path.GetDirectoryName(GetType(Common).Assembly.Location), HelpFileName)
            End Get
        End Property

        ''' <summary>
        ''' Opens the help file with the given navigator. A numeric keyword is a topic id; without
        ''' a keyword, topic and keyword requests open the contents. Nothing happens when the help
        ''' file is missing.
        ''' </summary>
        Public Shared Sub ShowHelp(ByVal navigator As HelpNavigator, ByVal keyword As String)
            Dim helpFile As String = HelpFilePath
            If Not File.Exists(helpFile) Then Return

            Dim parameter As Object = Nothing
            Dim topic As Integer
            Select Case navigator
                Case HelpNavigator.TopicId
                    If Integer.TryParse(keyword, topic) Then
                        parameter = topic
                    Else
                        navigator = HelpNavigator.TableOfContents
                    End If
                Case HelpNavigator.Topic, HelpNavigator.KeywordIndex, HelpNavigator.AssociateIndex
                    If String.IsNullOrEmpty(keyword) Then
                        navigator = HelpNavigator.TableOfContents
                    Else
                        parameter = keyword
                    End If
            End Select
            Help.ShowHelp(Nothing, helpFile, navigator, parameter)
        End Sub

        Public Shared Function NullSafeString(ByVal value As Object, Optional ByVal defaultValue As String = "") As String
            Return GTS.Library.Common.NullSafeString(value, defaultValue)
        End Function

        Public Shared Function NullSafeDate(ByVal value As Object, ByVal defaultValue As DateTime) As DateTime
            Return GTS.Library.Common.NullSafeDate(value, defaultValue)
        End Function

        ''' <summary>
        ''' The value as a Boolean (numbers: non-zero is True; text: True/False or a number), or
        ''' defaultValue when it is Nothing, DBNull or not readable.
        ''' </summary>
        Public Shared Function NullSafeBoolean(ByVal value As Object, Optional ByVal defaultValue As Boolean = False) As Boolean
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return defaultValue
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim text As String = value.ToString().Trim()
            Dim flag As Boolean
            If Boolean.TryParse(text, flag) Then Return flag
            Dim number As Double
            If Double.TryParse(text, number) Then Return number <> 0
            Return defaultValue
        End Function

        ''' <summary>
        ''' The value as a Double, or defaultValue when it is Nothing, DBNull or not a number.
        ''' </summary>
        Public Shared Function NullSafeDouble(ByVal value As Object, Optional ByVal defaultValue As Double = 0) As Double
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return defaultValue
            Dim number As Double
            If TypeOf value Is IConvertible AndAlso Not TypeOf value Is String Then
                Try
                    Return Convert.ToDouble(value, Globalization.CultureInfo.InvariantCulture)
                Catch ex As InvalidCastException
                    Return defaultValue
                End Try
            End If
            If Double.TryParse(value.ToString(), number) Then Return number
            Return defaultValue
        End Function

        ''' <summary>
        ''' Encodes or decodes a stored secret (the same call does both).
        ''' </summary>
        Public Shared Function SimpleCrypt(ByVal text As String) As String
            Return GARDENOR.Library.TextCrypt.SimpleCrypt(text)
        End Function

        ''' <summary>
        ''' The value as a quoted SQL string literal for the given database kind.
        ''' </summary>
        Public Shared Function Quotes(ByVal value As String, ByVal databaseType As DatabaseTypes) As String
            ' Access takes single-quoted literals.
            Return sq(value)
        End Function

        ''' <summary>
        ''' The value in single quotes, inner single quotes doubled.
        ''' </summary>
        Public Shared Function sq(ByVal value As String) As String
            Return "'" & If(value, "").Replace("'", "''") & "'"
        End Function

    End Class

End Namespace
