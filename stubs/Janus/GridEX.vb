' Stand-in for the Janus GridEX grid: a DataGridView that lists the records of its data source
' with the columns of the current layout, their formats and format conditions, a total row,
' new-record entry, delete and the row events.
Imports System.ComponentModel
Imports System.Globalization

Namespace Janus.Windows.GridEX

    Public Class GridEX
        Inherits UserControl
        Implements ISupportInitialize

        ' Tag of the new-record line at the bottom of the view.
        Private Shared ReadOnly NewRowTag As New Object()

        Private WithEvents _view As DataGridView
        Private WithEvents _totalsView As DataGridView
        Private WithEvents _source As BindingSource
        Private _dataSource As Object
        Private _rootTable As GridEXTable
        Private ReadOnly _layouts As GridEXLayoutCollection
        Private _designTimeLayout As GridEXLayout
        Private _appliedLayout As GridEXLayout
        Private _appliedLayoutString As String
        Private ReadOnly _formatStyles As New GridEXFormatStyleCollection()
        Private ReadOnly _alternatingRowFormatStyle As New GridEXFormatStyle()
        Private ReadOnly _selectedFormatStyle As New GridEXFormatStyle()
        Private ReadOnly _totalRowFormatStyle As New GridEXFormatStyle()

        ' Positions in the data source in display order, the rows built so far (by display index)
        ' and the total row; all rebuilt after any change of data or layout.
        Private _order As List(Of Integer)
        Private ReadOnly _rows As New Dictionary(Of Integer, GridEXRow)
        Private _builtTotalRow As GridEXRow

        ' The record being entered in the new-record line and the keys of the cells entered.
        Private _newRow As GridEXRow
        Private _newRowObject As Object
        Private ReadOnly _enteredKeys As New List(Of String)
        Private _addingRecord As Boolean
        Private _commitPending As Boolean

        Private _initializing As Boolean
        Private _viewDirty As Boolean = True
        Private _viewPending As Boolean
        Private _syncing As Boolean
        Private _building As Boolean
        ' Column of the current cell, kept over a rebuild of the view.
        Private _currentColumn As Integer = -1

        Public Event LoadingRow As EventHandler(Of RowLoadEventArgs)
        Public Event RowDoubleClick As EventHandler(Of RowActionEventArgs)
        Public Event GetNewRow As EventHandler(Of GetNewRowEventArgs)
        Public Event AddingRecord As CancelEventHandler
        Public Event RecordAdded As EventHandler
        Public Event DeletingRecord As EventHandler(Of RowActionCancelEventArgs)

        Public Sub New()
            _layouts = New GridEXLayoutCollection(Me)
            _rootTable = New GridEXTable()
            _rootTable.Grid = Me

            _view = New DataGridView()
            _view.Dock = DockStyle.Fill
            _view.AllowUserToAddRows = False
            _view.AllowUserToDeleteRows = False
            _view.AllowUserToResizeRows = False
            _view.MultiSelect = False
            _view.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2

            _totalsView = New DataGridView()
            _totalsView.Dock = DockStyle.Bottom
            _totalsView.BorderStyle = BorderStyle.None
            _totalsView.ReadOnly = True
            _totalsView.AllowUserToAddRows = False
            _totalsView.AllowUserToDeleteRows = False
            _totalsView.AllowUserToResizeRows = False
            _totalsView.AllowUserToResizeColumns = False
            _totalsView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            _totalsView.ScrollBars = ScrollBars.None
            _totalsView.TabStop = False
            _totalsView.Visible = False

            Me.Controls.Add(_view)
            Me.Controls.Add(_totalsView)
        End Sub

