' Stand-in for the StrataFrame data layer: the registered data sources (key -> connection
' string) that business objects open through the Jet engine stand-in.
Imports System.Data.Common

Namespace MicroFour.StrataFrame.Data

    ''' <summary>
    ''' Database kinds a data source may be.
    ''' </summary>
    Public Enum DatabaseTypes
        Access = 0
        SqlServer = 1
    End Enum

    ''' <summary>
    ''' Holds the data sources of the application.
    ''' </summary>
    Public NotInheritable Class DataLayer
        Private Sub New()
        End Sub

        Private Shared ReadOnly _dataSources As New DataSourceCollection()

        Public Shared ReadOnly Property DataSources() As DataSourceCollection
            Get
                Return _dataSources
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A data source: a key and a connection string.
    ''' </summary>
    Public MustInherit Class DataSourceItem
        Private ReadOnly _key As String
        Private ReadOnly _connectionString As String

        Protected Sub New(ByVal dataSourceKey As String, ByVal connectionString As String)
            _key = If(dataSourceKey, "")
            _connectionString = connectionString
        End Sub

        Public ReadOnly Property DataSourceKey() As String
            Get
                Return _key
            End Get
        End Property

        Public ReadOnly Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
        End Property

        Public ReadOnly Property DatabaseType() As DatabaseTypes
            Get
                Return GetDatabaseType()
            End Get
        End Property

        Protected MustOverride Function GetDatabaseType() As DatabaseTypes

        ''' <summary>
        ''' Creates a new, closed connection to the data source.
        ''' </summary>
        Public MustOverride Function CreateConnection() As DbConnection
    End Class

    ''' <summary>
    ''' A data source on an Access (Jet) data file.
    ''' </summary>
    Public Class AccessDataSourceItem
        Inherits DataSourceItem

        Public Sub New(ByVal dataSourceKey As String, ByVal connectionString As String)
            MyBase.New(dataSourceKey, connectionString)
        End Sub

        Protected Overrides Function GetDatabaseType() As DatabaseTypes
            Return DatabaseTypes.Access
        End Function

        Public Overrides Function CreateConnection() As DbConnection
            Return New Jet.OleDb.OleDbConnection(ConnectionString)
        End Function
    End Class

    ''' <summary>
    ''' Data sources by key. Adding a key that is already there replaces it.
    ''' </summary>
    Public Class DataSourceCollection
        Implements IEnumerable(Of DataSourceItem)

        Private ReadOnly _items As New List(Of DataSourceItem)

        Public Function Add(ByVal item As DataSourceItem) As Integer
            SyncLock _items
                Remove(item.DataSourceKey)
                _items.Add(item)
                Return _items.Count - 1
            End SyncLock
        End Function

        Public Sub Remove(ByVal dataSourceKey As String)
            SyncLock _items
                _items.RemoveAll(Function(i) String.Equals(i.DataSourceKey, If(dataSourceKey, ""), StringComparison.OrdinalIgnoreCase))
            End SyncLock
        End Sub

        Public Function Contains(ByVal dataSourceKey As String) As Boolean
            Return Find(dataSourceKey) IsNot Nothing
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal dataSourceKey As String) As DataSourceItem
            Get
                Dim found As DataSourceItem = Find(dataSourceKey)
                If found Is Nothing Then
                    Throw New InvalidOperationException("No data source is registered with the key '" & dataSourceKey & "'.")
                End If
                Return found
            End Get
        End Property

        Private Function Find(ByVal dataSourceKey As String) As DataSourceItem
            SyncLock _items
                Return _items.FirstOrDefault(Function(i) String.Equals(i.DataSourceKey, If(dataSourceKey, ""), StringComparison.OrdinalIgnoreCase))
            End SyncLock
        End Function

        Public Function GetEnumerator() As IEnumerator(Of DataSourceItem) Implements IEnumerable(Of DataSourceItem).GetEnumerator
            Return _items.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
