' Stand-in for the Jet OLE DB parameter and parameter collection: positional values for the ? placeholders.
Imports System.Data.Common

Namespace Jet.OleDb

    ''' <summary>
    ''' Unlike the public class, this one has no OleDbType property.
    ''' </summary>
    Public Class OleDbParameter
        Inherits DbParameter

        Private _name As String = ""
        Private _value As Object
        ''' <summary>
        ''' DbType stays Object until it is set and is never inferred from Value, unlike the public
        ''' class, which derives it from the value.
        ''' </summary>
        Private _dbType As DbType = DbType.Object
        Private _direction As ParameterDirection = ParameterDirection.Input
        Private _size As Integer
        Private _sourceColumn As String = ""
        Private _sourceVersion As DataRowVersion = DataRowVersion.Current
        Private _nullable As Boolean
        Private _nullMapping As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            _name = name
            _value = value
        End Sub

        Public Overrides Property DbType() As DbType
            Get
                Return _dbType
            End Get
            Set(ByVal value As DbType)
                _dbType = value
            End Set
        End Property

        Public Overrides Property Direction() As ParameterDirection
            Get
                Return _direction
            End Get
            Set(ByVal value As ParameterDirection)
                _direction = value
            End Set
        End Property

        Public Overrides Property IsNullable() As Boolean
            Get
                Return _nullable
            End Get
            Set(ByVal value As Boolean)
                _nullable = value
            End Set
        End Property

        Public Overrides Property ParameterName() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = If(value, "")
            End Set
        End Property

        Public Overrides Property Size() As Integer
            Get
                Return _size
            End Get
            Set(ByVal value As Integer)
                _size = value
            End Set
        End Property

        Public Overrides Property SourceColumn() As String
            Get
                Return _sourceColumn
            End Get
            Set(ByVal value As String)
                _sourceColumn = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumnNullMapping() As Boolean
            Get
                Return _nullMapping
            End Get
            Set(ByVal value As Boolean)
                _nullMapping = value
            End Set
        End Property

        Public Overrides Property SourceVersion() As DataRowVersion
            Get
                Return _sourceVersion
            End Get
            Set(ByVal value As DataRowVersion)
                _sourceVersion = value
            End Set
        End Property

        Public Overrides Property Value() As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                _value = value
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _dbType = DbType.Object
        End Sub

    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal parameter As OleDbParameter) As OleDbParameter
            ' A null parameter, or one that is already added, is stored as given, where the public
            ' class throws ArgumentNullException or ArgumentException.
            _items.Add(parameter)
            Return parameter
        End Function

        Public Overloads Function Add(ByVal name As String, ByVal value As Object) As OleDbParameter
            Return Me.Add(New OleDbParameter(name, value))
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Return Me.Add(New OleDbParameter(name, value))
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            _items.Add(ToParameter(value))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Me.Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overloads Overrides Function Contains(ByVal value As Object) As Boolean
            Return _items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function Contains(ByVal value As String) As Boolean
            Return Me.IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _items(Me.IndexOf(parameterName))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Compare(p.ParameterName, parameterName, True) = 0)
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _items.Insert(index, ToParameter(value))
        End Sub

        Public Overrides ReadOnly Property IsFixedSize() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Sub Remove(ByVal value As Object)
            _items.Remove(TryCast(value, OleDbParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal parameterName As String)
            _items.RemoveAt(Me.IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _items(index) = ToParameter(value)
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _items(Me.IndexOf(parameterName)) = ToParameter(value)
        End Sub

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return CType(_items, ICollection).SyncRoot
            End Get
        End Property

        Default Public Overloads Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
            Set(ByVal value As OleDbParameter)
                _items(index) = value
            End Set
        End Property

        Default Public Overloads Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                ' An unknown name makes IndexOf give -1, so this throws
                ' ArgumentOutOfRangeException, where the public class throws
                ' IndexOutOfRangeException.
                Return _items(Me.IndexOf(parameterName))
            End Get
            Set(ByVal value As OleDbParameter)
                _items(Me.IndexOf(parameterName)) = value
            End Set
        End Property

        ' A plain value becomes an unnamed parameter holding it.
        Private Shared Function ToParameter(ByVal value As Object) As OleDbParameter
            ' The public class accepts only an OleDbParameter here and throws InvalidCastException
            ' for anything else; a parameter from another provider is copied by name and value
            ' only.
            Dim p As OleDbParameter = TryCast(value, OleDbParameter)
            If p IsNot Nothing Then Return p
            Dim other As DbParameter = TryCast(value, DbParameter)
            If other IsNot Nothing Then Return New OleDbParameter(other.ParameterName, other.Value)
            Return New OleDbParameter("", value)
        End Function

    End Class

End Namespace
