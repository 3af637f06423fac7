' Stand-in for the Janus GridEX grid: a row as shown (record, new record or total row) with its
' cells, and the event arguments that carry rows.
Imports System.ComponentModel

Namespace Janus.Windows.GridEX

    Public Class GridEXRow
        Private ReadOnly _grid As GridEX
        Private ReadOnly _rowType As RowType
        Private ReadOnly _position As Integer
        Private ReadOnly _dataRow As Object
        Private ReadOnly _cells As GridEXCellCollection

        Friend Sub New(ByVal grid As GridEX, ByVal rowType As RowType, ByVal position As Integer, ByVal dataRow As Object)
            _grid = grid
            _rowType = rowType
            _position = position
            _dataRow = dataRow
            _cells = New GridEXCellCollection(Me)
        End Sub

        Public ReadOnly Property RowType As RowType
            Get
                Return _rowType
            End Get
        End Property

        ''' <summary>Index of the row in the grid; -1 for the new-record and total rows.</summary>
        Public ReadOnly Property Position As Integer
            Get
                Return _position
            End Get
        End Property

        ''' <summary>The data source item shown by the row; a source that hands out its rows as
        ''' business objects (GetBusinessObjectAt) gives the row's business object.</summary>
        Public ReadOnly Property DataRow As Object
            Get
                Dim source As Object = _grid.DataSource
                If _dataRow IsNot Nothing AndAlso TypeOf source Is IList AndAlso source.GetType().GetMethod("GetBusinessObjectAt") IsNot Nothing Then
                    Return CallByName(source, "GetBusinessObjectAt", CallType.Method, CType(source, IList).IndexOf(_dataRow))
                End If
                Return _dataRow
            End Get
        End Property

        ''' <summary>The data source item itself (a DataRowView for a DataView source).</summary>
        Friend ReadOnly Property Item As Object
            Get
                Return _dataRow
            End Get
        End Property

        Public ReadOnly Property Cells As GridEXCellCollection
            Get
                Return _cells
            End Get
        End Property

        Friend ReadOnly Property Grid As GridEX
            Get
                Return _grid
            End Get
        End Property
    End Class

    Public Class GridEXCell
        Private ReadOnly _row As GridEXRow
        Private ReadOnly _column As GridEXColumn
        Private _value As Object
        Private _text As String

        Friend Sub New(ByVal row As GridEXRow, ByVal column As GridEXColumn, ByVal value As Object, ByVal text As String)
            _row = row
            _column = column
            _value = value
            _text = text
        End Sub

        ''' <summary>The column; Nothing for a cell asked for by a key no column has.</summary>
        Public ReadOnly Property Column As GridEXColumn
            Get
                Return _column
            End Get
        End Property

        Public ReadOnly Property Row As GridEXRow
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return _value
            End Get
        End Property

        ''' <summary>The text shown; setting it changes the display only, not the value.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                If _column IsNot Nothing Then _row.Grid.ShowCellText(Me)
            End Set
        End Property

        Friend Sub SetValue(ByVal value As Object, ByVal text As String)
            _value = value
            _text = text
        End Sub
    End Class

    Public Class GridEXCellCollection
        Implements IEnumerable

        Private ReadOnly _row As GridEXRow
        Private ReadOnly _cells As New List(Of GridEXCell)

        Friend Sub New(ByVal row As GridEXRow)
            _row = row
        End Sub

        Friend Sub Add(ByVal cell As GridEXCell)
            _cells.Add(cell)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _cells.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As GridEXCell
            Get
                Return _cells(index)
            End Get
        End Property

        ''' <summary>
        ''' The cell of the column with this key, else of the column with this data member. A key
        ''' no column has gives an empty cell that belongs to no column.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal key As String) As GridEXCell
            Get
                For Each cell As GridEXCell In _cells
                    If String.Equals(cell.Column.Key, key, StringComparison.OrdinalIgnoreCase) Then Return cell
                Next
                For Each cell As GridEXCell In _cells
                    If String.Equals(cell.Column.DataMember, key, StringComparison.OrdinalIgnoreCase) Then Return cell
                Next
                Return New GridEXCell(_row, Nothing, Nothing, "")
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _cells.GetEnumerator()
        End Function
    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs

        Private ReadOnly _row As GridEXRow

        Public Sub New(ByVal row As GridEXRow)
            _row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
            Get
                Return _row
            End Get
        End Property
    End Class

    Public Class RowActionEventArgs
        Inherits EventArgs

        Private ReadOnly _row As GridEXRow

        Public Sub New(ByVal row As GridEXRow)
            _row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
            Get
                Return _row
            End Get
        End Property
    End Class

    Public Class RowActionCancelEventArgs
        Inherits CancelEventArgs

        Private ReadOnly _row As GridEXRow

        Public Sub New(ByVal row As GridEXRow)
            _row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
            Get
                Return _row
            End Get
        End Property
    End Class

    Public Class GetNewRowEventArgs
        Inherits EventArgs

        ''' <summary>An object the handler gives to take the values entered in the new row.</summary>
        Public Property NewRow As Object
    End Class

End Namespace