#Region " Properties "

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                If TypeOf value Is BindingSource Then
                    _source = CType(value, BindingSource)
                ElseIf value IsNot Nothing Then
                    _source = New BindingSource(value, "")
                Else
                    _source = Nothing
                End If
                CancelNewRow()
                InvalidateData()
            End Set
        End Property

        Public ReadOnly Property Layouts As GridEXLayoutCollection
            Get
                Return _layouts
            End Get
        End Property

        ''' <summary>The layout used while no layout of Layouts is the current one.</summary>
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return _designTimeLayout
            End Get
            Set(ByVal value As GridEXLayout)
                _designTimeLayout = value
                If value IsNot Nothing Then value.Owner = Me
                ApplyCurrentLayout()
            End Set
        End Property

        Public ReadOnly Property RootTable As GridEXTable
            Get
                Return _rootTable
            End Get
        End Property

        Public ReadOnly Property FormatStyles As GridEXFormatStyleCollection
            Get
                Return _formatStyles
            End Get
        End Property

        Public ReadOnly Property AlternatingRowFormatStyle As GridEXFormatStyle
            Get
                Return _alternatingRowFormatStyle
            End Get
        End Property

        Public ReadOnly Property SelectedFormatStyle As GridEXFormatStyle
            Get
                Return _selectedFormatStyle
            End Get
        End Property

        Public ReadOnly Property TotalRowFormatStyle As GridEXFormatStyle
            Get
                Return _totalRowFormatStyle
            End Get
        End Property

        Public Property AllowAddNew As InheritableBoolean = InheritableBoolean.Default
        Public Property AllowDelete As InheritableBoolean = InheritableBoolean.Default
        Public Property AllowEdit As InheritableBoolean = InheritableBoolean.Default
        Public Property AllowColumnDrag As Boolean = True
        Public Property AlternatingColors As Boolean
        Public Property CellSelectionMode As CellSelectionMode = CellSelectionMode.EntireRow
        ''' <summary>Columns share the width of the grid.</summary>
        Public Property ColumnAutoResize As Boolean
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode = ColumnAutoSizeMode.Default
        Public Property DefaultFilterRowComparison As FilterConditionOperator = FilterConditionOperator.Equal
        Public Property FocusCellDisplayMode As FocusCellDisplayMode = FocusCellDisplayMode.Default
        Public Property GridLineColor As Color = Color.Empty
        Public Property GridLines As GridLines = GridLines.Default
        ''' <summary>
        ''' Only stored: this stub shows no group-by box and never groups records, unlike Janus,
        ''' where True shows a box above the records into which columns are dragged to group by
        ''' them.
        ''' </summary>
        Public Property GroupByBoxVisible As Boolean = True
        Public Property HideSelection As HideSelection = HideSelection.Highlight
        ''' <summary>
        ''' Only stored: the new-record line is always added below the records, whereas Janus can
        ''' place it at the top of the grid instead.
        ''' </summary>
        Public Property NewRowPosition As NewRowPosition = NewRowPosition.BottomRow
        Public Property Office2007ColorScheme As Office2007ColorScheme = Office2007ColorScheme.Blue
        ''' <summary>
        ''' Only stored: no navigator bar appears in this stub, unlike Janus, where True shows a
        ''' record navigator along the bottom of the grid.
        ''' </summary>
        Public Property RecordNavigator As Boolean
        Public Property RowHeaders As InheritableBoolean = InheritableBoolean.Default
        Public Property SettingsKey As String = ""
        Public Property TotalRow As InheritableBoolean = InheritableBoolean.Default
        Public Property TotalRowPosition As TotalRowPosition = TotalRowPosition.BottomFixed
        ''' <summary>
        ''' Like Office2007ColorScheme and VisualStyleManager, only stored: the view keeps the
        ''' standard DataGridView look, whereas Janus draws the grid in the chosen visual style and
        ''' colour scheme.
        ''' </summary>
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager

        ''' <summary>Number of rows (records) the grid shows.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return Order().Count
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Order().Count
            End Get
        End Property

        ''' <summary>The row of the data source's current record, or the new record while it is entered.</summary>
        Public ReadOnly Property CurrentRow As GridEXRow
            Get
                If _newRow IsNot Nothing AndAlso (_addingRecord OrElse IsNewRowLine(_view.CurrentRow)) Then Return _newRow
                If _source Is Nothing Then Return Nothing
                Return GetRow(Order().IndexOf(_source.Position))
            End Get
        End Property

        Private ReadOnly Property EditAllowed As Boolean
            Get
                Return AllowEdit <> InheritableBoolean.False
            End Get
        End Property

        Private ReadOnly Property AddAllowed As Boolean
            Get
                Return AllowAddNew = InheritableBoolean.True
            End Get
        End Property

#End Region

