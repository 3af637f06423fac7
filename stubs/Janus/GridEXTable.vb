' Stand-in for the Janus GridEX grid: the root table with its columns, sort keys, format
' conditions and format styles. Changes tell the owning grid to show them.
Imports System.Collections.ObjectModel

Namespace Janus.Windows.GridEX

    Public Class GridEXTable
        Private ReadOnly _columns As GridEXColumnCollection
        Private ReadOnly _sortKeys As GridEXSortKeyCollection
        Private ReadOnly _formatConditions As GridEXFormatConditionCollection
        Friend Grid As GridEX

        Public Sub New()
            _columns = New GridEXColumnCollection(Me)
            _sortKeys = New GridEXSortKeyCollection(Me)
            _formatConditions = New GridEXFormatConditionCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridEXColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property SortKeys As GridEXSortKeyCollection
            Get
                Return _sortKeys
            End Get
        End Property

        Public ReadOnly Property FormatConditions As GridEXFormatConditionCollection
            Get
                Return _formatConditions
            End Get
        End Property

        Friend Sub OnChanged()
            If Grid IsNot Nothing Then Grid.InvalidateData()
        End Sub
    End Class

    Public Class GridEXColumn
        Private _key As String = ""
        Private _dataMember As String
        Private _caption As String
        Private _visible As Boolean = True
        Private _width As Integer = 100
        Private _formatString As String = ""
        Private _formatMode As FormatMode = FormatMode.UseIFormattable
        Private _rightMargin As Integer
        Private _textAlignment As TextAlignment = TextAlignment.Empty
        Private _aggregateFunction As AggregateFunction = AggregateFunction.None
        Private _totalFormatString As String = ""
        Private _totalFormatMode As FormatMode = FormatMode.UseIFormattable
        Private ReadOnly _dropDown As New GridEXDropDown()
        Friend Table As GridEXTable

        Public Sub New()
        End Sub

        Public Sub New(ByVal key As String)
            _key = key
        End Sub

        Public Property Key As String
            Get
                Return _key
            End Get
            Set(ByVal value As String)
                _key = value
                Changed()
            End Set
        End Property

        ''' <summary>Field of the data source item; the key when not set.</summary>
        Public Property DataMember As String
            Get
                If String.IsNullOrEmpty(_dataMember) Then Return _key
                Return _dataMember
            End Get
            Set(ByVal value As String)
                _dataMember = value
                Changed()
            End Set
        End Property

        Public Property Caption As String
            Get
                If _caption Is Nothing Then Return _key
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        Public Property FormatString As String
            Get
                Return _formatString
            End Get
            Set(ByVal value As String)
                _formatString = value
                Changed()
            End Set
        End Property

        Public Property FormatMode As FormatMode
            Get
                Return _formatMode
            End Get
            Set(ByVal value As FormatMode)
                _formatMode = value
                Changed()
            End Set
        End Property

        ''' <summary>Space in pixels kept free at the right of the cell text.</summary>
        Public Property RightMargin As Integer
            Get
                Return _rightMargin
            End Get
            Set(ByVal value As Integer)
                _rightMargin = value
                Changed()
            End Set
        End Property

        Public Property TextAlignment As TextAlignment
            Get
                Return _textAlignment
            End Get
            Set(ByVal value As TextAlignment)
                _textAlignment = value
                Changed()
            End Set
        End Property

        Public Property AggregateFunction As AggregateFunction
            Get
                Return _aggregateFunction
            End Get
            Set(ByVal value As AggregateFunction)
                _aggregateFunction = value
                Changed()
            End Set
        End Property

        Public Property TotalFormatString As String
            Get
                Return _totalFormatString
            End Get
            Set(ByVal value As String)
                _totalFormatString = value
                Changed()
            End Set
        End Property

        Public Property TotalFormatMode As FormatMode
            Get
                Return _totalFormatMode
            End Get
            Set(ByVal value As FormatMode)
                _totalFormatMode = value
                Changed()
            End Set
        End Property

        ''' <summary>The list offered when a cell of the column is edited.</summary>
        Public ReadOnly Property DropDown As GridEXDropDown
            Get
                Return _dropDown
            End Get
        End Property

        ''' <summary>Keeps a width measured by the grid without showing the columns again.</summary>
        Friend Sub SetMeasuredWidth(ByVal value As Integer)
            _width = value
        End Sub

        Private Sub Changed()
            If Table IsNot Nothing Then Table.OnChanged()
        End Sub
    End Class

    Public Class GridEXDropDown
        Public ReadOnly Property DataSource As Object
            Get
                Return _dataSource
            End Get
        End Property

        Public ReadOnly Property DataMember As String
            Get
                Return _dataMember
            End Get
        End Property

        Private _dataSource As Object
        Private _dataMember As String = ""

        Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String)
            _dataSource = dataSource
            _dataMember = dataMember
        End Sub
    End Class

    Public Class GridEXColumnCollection
        Inherits Collection(Of GridEXColumn)

        Private ReadOnly _table As GridEXTable

        Friend Sub New(ByVal table As GridEXTable)
            _table = table
        End Sub

        ''' <summary>The column with this key (case ignored); Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal key As String) As GridEXColumn
            Get
                For Each column As GridEXColumn In Me
                    If String.Equals(column.Key, key, StringComparison.OrdinalIgnoreCase) Then Return column
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridEXColumn)
            item.Table = _table
            MyBase.InsertItem(index, item)
            _table.OnChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As GridEXColumn)
            item.Table = _table
            MyBase.SetItem(index, item)
            _table.OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _table.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _table.OnChanged()
        End Sub
    End Class

    Public Class GridEXSortKey
        Public Sub New(ByVal column As GridEXColumn, ByVal sortOrder As System.Windows.Forms.SortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public Property Column As GridEXColumn
        Public Property SortOrder As System.Windows.Forms.SortOrder
    End Class

    Public Class GridEXSortKeyCollection
        Inherits Collection(Of GridEXSortKey)

        Private ReadOnly _table As GridEXTable

        Friend Sub New(ByVal table As GridEXTable)
            _table = table
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridEXSortKey)
            MyBase.InsertItem(index, item)
            _table.OnChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As GridEXSortKey)
            MyBase.SetItem(index, item)
            _table.OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _table.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _table.OnChanged()
        End Sub
    End Class

    Public Class GridEXFormatStyle
        Public Property Key As String = ""
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property TextAlignment As TextAlignment = TextAlignment.Empty
    End Class

    Public Class GridEXFormatStyleCollection
        Inherits Collection(Of GridEXFormatStyle)

        ''' <summary>The style with this key; a new empty style is added for a key not there yet.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal key As String) As GridEXFormatStyle
            Get
                For Each style As GridEXFormatStyle In Me
                    If String.Equals(style.Key, key, StringComparison.OrdinalIgnoreCase) Then Return style
                Next
                Dim added As New GridEXFormatStyle()
                added.Key = key
                Me.Add(added)
                Return added
            End Get
        End Property
    End Class

    ''' <summary>Gives its format style to the cells of its column whose value meets the condition.</summary>
    Public Class GridEXFormatCondition
        Private ReadOnly _formatStyle As New GridEXFormatStyle()

        Public Sub New(ByVal column As GridEXColumn, ByVal conditionOperator As ConditionOperator, ByVal value1 As Object)
            Me.Column = column
            Me.ConditionOperator = conditionOperator
            Me.Value1 = value1
        End Sub

        Public Property Column As GridEXColumn
        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object

        Public ReadOnly Property FormatStyle As GridEXFormatStyle
            Get
                Return _formatStyle
            End Get
        End Property

        ''' <summary>
        ''' Any operator other than Equal is handled as "not equal" in this stub, so a greater-than
        ''' or between condition would style every cell whose value differs from Value1; the Janus
        ''' grid instead evaluates such operators by ordering the values.
        ''' </summary>
        Friend Function Matches(ByVal value As Object) As Boolean
            Dim equal As Boolean = GridEX.CompareValues(value, Value1) = 0
            If ConditionOperator = ConditionOperator.Equal Then Return equal
            Return Not equal
        End Function
    End Class

    Public Class GridEXFormatConditionCollection
        Inherits Collection(Of GridEXFormatCondition)

        Private ReadOnly _table As GridEXTable

        Friend Sub New(ByVal table As GridEXTable)
            _table = table
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridEXFormatCondition)
            MyBase.InsertItem(index, item)
            _table.OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _table.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _table.OnChanged()
        End Sub
    End Class

End Namespace
