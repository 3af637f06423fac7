' Stand-in for the Jet OLE DB data reader: forward-only rows of an SQLite result.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Jet.OleDb

    Public Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _inner As SqliteDataReader
        Private ReadOnly _command As SqliteCommand
        Private ReadOnly _connection As OleDbConnection
        Private ReadOnly _closeConnection As Boolean
        Private _closed As Boolean

        Friend Sub New(ByVal inner As SqliteDataReader, ByVal command As SqliteCommand, ByVal connection As OleDbConnection, ByVal closeConnection As Boolean)
            _inner = inner
            _command = command
            _connection = connection
            _closeConnection = closeConnection
            _connection.ReaderOpened(Me)
        End Sub

        Public Overrides Sub Close()
            If _closed Then Return
            _closed = True
            _inner.Close()
            _command.Dispose()
            _connection.ReaderClosed(Me)
            If _closeConnection Then _connection.Close()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Me.Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Function Read() As Boolean
            Try
                Return _inner.Read()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function NextResult() As Boolean
            Return _inner.NextResult()
        End Function

        Public Overrides ReadOnly Property HasRows() As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed() As Boolean
            Get
                Return _closed
            End Get
        End Property

        Public Overrides ReadOnly Property Depth() As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected() As Integer
            Get
                Return _inner.RecordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount() As Integer
            Get
                Return _inner.FieldCount
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Me.GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Me.GetValue(Me.GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return _inner.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return _inner.GetOrdinal(name)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function

        ' SQLite keeps every floating value as a double, so single-precision columns read as Double.
        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Dim t As Type = _inner.GetFieldType(ordinal)
            If t Is GetType(Single) Then Return GetType(Double)
            Return t
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Dim schema As DataTable = _inner.GetSchemaTable()
            If schema IsNot Nothing AndAlso schema.Columns.Contains("DataType") Then
                For Each row As DataRow In schema.Rows
                    ' The public class lists such columns as Single; here the schema says Double
                    ' so that it agrees with GetFieldType and GetValue.
                    If row("DataType") Is GetType(Single) Then row("DataType") = GetType(Double)
                Next
            End If
            Return schema
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            If _inner.GetFieldType(ordinal) Is GetType(Single) AndAlso Not _inner.IsDBNull(ordinal) Then Return _inner.GetDouble(ordinal)
            Return _inner.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim count As Integer = Math.Min(values.Length, Me.FieldCount)
            For i As Integer = 0 To count - 1
                values(i) = Me.GetValue(i)
            Next
            Return count
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            ' The typed getters run the value through Convert, so a field of another type is
            ' changed, where the public class does no conversion and throws InvalidCastException.
            Return Convert.ToBoolean(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToChar(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return Convert.ToDateTime(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            ' The value is parsed from its text form, where the public class needs the field to
            ' hold a Guid already.
            Return New Guid(Me.GetValue(ordinal).ToString())
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            ' A null field gives an empty string here, as Convert.ToString of DBNull does, where
            ' the public class throws.
            Return Convert.ToString(Me.GetValue(ordinal))
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

    End Class

End Namespace
