' Stand-in for the Jet OLE DB command: turns the Jet SQL the program sends into SQLite SQL
' (? positional parameters, SELECT @@IDENTITY, the IN 'file' clause through ATTACH) and runs it.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Jet.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private _commandText As String = ""
        Private _connection As OleDbConnection
        Private _transaction As OleDbTransaction
        Private _timeout As Integer = 30
        Private _commandType As CommandType = CommandType.Text
        Private _updatedRowSource As UpdateRowSource = UpdateRowSource.None
        Private ReadOnly _parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String)
            _commandText = If(commandText, "")
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            _commandText = If(commandText, "")
            _connection = connection
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(commandText, connection)
            _transaction = transaction
        End Sub

#Region " Properties "

        Public Overrides Property CommandText() As String
            Get
                Return _commandText
            End Get
            Set(ByVal value As String)
                _commandText = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout() As Integer
            Get
                Return _timeout
            End Get
            Set(ByVal value As Integer)
                _timeout = value
            End Set
        End Property

        Public Overrides Property CommandType() As CommandType
            Get
                Return _commandType
            End Get
            Set(ByVal value As CommandType)
                _commandType = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible() As Boolean

        Public Overrides Property UpdatedRowSource() As UpdateRowSource
            Get
                Return _updatedRowSource
            End Get
            Set(ByVal value As UpdateRowSource)
                _updatedRowSource = value
            End Set
        End Property

        Public Shadows Property Connection() As OleDbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection() As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                _connection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Shadows Property Transaction() As OleDbTransaction
            Get
                Return _transaction
            End Get
            Set(ByVal value As OleDbTransaction)
                _transaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction() As DbTransaction
            Get
                Return _transaction
            End Get
            Set(ByVal value As DbTransaction)
                _transaction = CType(value, OleDbTransaction)
            End Set
        End Property

#End Region

#Region " Execution "

        ''' <summary>
        ''' Does nothing in this stub, whereas OleDbCommand.Cancel asks the provider to stop a
        ''' command that is running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing here, whereas OleDbCommand.Prepare has the provider compile the command and
        ''' throws when the connection is not set or not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return Me.CreateParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Me.BuildCommand()
                Try
                    Return cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = Me.BuildCommand()
                Try
                    Return cmd.ExecuteScalar()
                Catch ex As SqliteException
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return Me.ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim cmd As SqliteCommand = Me.BuildCommand()
            Try
                Dim inner As SqliteDataReader = cmd.ExecuteReader(behavior And Not CommandBehavior.CloseConnection)
                Return New OleDbDataReader(inner, cmd, _connection, (behavior And CommandBehavior.CloseConnection) <> 0)
            Catch ex As SqliteException
                cmd.Dispose()
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return Me.ExecuteReader(behavior)
        End Function

        ' The SQLite command for this text and these parameters, on the open connection.
        Private Function BuildCommand() As SqliteCommand
            If _connection Is Nothing Then Throw New InvalidOperationException("The command has no connection.")
            Dim conn As SqliteConnection = _connection.SqliteConnection
            Dim sqlText As String = _commandText
            If _commandType = CommandType.TableDirect Then sqlText = "SELECT * FROM [" & sqlText & "]"
            Dim parameterCount As Integer = 0
            ' OleDbCommand passes its text to the provider as written, but this stub rewrites it
            ' first. For example, "SELECT * FROM t WHERE a = ? AND b = ?" becomes "... a = @p0 AND
            ' b = @p1" with a count of 2. The first two entries of Parameters are then bound to
            ' those names by position, whatever their own names are.
            Dim translated As String = Translate(sqlText, parameterCount)
            If parameterCount > _parameters.Count Then
                Throw New OleDbException("No value given for one or more required parameters.")
            End If
            Dim cmd As SqliteCommand = conn.CreateCommand()
            cmd.CommandText = translated
            cmd.CommandTimeout = _timeout
            For i As Integer = 0 To parameterCount - 1
                cmd.Parameters.Add(New SqliteParameter("@p" & i.ToString(), ToSqliteValue(_parameters(i).Value)))
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Values as SQLite keeps them: dates as "yyyy-MM-dd HH:mm:ss" text, Yes/No as 1/0,
        ''' currency and decimals as REAL.
        ''' </summary>
        Friend Shared Function ToSqliteValue(ByVal value As Object) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then Return DBNull.Value
            If TypeOf value Is DateTime Then Return CType(value, DateTime).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
            If TypeOf value Is Decimal Then Return CDbl(value)
            If TypeOf value Is [Enum] Then Return Convert.ToInt64(value)
            If TypeOf value Is Guid OrElse TypeOf value Is Char Then Return value.ToString()
            Return value
        End Function

#End Region