#Region " Methods "

        ''' <summary>The row at this display index, loaded (LoadingRow) when first asked for.</summary>
        Public Function GetRow(ByVal index As Integer) As GridEXRow
            Dim positions As List(Of Integer) = Order()
            If index < 0 OrElse index >= positions.Count Then Return Nothing
            Dim row As GridEXRow = Nothing
            If Not _rows.TryGetValue(index, row) Then
                Dim item As Object = _source(positions(index))
                row = New GridEXRow(Me, RowType.Record, index, item)
                For Each column As GridEXColumn In _rootTable.Columns
                    Dim value As Object = FieldValue(item, column.DataMember)
                    row.Cells.Add(New GridEXCell(row, column, value, FormatValue(value, column.FormatString, column.FormatMode)))
                Next
                _rows(index) = row
                RaiseEvent LoadingRow(Me, New RowLoadEventArgs(row))
            End If
            Return row
        End Function

        ''' <summary>
        ''' The total row: per column the sum or count of its AggregateFunction over the records,
        ''' formatted with TotalFormatString. Nothing when TotalRow is not True.
        ''' </summary>
        Public Function GetTotalRow() As GridEXRow
            If TotalRow <> InheritableBoolean.True Then Return Nothing
            If _builtTotalRow Is Nothing Then
                Dim positions As List(Of Integer) = Order()
                Dim row As New GridEXRow(Me, RowType.TotalRow, -1, Nothing)
                For Each column As GridEXColumn In _rootTable.Columns
                    Dim total As Object = Nothing
                    ' Only Sum and Count are computed in this stub; any other aggregate function
                    ' leaves Nothing, so its total cell shows blank, unlike Janus, which also
                    ' computes functions such as average, minimum and maximum.
                    Select Case column.AggregateFunction
                        Case AggregateFunction.Sum
                            ' The numbers the field holds, whatever its declared type (a computed field is of type Object).
                            Dim prop As PropertyDescriptor = ItemProperty(column.DataMember)
                            If prop IsNot Nothing Then
                                Dim sum As Decimal = 0
                                For Each position As Integer In positions
                                    Dim value As Object = prop.GetValue(_source(position))
                                    If value IsNot Nothing AndAlso IsNumber(value) Then sum += Convert.ToDecimal(value)
                                Next
                                total = sum
                            End If
                        Case AggregateFunction.Count
                            total = positions.Count
                    End Select
                    row.Cells.Add(New GridEXCell(row, column, total, FormatValue(total, column.TotalFormatString, column.TotalFormatMode)))
                Next
                _builtTotalRow = row
                RaiseEvent LoadingRow(Me, New RowLoadEventArgs(row))
            End If
            Return _builtTotalRow
        End Function

        ''' <summary>
        ''' Moves to the first row from startRow (-1: from the first, or the last when direction is
        ''' negative) whose value in column meets the condition. False when no row does.
        ''' </summary>
        Public Function Find(ByVal column As GridEXColumn, ByVal conditionOperator As ConditionOperator, ByVal value1 As Object, ByVal startRow As Integer, ByVal direction As Integer) As Boolean
            If column Is Nothing OrElse _source Is Nothing Then Return False
            Dim condition As New GridEXFormatCondition(column, conditionOperator, value1)
            Dim positions As List(Of Integer) = Order()
            Dim stepBy As Integer = If(direction < 0, -1, 1)
            Dim index As Integer = startRow
            If index < 0 Then index = If(stepBy > 0, 0, positions.Count - 1)
            While index >= 0 AndAlso index < positions.Count
                If condition.Matches(FieldValue(_source(positions(index)), column.DataMember)) Then
                    _source.Position = positions(index)
                    Return True
                End If
                index += stepBy
            End While
            Return False
        End Function

        ''' <summary>Sizes the visible columns to their header, cell and total text.</summary>
        Public Sub AutoSizeColumns()
            Dim total As GridEXRow = GetTotalRow()
            For Each column As GridEXColumn In _rootTable.Columns
                If column.Visible Then
                    Dim width As Integer = TextWidth(column.Caption)
                    For index As Integer = 0 To RowCount - 1
                        width = Math.Max(width, TextWidth(GetRow(index).Cells(column.Key).Text))
                    Next
                    If total IsNot Nothing Then width = Math.Max(width, TextWidth(total.Cells(column.Key).Text))
                    column.SetMeasuredWidth(width + column.RightMargin)
                End If
            Next
            _viewDirty = True
            If IsHandleCreated AndAlso Visible Then BuildView() Else InvalidateView()
        End Sub

        Private Function TextWidth(ByVal text As String) As Integer
            Return TextRenderer.MeasureText(If(text, ""), Me.Font).Width + 12
        End Function

        ''' <summary>Reads the data source again and shows it at once.</summary>
        Public Overrides Sub Refresh()
            InvalidateData()
            BuildView()
            MyBase.Refresh()
        End Sub

        Public Shadows Function Focus() As Boolean
            Return _view.Focus()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ApplyCurrentLayout()
            InvalidateView()
        End Sub

#End Region

#Region " Layout and data "

        ''' <summary>Takes the columns of the current layout (else DesignTimeLayout) when it changed.</summary>
        Friend Sub ApplyCurrentLayout()
            Dim layout As GridEXLayout = _layouts.FirstOrDefault(Function(l) l.IsCurrentLayout)
            If layout Is Nothing Then layout = _designTimeLayout
            If layout Is Nothing Then Return
            If layout Is _appliedLayout AndAlso String.Equals(layout.LayoutString, _appliedLayoutString) Then Return
            _appliedLayout = layout
            _appliedLayoutString = layout.LayoutString
            _rootTable.Grid = Nothing
            _rootTable = layout.CreateTable(_formatStyles)
            _rootTable.Grid = Me
            CancelNewRow()
            InvalidateData()
        End Sub

        Friend Sub InvalidateData()
            _order = Nothing
            _rows.Clear()
            _builtTotalRow = Nothing
            InvalidateView()
        End Sub

        Private Sub InvalidateView()
            _viewDirty = True
            If _initializing OrElse _viewPending OrElse IsDisposed OrElse Not IsHandleCreated Then Return
            _viewPending = True
            BeginInvoke(New MethodInvoker(AddressOf ShowPendingView))
        End Sub

        Private Sub ShowPendingView()
            _viewPending = False
            If _viewDirty AndAlso Not IsDisposed AndAlso Visible Then BuildView()
        End Sub

        Private Function Order() As List(Of Integer)
            If _order Is Nothing Then
                Dim positions As New List(Of Integer)
                If _source IsNot Nothing Then
                    For i As Integer = 0 To _source.Count - 1
                        positions.Add(i)
                    Next
                    Dim keys As List(Of GridEXSortKey) = _rootTable.SortKeys.Where(Function(k) k.Column IsNot Nothing).ToList()
                    If keys.Count > 0 Then positions.Sort(Function(a, b) CompareRecords(a, b, keys))
                End If
                _order = positions
            End If
            Return _order
        End Function

        Private Function CompareRecords(ByVal a As Integer, ByVal b As Integer, ByVal keys As List(Of GridEXSortKey)) As Integer
            For Each key As GridEXSortKey In keys
                Dim result As Integer = CompareValues(FieldValue(_source(a), key.Column.DataMember), FieldValue(_source(b), key.Column.DataMember))
                If key.SortOrder = SortOrder.Descending Then result = -result
                If result <> 0 Then Return result
            Next
            Return a.CompareTo(b)
        End Function

        Private Function ItemProperty(ByVal dataMember As String) As PropertyDescriptor
            If _source Is Nothing OrElse String.IsNullOrEmpty(dataMember) Then Return Nothing
            Return _source.GetItemProperties(Nothing).Find(dataMember, True)
        End Function

        Private Function FieldValue(ByVal item As Object, ByVal dataMember As String) As Object
            Dim prop As PropertyDescriptor = ItemProperty(dataMember)
            If item Is Nothing OrElse prop Is Nothing Then Return Nothing
            Return prop.GetValue(item)
        End Function

        Private Sub SetFieldValue(ByVal item As Object, ByVal dataMember As String, ByVal value As Object)
            Dim prop As PropertyDescriptor = ItemProperty(dataMember)
            If item Is Nothing OrElse prop Is Nothing OrElse prop.IsReadOnly Then Return
            prop.SetValue(item, If(value, DBNull.Value))
        End Sub

        ''' <summary>Null values first, numbers by value, then same types by their own order, else by text.</summary>
        Friend Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            Dim aNull As Boolean = a Is Nothing OrElse TypeOf a Is DBNull
            Dim bNull As Boolean = b Is Nothing OrElse TypeOf b Is DBNull
            If aNull OrElse bNull Then Return If(aNull, 0, 1) - If(bNull, 0, 1)
            If IsNumber(a) AndAlso IsNumber(b) Then Return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b))
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return CType(a, IComparable).CompareTo(b)
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCultureIgnoreCase)
        End Function

        Private Shared Function IsNumber(ByVal value As Object) As Boolean
            Return IsNumberType(value.GetType())
        End Function

        Private Shared Function IsNumberType(ByVal valueType As Type) As Boolean
            Dim code As TypeCode = Type.GetTypeCode(If(Nullable.GetUnderlyingType(valueType), valueType))
            Return code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal
        End Function

        Friend Shared Function FormatValue(ByVal value As Object, ByVal format As String, ByVal mode As FormatMode) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If Not String.IsNullOrEmpty(format) Then
                Try
                    If mode = FormatMode.UseStringFormat Then Return String.Format(CultureInfo.CurrentCulture, format, value)
                    Dim formattable As IFormattable = TryCast(value, IFormattable)
                    If formattable IsNot Nothing Then Return formattable.ToString(format, CultureInfo.CurrentCulture)
                Catch ex As FormatException
                    ' A format that does not suit the value's type leaves the value unformatted.
                End Try
            End If
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function

        ''' <summary>Entered text as a value of the field's type; blank gives DBNull.</summary>
        Private Shared Function ParseValue(ByVal text As String, ByVal fieldType As Type) As Object
            If text Is Nothing OrElse text.Trim().Length = 0 Then Return DBNull.Value
            Dim target As Type = If(Nullable.GetUnderlyingType(fieldType), fieldType)
            If target Is GetType(String) OrElse target Is GetType(Object) Then Return text
            If IsNumberType(target) Then
                Return Convert.ChangeType(Decimal.Parse(text, NumberStyles.Any, CultureInfo.CurrentCulture), target, CultureInfo.CurrentCulture)
            End If
            Return Convert.ChangeType(text.Trim(), target, CultureInfo.CurrentCulture)
        End Function

