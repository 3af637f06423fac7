' Stand-in for the Jet OLE DB connection: a data file (.mdb) is an SQLite database file, opened
' through Mono.Data.Sqlite. Only the Data Source of the Jet-style connection string is used.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Jet.OleDb

    ''' <summary>
    ''' Unlike the public class, this one never reads the Provider key.
    ''' </summary>
    Public Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _sqlite As SqliteConnection
        Private ReadOnly _attached As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _readers As New List(Of OleDbDataReader)

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            _connectionString = If(connectionString, "")
        End Sub

#Region " Connection "

        Public Overrides Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                If Me.State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection is open.")
                ' Any string is stored here, with or without a Provider key, where the public
                ' class throws ArgumentException for a connection string that names no provider.
                _connectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Return New OleDbConnectionStringBuilder(_connectionString).DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return Path.GetFileNameWithoutExtension(Me.DataSource)
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                ' This fixed version string is returned even while the connection is closed, where
                ' the public class throws InvalidOperationException.
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                If _sqlite Is Nothing Then Return ConnectionState.Closed
                Return ConnectionState.Open
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' Opens the data file named by Data Source. A missing file or one that is not a data file
        ''' fails with OleDbException, as Jet does; no file is ever created here.
        ''' </summary>
        Public Overrides Sub Open()
            If _sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As String = Me.DataSource
            If file.Length = 0 Then Throw New OleDbException("No data file is named in the connection string.")
            If Not System.IO.File.Exists(file) Then Throw New OleDbException("Could not find file '" & file & "'.")
            Dim target As New SqliteConnectionStringBuilder()
            target.DataSource = file
            target.Version = 3
            Dim conn As New SqliteConnection(target.ConnectionString)
            Try
                conn.Open()
                Using check As SqliteCommand = conn.CreateCommand()
                    check.CommandText = "SELECT COUNT(*) FROM sqlite_master"
                    check.ExecuteScalar()
                End Using
            Catch ex As Exception
                conn.Dispose()
                Throw New OleDbException("Unrecognized database format '" & file & "'.", ex)
            End Try
            _sqlite = conn
        End Sub

        Public Overrides Sub Close()
            If _sqlite Is Nothing Then Return
            For Each reader As OleDbDataReader In _readers.ToArray()
                reader.Close()
            Next
            _readers.Clear()
            _attached.Clear()
            _sqlite.Dispose()
            _sqlite = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Me.Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return Me.CreateCommand()
        End Function

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, Me.SqliteConnection.BeginTransaction())
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' The isolationLevel argument is ignored, so SQLite's default applies, where the
            ' public class passes the requested level on to the provider.
            Return Me.BeginTransaction()
        End Function

#End Region

#Region " Schema "

        ''' <summary>
        ''' "TABLES": TABLE_NAME and TABLE_TYPE ('TABLE' or 'VIEW'); "COLUMNS": TABLE_NAME, COLUMN_NAME,
        ''' ORDINAL_POSITION, DATA_TYPE, IS_NULLABLE.
        ''' </summary>
        Public Overrides Function GetSchema(ByVal collectionName As String) As DataTable
            Return Me.GetSchema(collectionName, Nothing)
        End Function

        Public Overrides Function GetSchema(ByVal collectionName As String, ByVal restrictionValues() As String) As DataTable
            Dim conn As SqliteConnection = Me.SqliteConnection
            ' restrictionValues is ignored, so every table or column is returned, and only TABLES
            ' and COLUMNS are known; the public class filters by the restrictions and offers more
            ' collections.
            Select Case UCase(collectionName)
                Case "TABLES"
                    ' Only these four columns are filled, where the public class's Tables rowset
                    ' also carries fields such as TABLE_GUID, DESCRIPTION, DATE_CREATED and
                    ' DATE_MODIFIED.
                    Dim result As DataTable = NewSchemaTable("Tables", "TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE")
                    For Each entry As String() In ListTables(conn)
                        result.Rows.Add(DBNull.Value, DBNull.Value, entry(0), entry(1))
                    Next
                    Return result
                Case "COLUMNS"
                    ' DATA_TYPE holds SQLite's declared type text, where the public class gives a
                    ' numeric OLE DB type code, and its rowset has many more columns than these
                    ' seven.
                    Dim result As DataTable = NewSchemaTable("Columns", "TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "COLUMN_NAME", "DATA_TYPE")
                    result.Columns.Add("ORDINAL_POSITION", GetType(Integer))
                    result.Columns.Add("IS_NULLABLE", GetType(Boolean))
                    For Each entry As String() In ListTables(conn)
                        Using cmd As SqliteCommand = conn.CreateCommand()
                            cmd.CommandText = "PRAGMA table_info(""" & entry(0).Replace("""", """""") & """)"
                            Using reader As SqliteDataReader = cmd.ExecuteReader()
                                While reader.Read()
                                    result.Rows.Add(DBNull.Value, DBNull.Value, entry(0), reader("name").ToString(),
                                                    reader("type").ToString(), CInt(reader("cid")) + 1, CInt(reader("notnull")) = 0)
                                End While
                            End Using
                        End Using
                    Next
                    Return result
                Case Else
                    Throw New ArgumentException("The schema collection '" & collectionName & "' is not supported.")
            End Select
        End Function

        Private Shared Function NewSchemaTable(ByVal name As String, ByVal ParamArray columns() As String) As DataTable
            Dim table As New DataTable(name)
            For Each column As String In columns
                table.Columns.Add(column, GetType(String))
            Next
            Return table
        End Function

        Private Shared Function ListTables(ByVal conn As SqliteConnection) As List(Of String())
            Dim result As New List(Of String())
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = "SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite_%' ORDER BY name"
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        result.Add(New String() {reader.GetString(0), UCase(reader.GetString(1))})
                    End While
                End Using
            End Using
            Return result
        End Function

#End Region

#Region " Engine "

        Friend ReadOnly Property SqliteConnection() As SqliteConnection
            Get
                If _sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return _sqlite
            End Get
        End Property

        ''' <summary>
        ''' Attaches another data file (Jet's IN 'file' clause) once per connection and returns the
        ''' schema name it is reached by.
        ''' </summary>
        Friend Function AttachFile(ByVal file As String) As String
            Dim fullPath As String = Path.GetFullPath(file)
            Dim schemaName As String = Nothing
            If _attached.TryGetValue(fullPath, schemaName) Then Return schemaName
            If Not System.IO.File.Exists(fullPath) Then Throw New OleDbException("Could not find file '" & file & "'.")
            schemaName = "jetdb" & (_attached.Count + 1).ToString()
            Using cmd As SqliteCommand = Me.SqliteConnection.CreateCommand()
                cmd.CommandText = "ATTACH DATABASE @file AS " & schemaName
                cmd.Parameters.Add(New SqliteParameter("@file", fullPath))
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End Using
            _attached.Add(fullPath, schemaName)
            Return schemaName
        End Function

        Friend Sub ReaderOpened(ByVal reader As OleDbDataReader)
            _readers.Add(reader)
        End Sub

        Friend Sub ReaderClosed(ByVal reader As OleDbDataReader)
            _readers.Remove(reader)
        End Sub

#End Region

    End Class

    Public Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As OleDbConnection
        Private ReadOnly _inner As SqliteTransaction

        Friend Sub New(ByVal connection As OleDbConnection, ByVal inner As SqliteTransaction)
            _connection = connection
            _inner = inner
        End Sub

        Protected Overrides ReadOnly Property DbConnection() As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel() As IsolationLevel
            Get
                Return _inner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            _inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            _inner.Rollback()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