#Region " Jet SQL "

        Private Enum TokenKind
            Word
            Text
            Other
        End Enum

        Private Structure Token
            Public Kind As TokenKind
            Public Start As Integer
            Public Length As Integer
            Public Value As String
        End Structure

        ''' <summary>
        ''' Jet SQL to SQLite SQL. Each ? outside quoted text becomes @p0, @p1, ...; @@IDENTITY
        ''' becomes last_insert_rowid(); "IN 'file'" attaches the file and names the table it applies
        ''' to in that file: the INSERT target, or else the table just before the clause. When the
        ''' clause follows an INSERT's VALUES list, the text after it runs as a statement of its own.
        ''' "INSERT INTO ALL t" is taken as "INSERT INTO t". An INSERT ... SELECT drops the rows that
        ''' would break a key or a NOT NULL rule, as a Jet append query does, and appends the rest.
        ''' </summary>
        Private Function Translate(ByVal sqlText As String, ByRef parameterCount As Integer) As String
            Dim tokens As List(Of Token) = Tokenize(sqlText)
            Dim replaced As New Dictionary(Of Integer, String)
            Dim isInsert As Boolean = tokens.Count > 0 AndAlso IsWord(tokens(0), "INSERT")
            Dim targetIndex As Integer = -1
            If isInsert AndAlso tokens.Count > 2 AndAlso IsWord(tokens(1), "INTO") Then
                targetIndex = 2
                If IsWord(tokens(2), "ALL") AndAlso tokens.Count > 3 AndAlso tokens(3).Kind = TokenKind.Word Then
                    replaced(2) = ""
                    targetIndex = 3
                End If
            End If
            Dim valuesSeen As Boolean = False
            parameterCount = 0
            For i As Integer = 0 To tokens.Count - 1
                Dim t As Token = tokens(i)
                If t.Kind = TokenKind.Other AndAlso t.Value = "?" Then
                    replaced(i) = "@p" & parameterCount.ToString()
                    parameterCount += 1
                ElseIf t.Kind = TokenKind.Word AndAlso String.Compare(t.Value, "@@IDENTITY", True) = 0 Then
                    replaced(i) = "last_insert_rowid()"
                ElseIf IsWord(t, "VALUES") Then
                    valuesSeen = True
                ElseIf isInsert AndAlso Not valuesSeen AndAlso IsWord(t, "SELECT") AndAlso Not replaced.ContainsKey(0) Then
                    replaced(0) = "INSERT OR IGNORE"
                ElseIf IsWord(t, "IN") AndAlso i + 1 < tokens.Count AndAlso tokens(i + 1).Kind = TokenKind.Text Then
                    Dim schemaName As String = _connection.AttachFile(tokens(i + 1).Value)
                    Dim tableIndex As Integer = If(isInsert AndAlso targetIndex > 0, targetIndex, i - 1)
                    If tableIndex < 0 OrElse tokens(tableIndex).Kind <> TokenKind.Word Then
                        Throw New OleDbException("Syntax error in the IN clause.")
                    End If
                    replaced(tableIndex) = schemaName & "." & sqlText.Substring(tokens(tableIndex).Start, tokens(tableIndex).Length)
                    replaced(i) = If(isInsert AndAlso valuesSeen, ";", "")
                    replaced(i + 1) = ""
                End If
            Next
            Dim sb As New StringBuilder
            Dim position As Integer = 0
            For i As Integer = 0 To tokens.Count - 1
                If replaced.ContainsKey(i) Then
                    sb.Append(sqlText, position, tokens(i).Start - position)
                    sb.Append(replaced(i))
                    position = tokens(i).Start + tokens(i).Length
                End If
            Next
            sb.Append(sqlText.Substring(position))
            Return sb.ToString()
        End Function

        Private Shared Function IsWord(ByVal t As Token, ByVal word As String) As Boolean
            Return t.Kind = TokenKind.Word AndAlso String.Compare(t.Value, word, True) = 0
        End Function

        ' Words (names, keywords, [bracketed] and `quoted` names), quoted text ('..' or ".."), and
        ' single other characters. Whitespace and -- comments are skipped.
        Private Shared Function Tokenize(ByVal s As String) As List(Of Token)
            Dim result As New List(Of Token)
            Dim i As Integer = 0
            While i < s.Length
                Dim c As Char = s(i)
                Dim t As New Token With {.Start = i}
                If Char.IsWhiteSpace(c) Then
                    i += 1
                    Continue While
                ElseIf c = "-"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "-"c Then
                    While i < s.Length AndAlso s(i) <> vbLf
                        i += 1
                    End While
                    Continue While
                ElseIf c = "'"c OrElse c = """"c Then
                    Dim sb As New StringBuilder
                    i += 1
                    While i < s.Length
                        If s(i) = c Then
                            If i + 1 < s.Length AndAlso s(i + 1) = c Then
                                sb.Append(c)
                                i += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        sb.Append(s(i))
                        i += 1
                    End While
                    i += 1
                    t.Kind = TokenKind.Text
                    t.Value = sb.ToString()
                ElseIf c = "["c OrElse c = "`"c Then
                    Dim closing As Char = If(c = "["c, "]"c, "`"c)
                    Dim e As Integer = s.IndexOf(closing, i + 1)
                    If e < 0 Then e = s.Length - 1
                    t.Kind = TokenKind.Word
                    t.Value = s.Substring(i + 1, e - i - 1)
                    i = e + 1
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "$"c OrElse c = "#"c Then
                    While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "@"c OrElse s(i) = "$"c OrElse s(i) = "#"c OrElse s(i) = "."c)
                        i += 1
                    End While
                    t.Kind = TokenKind.Word
                    t.Value = s.Substring(t.Start, i - t.Start)
                Else
                    i += 1
                    t.Kind = TokenKind.Other
                    t.Value = c.ToString()
                End If
                t.Length = i - t.Start
                result.Add(t)
            End While
            Return result
        End Function

#End Region

    End Class

End Namespace