#End Region

#Region " View "

        Private Shared Function IsNewRowLine(ByVal viewRow As DataGridViewRow) As Boolean
            Return viewRow IsNot Nothing AndAlso viewRow.Tag Is NewRowTag
        End Function

        Private Shared Function AlignmentOf(ByVal alignment As TextAlignment) As DataGridViewContentAlignment
            Select Case alignment
                Case TextAlignment.Near
                    Return DataGridViewContentAlignment.MiddleLeft
                Case TextAlignment.Center
                    Return DataGridViewContentAlignment.MiddleCenter
                Case TextAlignment.Far
                    Return DataGridViewContentAlignment.MiddleRight
                Case Else
                    Return DataGridViewContentAlignment.NotSet
            End Select
        End Function

        Private Shared Function IsSolid(ByVal value As Color) As Boolean
            Return Not value.IsEmpty AndAlso value.A = 255
        End Function

        Private Sub ApplyAppearance()
            _view.SelectionMode = If(CellSelectionMode = CellSelectionMode.SingleCell, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            _view.RowHeadersVisible = RowHeaders = InheritableBoolean.True
            _view.AllowUserToOrderColumns = AllowColumnDrag
            _view.ReadOnly = Not (EditAllowed OrElse AddAllowed)
            If IsSolid(Me.BackColor) Then _view.BackgroundColor = Me.BackColor
            If IsSolid(GridLineColor) Then
                _view.GridColor = GridLineColor
                _totalsView.GridColor = GridLineColor
            End If
            Select Case GridLines
                Case GridLines.None
                    _view.CellBorderStyle = DataGridViewCellBorderStyle.None
                Case GridLines.Horizontal
                    _view.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
                Case GridLines.Vertical
                    _view.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
                Case Else
                    _view.CellBorderStyle = DataGridViewCellBorderStyle.Single
            End Select
            _totalsView.CellBorderStyle = _view.CellBorderStyle
            _view.AlternatingRowsDefaultCellStyle.BackColor = If(AlternatingColors, _alternatingRowFormatStyle.BackColor, Color.Empty)
            If Not _selectedFormatStyle.ForeColor.IsEmpty Then _view.DefaultCellStyle.SelectionForeColor = _selectedFormatStyle.ForeColor

            _totalsView.RowHeadersVisible = _view.RowHeadersVisible
            Dim totalBack As Color = If(IsSolid(_totalRowFormatStyle.BackColor), _totalRowFormatStyle.BackColor, SystemColors.Control)
            _totalsView.BackgroundColor = totalBack
            _totalsView.DefaultCellStyle.BackColor = totalBack
            _totalsView.DefaultCellStyle.SelectionBackColor = totalBack
            _totalsView.DefaultCellStyle.SelectionForeColor = _totalsView.DefaultCellStyle.ForeColor
            _totalsView.DefaultCellStyle.Alignment = AlignmentOf(_totalRowFormatStyle.TextAlignment)
        End Sub

        Private Sub BuildColumns(ByVal grid As DataGridView, ByVal fill As Boolean)
            grid.Columns.Clear()
            For Each column As GridEXColumn In _rootTable.Columns
                Dim viewColumn As New DataGridViewTextBoxColumn()
                viewColumn.Name = column.Key
                viewColumn.HeaderText = column.Caption
                ' A header click never sorts in this stub, and rows follow only the SortKeys of
                ' the layout, unlike Janus, where clicking a column header sorts the records by
                ' that column.
                viewColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                viewColumn.Visible = column.Visible
                viewColumn.DefaultCellStyle.Alignment = AlignmentOf(column.TextAlignment)
                If column.RightMargin > 0 Then viewColumn.DefaultCellStyle.Padding = New Padding(0, 0, column.RightMargin, 0)
                If fill Then
                    viewColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    viewColumn.FillWeight = Math.Max(1, column.Width)
                Else
                    viewColumn.Width = Math.Max(viewColumn.MinimumWidth, column.Width)
                End If
                grid.Columns.Add(viewColumn)
            Next
        End Sub

        Private Function CellTexts(ByVal row As GridEXRow) As Object()
            Dim texts(row.Cells.Count - 1) As Object
            For i As Integer = 0 To row.Cells.Count - 1
                texts(i) = row.Cells(i).Text
            Next
            Return texts
        End Function

        ''' <summary>Fills the view from the data source: records, new-record line and total row.</summary>
        Private Sub BuildView()
            If _view.CurrentCell IsNot Nothing Then _currentColumn = _view.CurrentCell.ColumnIndex
            _viewDirty = False
            Dim wasSyncing As Boolean = _syncing
            _syncing = True
            _building = True
            Try
                ApplyAppearance()
                BuildColumns(_view, ColumnAutoResize)
                For index As Integer = 0 To RowCount - 1
                    Dim row As GridEXRow = GetRow(index)
                    Dim viewRow As DataGridViewRow = _view.Rows(_view.Rows.Add(CellTexts(row)))
                    viewRow.Tag = row
                    viewRow.ReadOnly = Not EditAllowed
                    For Each condition As GridEXFormatCondition In _rootTable.FormatConditions
                        Dim columnIndex As Integer = _rootTable.Columns.IndexOf(condition.Column)
                        If columnIndex >= 0 AndAlso condition.Matches(row.Cells(columnIndex).Value) Then
                            Dim style As DataGridViewCellStyle = viewRow.Cells(columnIndex).Style
                            ' Only the fore and back colours of the condition's format style are
                            ' applied here, unlike Janus, which applies the rest of the format
                            ' style, such as its font settings.
                            If Not condition.FormatStyle.ForeColor.IsEmpty Then style.ForeColor = condition.FormatStyle.ForeColor
                            If Not condition.FormatStyle.BackColor.IsEmpty Then style.BackColor = condition.FormatStyle.BackColor
                        End If
                    Next
                Next
                If AddAllowed AndAlso _view.Columns.Count > 0 Then
                    Dim viewRow As DataGridViewRow = _view.Rows(_view.Rows.Add())
                    viewRow.Tag = NewRowTag
                    viewRow.HeaderCell.Value = "*"
                    viewRow.ReadOnly = False
                    If _newRow IsNot Nothing Then viewRow.SetValues(CellTexts(_newRow))
                End If

                Dim total As GridEXRow = GetTotalRow()
                Dim totalOnTop As Boolean = TotalRowPosition = TotalRowPosition.TopFixed
                _totalsView.Visible = total IsNot Nothing
                _view.ColumnHeadersVisible = total Is Nothing OrElse Not totalOnTop
                If total IsNot Nothing Then
                    ' On top the total row carries the column headers, so it sits between them and the records.
                    _totalsView.Dock = If(totalOnTop, DockStyle.Top, DockStyle.Bottom)
                    _totalsView.ColumnHeadersVisible = totalOnTop
                    BuildColumns(_totalsView, False)
                    Dim viewRow As DataGridViewRow = _totalsView.Rows(_totalsView.Rows.Add(CellTexts(total)))
                    viewRow.Tag = total
                    _totalsView.Height = viewRow.Height + If(totalOnTop, _totalsView.ColumnHeadersHeight, 0) + 1
                    _totalsView.CurrentCell = Nothing
                    SyncTotals()
                End If
            Finally
                _syncing = wasSyncing
                _building = False
            End Try
            SyncSelection()
        End Sub

        ''' <summary>Puts a changed cell text on screen.</summary>
        Friend Sub ShowCellText(ByVal cell As GridEXCell)
            If _viewDirty Then Return
            Dim columnIndex As Integer = _rootTable.Columns.IndexOf(cell.Column)
            If columnIndex < 0 Then Return
            Dim grid As DataGridView = If(cell.Row.RowType = RowType.TotalRow, _totalsView, _view)
            For Each viewRow As DataGridViewRow In grid.Rows
                If viewRow.Tag Is cell.Row OrElse (cell.Row Is _newRow AndAlso IsNewRowLine(viewRow)) Then
                    If columnIndex < viewRow.Cells.Count Then viewRow.Cells(columnIndex).Value = cell.Text
                    Return
                End If
            Next
        End Sub

        ''' <summary>Makes the view's current row the data source's current record.</summary>
        Private Sub SyncSelection()
            If _source Is Nothing OrElse _viewDirty Then Return
            Dim index As Integer = Order().IndexOf(_source.Position)
            If index < 0 OrElse index >= _view.Rows.Count Then Return
            If _view.CurrentCell IsNot Nothing AndAlso _view.CurrentCell.RowIndex = index Then Return
            Dim columnIndex As Integer = -1
            If _currentColumn >= 0 AndAlso _currentColumn < _view.Columns.Count AndAlso _view.Columns(_currentColumn).Visible Then columnIndex = _currentColumn
            For i As Integer = 0 To _view.Columns.Count - 1
                If columnIndex >= 0 Then Exit For
                If _view.Columns(i).Visible Then
                    columnIndex = i
                    Exit For
                End If
            Next
            If columnIndex < 0 Then Return
            Dim wasSyncing As Boolean = _syncing
            _syncing = True
            Try
                _view.CurrentCell = _view.Rows(index).Cells(columnIndex)
            Finally
                _syncing = wasSyncing
            End Try
        End Sub

        Private Sub SyncTotals()
            If Not _totalsView.Visible OrElse _totalsView.Columns.Count <> _view.Columns.Count Then Return
            For i As Integer = 0 To _view.Columns.Count - 1
                _totalsView.Columns(i).Width = _view.Columns(i).Width
            Next
            _totalsView.RowHeadersWidth = _view.RowHeadersWidth
            Try
                _totalsView.HorizontalScrollingOffset = _view.HorizontalScrollingOffset
            Catch ex As ArgumentOutOfRangeException
                ' The record view can scroll further than the total row while its scroll bar shows.
            End Try
        End Sub

#End Region

#Region " New record and delete "

        ''' <summary>
        ''' Starts the new record. An object that GetNewRow hands in is the record the line shows and
        ''' edits; one that makes records of its own (a business object) starts a new one, with the
        ''' defaults it gives a new record.
        ''' </summary>
        Private Sub StartNewRow()
            Dim args As New GetNewRowEventArgs()
            RaiseEvent GetNewRow(Me, args)
            _newRowObject = args.NewRow
            Dim target As Object = _newRowObject
            If target IsNot Nothing AndAlso target.GetType().GetMethod("NewRow", Type.EmptyTypes) IsNot Nothing Then target.NewRow()
            Dim row As New GridEXRow(Me, RowType.NewRecord, -1, Nothing)
            For Each column As GridEXColumn In _rootTable.Columns
                Dim value As Object = If(target Is Nothing, DBNull.Value, target(column.DataMember))
                row.Cells.Add(New GridEXCell(row, column, value, FormatValue(value, column.FormatString, column.FormatMode)))
            Next
            _newRow = row
            _enteredKeys.Clear()
        End Sub

        Private Sub CancelNewRow()
            _newRow = Nothing
            _newRowObject = Nothing
            _enteredKeys.Clear()
        End Sub

        ''' <summary>
        ''' Adds the entered record: AddingRecord (may cancel); then, unless a handler of it added a
        ''' record to the data source itself, a new item from the data source; the entered values go
        ''' into that record, then RecordAdded.
        ''' </summary>
        Private Sub CommitNewRow()
            _commitPending = False
            If _newRow Is Nothing OrElse _enteredKeys.Count = 0 Then Return
            Dim row As GridEXRow = _newRow
            ' The record the user moved to, when leaving the new-record line for it
            Dim movedTo As GridEXRow = Nothing
            If Not IsNewRowLine(_view.CurrentRow) AndAlso _view.CurrentRow IsNot Nothing Then movedTo = TryCast(_view.CurrentRow.Tag, GridEXRow)
            Dim countBefore As Integer = If(_source Is Nothing, 0, _source.Count)
            Dim args As New CancelEventArgs()
            _addingRecord = True
            Try
                RaiseEvent AddingRecord(Me, args)
            Finally
                _addingRecord = False
            End Try
            If args.Cancel Then Return

            If _source IsNot Nothing Then
                Dim item As Object
                If _source.Count > countBefore Then
                    item = _source.Current
                Else
                    item = _source.AddNew()
                End If
                For Each key As String In _enteredKeys
                    Dim column As GridEXColumn = _rootTable.Columns(key)
                    If column IsNot Nothing Then SetFieldValue(item, column.DataMember, row.Cells(key).Value)
                Next
                Dim editable As IEditableObject = TryCast(item, IEditableObject)
                If editable IsNot Nothing Then editable.EndEdit()
                Dim position As Integer = IndexOfItem(item)
                If position >= 0 Then _source.Position = position
            End If
            CancelNewRow()
            RaiseEvent RecordAdded(Me, EventArgs.Empty)
            If movedTo IsNot Nothing AndAlso _source IsNot Nothing Then
                Dim position As Integer = IndexOfItem(movedTo.Item)
                If position >= 0 Then _source.Position = position
            End If
            InvalidateData()
        End Sub

        Private Function IndexOfItem(ByVal item As Object) As Integer
            Dim index As Integer = _source.IndexOf(item)
            Dim rowView As DataRowView = TryCast(item, DataRowView)
            If index < 0 AndAlso rowView IsNot Nothing Then
                ' A view may give a committed row a new DataRowView.
                For i As Integer = 0 To _source.Count - 1
                    Dim other As DataRowView = TryCast(_source(i), DataRowView)
                    If other IsNot Nothing AndAlso other.Row Is rowView.Row Then Return i
                Next
            End If
            Return index
        End Function

        Private Sub DeleteCurrentRecord()
            Dim row As GridEXRow = TryCast(If(_view.CurrentRow Is Nothing, Nothing, _view.CurrentRow.Tag), GridEXRow)
            If row Is Nothing OrElse row.RowType <> RowType.Record OrElse _source Is Nothing Then Return
            Dim args As New RowActionCancelEventArgs(row)
            RaiseEvent DeletingRecord(Me, args)
            If args.Cancel Then Return
            Dim position As Integer = IndexOfItem(row.Item)
            If position >= 0 Then _source.RemoveAt(position)
            InvalidateData()
        End Sub

#End Region

#Region " View events "

        Private Sub OnViewCurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _view.CurrentCellChanged
            If _building Then Return
            If Not IsNewRowLine(_view.CurrentRow) Then ScheduleCommit()
            If _syncing OrElse _viewDirty OrElse _source Is Nothing Then Return
            Dim row As GridEXRow = TryCast(If(_view.CurrentRow Is Nothing, Nothing, _view.CurrentRow.Tag), GridEXRow)
            If row Is Nothing Then Return
            Dim position As Integer = Order()(row.Position)
            If _source.Position <> position Then
                _syncing = True
                Try
                    _source.Position = position
                Finally
                    _syncing = False
                End Try
            End If
        End Sub

        Private Sub OnViewCellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles _view.CellBeginEdit
            If IsNewRowLine(_view.Rows(e.RowIndex)) Then
                If _newRow Is Nothing Then
                    StartNewRow()
                    _view.Rows(e.RowIndex).SetValues(CellTexts(_newRow))
                End If
            ElseIf Not EditAllowed Then
                e.Cancel = True
            End If
        End Sub

        ''' <summary>Takes an edited cell: into the new record (and the object GetNewRow gave) or into the data source.</summary>
        Private Sub OnViewCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles _view.CellValidating
            If Not _view.IsCurrentCellInEditMode OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= _rootTable.Columns.Count Then Return
            Dim viewRow As DataGridViewRow = _view.Rows(e.RowIndex)
            Dim isNew As Boolean = IsNewRowLine(viewRow)
            Dim row As GridEXRow = If(isNew, _newRow, TryCast(viewRow.Tag, GridEXRow))
            If row Is Nothing Then Return
            Dim column As GridEXColumn = _rootTable.Columns(e.ColumnIndex)
            Dim cell As GridEXCell = row.Cells(column.Key)
            Dim text As String = Convert.ToString(e.FormattedValue)
            If text = cell.Text Then Return

            Dim prop As PropertyDescriptor = ItemProperty(column.DataMember)
            Dim value As Object
            Try
                value = ParseValue(text, If(prop Is Nothing, GetType(String), prop.PropertyType))
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is InvalidCastException
                ' Text that is no value of the field's type keeps the cell in edit.
                e.Cancel = True
                Return
            End Try

            If isNew Then
                cell.SetValue(value, FormatValue(value, column.FormatString, column.FormatMode))
                If Not _enteredKeys.Contains(column.Key) Then _enteredKeys.Add(column.Key)
                If _newRowObject IsNot Nothing Then
                    Dim target As Object = _newRowObject
                    target(column.DataMember) = value
                End If
            Else
                SetFieldValue(row.Item, column.DataMember, value)
                Dim editable As IEditableObject = TryCast(row.Item, IEditableObject)
                If editable IsNot Nothing Then editable.EndEdit()
            End If
        End Sub

        Private Sub OnViewCellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _view.CellEndEdit
            If _newRow IsNot Nothing AndAlso IsNewRowLine(_view.Rows(e.RowIndex)) AndAlso e.ColumnIndex < _newRow.Cells.Count Then
                _view.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = _newRow.Cells(e.ColumnIndex).Text
            End If
        End Sub

        ''' <summary>Leaving the new-record line with values entered adds the record.</summary>
        Private Sub ScheduleCommit()
            If _newRow Is Nothing OrElse _enteredKeys.Count = 0 OrElse _commitPending Then Return
            _commitPending = True
            If IsHandleCreated Then
                BeginInvoke(New MethodInvoker(AddressOf CommitNewRow))
            Else
                CommitNewRow()
            End If
        End Sub

        ''' <summary>Leaving the grid adds the entered record at once, before the control focused next acts.</summary>
        Private Sub OnViewLeave(ByVal sender As Object, ByVal e As EventArgs) Handles _view.Leave
            If _newRow Is Nothing Then Return
            _view.EndEdit()
            CommitNewRow()
        End Sub

        Private Sub OnViewKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _view.KeyDown
            If _view.IsCurrentCellInEditMode Then Return
            If e.KeyCode = Keys.Delete AndAlso AllowDelete = InheritableBoolean.True Then
                e.Handled = True
                DeleteCurrentRecord()
            ElseIf e.KeyCode = Keys.Escape AndAlso _newRow IsNot Nothing AndAlso IsNewRowLine(_view.CurrentRow) Then
                e.Handled = True
                CancelNewRow()
                InvalidateView()
            End If
        End Sub

        Private Sub OnViewCellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _view.CellDoubleClick
            If e.RowIndex < 0 OrElse e.RowIndex >= _view.Rows.Count Then Return
            Dim row As GridEXRow = TryCast(_view.Rows(e.RowIndex).Tag, GridEXRow)
            If row IsNot Nothing Then RaiseEvent RowDoubleClick(Me, New RowActionEventArgs(row))
        End Sub

        Private Sub OnViewColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles _view.ColumnWidthChanged
            SyncTotals()
        End Sub

        Private Sub OnViewScroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles _view.Scroll
            If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then SyncTotals()
        End Sub

        Private Sub OnViewSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _view.SizeChanged
            SyncTotals()
        End Sub

        Private Sub OnTotalsSelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _totalsView.SelectionChanged
            _totalsView.ClearSelection()
        End Sub

#End Region

#Region " Source events "

        Private Sub OnSourceListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles _source.ListChanged
            InvalidateData()
        End Sub

        Private Sub OnSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _source.DataSourceChanged, _source.DataMemberChanged
            CancelNewRow()
            InvalidateData()
        End Sub

        Private Sub OnSourcePositionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _source.PositionChanged
            If Not _syncing Then SyncSelection()
        End Sub

#End Region

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            If _viewDirty Then InvalidateView()
        End Sub

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If _viewDirty Then InvalidateView()
            ' A view built while hidden has not lined its total row up with its columns yet.
            SyncTotals()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _source = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
