' Stand-in for the StrataFrame business layer: the base class of business objects. Rows are held
' in a DataTable read from and written to the data source through the Jet engine stand-in.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Globalization
Imports MicroFour.StrataFrame.Data

Namespace MicroFour.StrataFrame.Business

    ''' <summary>
    ''' Base of every business object: one table's rows, the current row, navigation, rules,
    ''' add / edit / undo / delete and save against the data source.
    ''' </summary>
    <DefaultEvent("Navigated")> _
    Public Class BusinessLayer
        Inherits Component
        Implements INotifyPropertyChanged

#Region " Private Storage "
        Private ReadOnly _table As New DataTable()
        Private _rowIndex As Integer = -1
        Private _editingState As BusinessEditingState = BusinessEditingState.Idle
        Private _isDirty As Boolean
        Private _updating As Integer
        Private _nextTemporaryKey As Integer = -1
        Private _dataSourceColumns As List(Of String)
        Private ReadOnly _brokenRules As New BrokenRules()
        Private _dataSourceKey As String = ""
        Private _setDirtyOnEdit As Boolean
        Private _primaryKeyIsAutoIncremented As Boolean = True
        Private _primaryKeyIsUpdatable As Boolean
        Private _allowNullValuesOnNewRow As Boolean
#End Region

#Region " Events "
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        Public Event Navigated As NavigatedEventHandler
        Public Event IsDirtyChanged As EventHandler
        Public Event EditingStateChanged As EventHandler
        Public Event BeforeSave As BeforeSaveEventHandler
        Public Event AfterSave As AfterSaveEventHandler
        Public Event BeforeDelete As BeforeDeleteEventHandler
        Public Event AfterDelete As AfterDeleteEventHandler
        Public Event SetDefaultValues As SetDefaultValuesEventHandler
        Public Event AfterAddNew As AfterAddNewEventHandler
        Public Event ParentFormLoading As ParentFormLoadingEventHandler
        ''' <summary>
        ''' Raised by CheckRulesOnRow(True) when rules are broken, so a form can show them. With no
        ''' handler a message box shows them.
        ''' </summary>
        Public Event BrokenRulesAlert As EventHandler

        ' Bracket bulk changes of the table (fills, copies), for the binding source.
        Friend Event DataLoading As EventHandler
        Friend Event DataLoaded As EventHandler
#End Region

#Region " Constructors "
        Public Sub New()
            MyBase.New()
            AddHandler _table.ColumnChanged, AddressOf OnTableColumnChanged
            AddHandler _table.RowChanged, AddressOf OnTableRowChanged
            AddHandler _table.RowDeleted, AddressOf OnTableRowChanged
            AddHandler _table.TableCleared, AddressOf OnTableCleared
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub
#End Region

#Region " Table Description (overridden by each business object) "
        <Browsable(False)> _
        Public Overridable ReadOnly Property TableName() As String
            Get
                Return ""
            End Get
        End Property

        <Browsable(False)> _
        Public Overridable ReadOnly Property PrimaryKeyField() As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Key of the data source in DataLayer.DataSources ("" by default).
        ''' </summary>
        Public Property DataSourceKey() As String
            Get
                Return _dataSourceKey
            End Get
            Set(ByVal value As String)
                _dataSourceKey = If(value, "")
                _dataSourceColumns = Nothing
            End Set
        End Property
#End Region

#Region " Designer Properties "
        Public Property ParentContainer As ContainerControl

        Public Property SynchronizingObject As ISynchronizeInvoke

        Public Property IncludeInFormSave As Boolean = True

        Public Property IncludeInFormAdd As Boolean = True

        Public Property IncludeInFormEdit As Boolean = True

        Public Property IncludeInFormDelete As Boolean = True

        Public Property IncludeInFormNavigate As Boolean = True

        Public Property IncludeInFormUndo As Boolean = True

        ''' <summary>
        ''' When True, Edit marks the current row as changed.
        ''' </summary>
        Public Property SetDirtyOnEdit() As Boolean
            Get
                Return _setDirtyOnEdit
            End Get
            Set(ByVal value As Boolean)
                _setDirtyOnEdit = value
            End Set
        End Property

        ''' <summary>
        ''' When True, inserts leave out the key and read it back with SELECT @@IDENTITY.
        ''' </summary>
        Public Property PrimaryKeyIsAutoIncremented() As Boolean
            Get
                Return _primaryKeyIsAutoIncremented
            End Get
            Set(ByVal value As Boolean)
                _primaryKeyIsAutoIncremented = value
            End Set
        End Property

        ''' <summary>
        ''' When True, updates also write a changed key.
        ''' </summary>
        Public Property PrimaryKeyIsUpdatable() As Boolean
            Get
                Return _primaryKeyIsUpdatable
            End Get
            Set(ByVal value As Boolean)
                _primaryKeyIsUpdatable = value
            End Set
        End Property

        ''' <summary>
        ''' When False, a new row starts with empty values ("", 0, False) instead of nulls.
        ''' </summary>
        Public Property AllowNullValuesOnNewRow() As Boolean
            Get
                Return _allowNullValuesOnNewRow
            End Get
            Set(ByVal value As Boolean)
                _allowNullValuesOnNewRow = value
            End Set
        End Property

        Public Property DeleteChildrenConfirmed As Boolean

        ''' <summary>
        ''' When True, bound controls are read-only while the object is Idle.
        ''' </summary>
        Public Property ManageUIReadOnlyState As Boolean = True
#End Region

#Region " Rows "
        ''' <summary>
        ''' The rows. The same instance for the object's life; fills clear and reload it. It has
        ''' the table's columns from the first use on (once the data source is registered).
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property CurrentDataTable() As DataTable
            Get
                EnsureSchema(False)
                Return _table
            End Get
        End Property

        ''' <summary>
        ''' The rows in navigation order (the table's default view).
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property CurrentView() As DataView
            Get
                Return _table.DefaultView
            End Get
        End Property

        <Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return _table.DefaultView.Count
            End Get
        End Property

        <Browsable(False)> _
        Public ReadOnly Property RowCount() As Integer
            Get
                Return Count
            End Get
        End Property

        <Browsable(False)> _
        Public Property CurrentRowIndex() As Integer
            Get
                ClampRowIndex()
                Return _rowIndex
            End Get
            Set(ByVal value As Integer)
                MoveAbsolute(value)
            End Set
        End Property

        <Browsable(False)> _
        Public ReadOnly Property CurrentRow() As DataRow
            Get
                ClampRowIndex()
                If _rowIndex < 0 Then Return Nothing
                Return _table.DefaultView(_rowIndex).Row
            End Get
        End Property

        ''' <summary>
        ''' A field of the current row. Reading with no current row gives Nothing; writing with no
        ''' row starts a new one. Nothing and "" (for a non-text column) are stored as null.
        ''' </summary>
        Default Public Property Item(ByVal fieldName As String) As Object
            Get
                Dim row As DataRow = CurrentRow
                If row Is Nothing Then Return Nothing
                Return row(fieldName)
            End Get
            Set(ByVal value As Object)
                Dim row As DataRow = CurrentRow
                If row Is Nothing Then
                    NewRowCore(False)
                    row = CurrentRow
                End If
                Dim column As DataColumn = _table.Columns(fieldName)
                If column Is Nothing Then Throw New ArgumentException("The field '" & fieldName & "' is not in " & TableName & ".", "fieldName")
                Dim stored As Object = ToColumnValue(value, column)
                If Not Object.Equals(row(column), stored) Then row(column) = stored
            End Set
        End Property

        ''' <summary>
        ''' The field names (the table's columns).
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property AllFieldsList() As List(Of String)
            Get
                EnsureSchema()
                Return _table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList()
            End Get
        End Property

        ''' <summary>
        ''' The names of the bindable fields.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property IBOProperties() As List(Of String)
            Get
                Return AllFieldsList
            End Get
        End Property

        ''' <summary>
        ''' True while any row is added, changed or deleted and not saved.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property IsDirty() As Boolean
            Get
                For Each row As DataRow In _table.Rows
                    If row.RowState <> DataRowState.Unchanged AndAlso row.RowState <> DataRowState.Detached Then Return True
                Next
                Return False
            End Get
        End Property

        <Browsable(False)> _
        Public ReadOnly Property EditingState() As BusinessEditingState
            Get
                Return _editingState
            End Get
        End Property

        <Browsable(False)> _
        Public ReadOnly Property BrokenRules() As BrokenRules
            Get
                Return _brokenRules
            End Get
        End Property
#End Region

#Region " Data Access "
        ''' <summary>
        ''' Clears the table and loads the rows of the query (values for the ? marks in order).
        ''' </summary>
        Protected Sub FillDataTable(ByVal sql As String, ByVal ParamArray parameters() As Object)
            BeginBulkChange()
            Try
                Using connection As DbConnection = OpenConnection()
                    Using command As DbCommand = CreateCommand(connection, sql, parameters)
                        Using reader As DbDataReader = command.ExecuteReader()
                            LoadRows(reader, True)
                        End Using
                    End Using
                End Using
            Finally
                EndBulkChange()
            End Try
            _rowIndex = If(Count > 0, 0, -1)
            SetEditingState(BusinessEditingState.Idle)
            UpdateIsDirty()
            OnNavigated()
        End Sub

        ''' <summary>
        ''' Fills from a browse dialog's query (its table defaults to this object's table).
        ''' </summary>
        Public Sub FillByQuery(ByVal query As QueryInformation)
            If String.IsNullOrEmpty(query.TableName) Then query.TableName = TableName
            Dim parameters As New List(Of Object)
            Dim sql As String = query.BuildSelect(parameters)
            FillDataTable(sql, parameters.ToArray())
        End Sub

        ''' <summary>
        ''' Runs a query and returns its rows in a new table (this object's rows are untouched).
        ''' </summary>
        Protected Function GetDataTable(ByVal sql As String, ByVal ParamArray parameters() As Object) As DataTable
            Dim result As New DataTable(TableName)
            ' No constraints: a column of the query may hold nulls where its source column holds
            ' none (an outer join).
            Dim holder As New DataSet()
            holder.EnforceConstraints = False
            holder.Tables.Add(result)
            Using connection As DbConnection = OpenConnection()
                Using command As DbCommand = CreateCommand(connection, sql, parameters)
                    Using reader As DbDataReader = command.ExecuteReader()
                        result.Load(reader)
                    End Using
                End Using
            End Using
            Return result
        End Function

        Protected Function ExecuteScalar(ByVal sql As String, ByVal ParamArray parameters() As Object) As Object
            Using connection As DbConnection = OpenConnection()
                Using command As DbCommand = CreateCommand(connection, sql, parameters)
                    Return command.ExecuteScalar()
                End Using
            End Using
        End Function

        Protected Function ExecuteNonQuery(ByVal sql As String, ByVal ParamArray parameters() As Object) As Integer
            Using connection As DbConnection = OpenConnection()
                Using command As DbCommand = CreateCommand(connection, sql, parameters)
                    Return command.ExecuteNonQuery()
                End Using
            End Using
        End Function

        Private Function OpenConnection() As DbConnection
            Dim connection As DbConnection = DataLayer.DataSources(_dataSourceKey).CreateConnection()
            connection.Open()
            Return connection
        End Function

        Private Shared Function CreateCommand(ByVal connection As DbConnection, ByVal sql As String, ByVal parameters As IEnumerable(Of Object), Optional ByVal transaction As DbTransaction = Nothing) As DbCommand
            Dim command As DbCommand = connection.CreateCommand()
            command.CommandText = sql
            If transaction IsNot Nothing Then command.Transaction = transaction
            If parameters IsNot Nothing Then
                For Each value As Object In parameters
                    Dim parameter As DbParameter = command.CreateParameter()
                    parameter.Value = ToParameterValue(value)
                    command.Parameters.Add(parameter)
                Next
            End If
            Return command
        End Function

        Private Shared Function ToParameterValue(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is [Enum] Then Return Convert.ToInt64(value, CultureInfo.InvariantCulture)
            Return value
        End Function

        ''' <summary>
        ''' Loads the reader's rows; columns the table lacks are added.
        ''' </summary>
        Private Sub LoadRows(ByVal reader As DbDataReader, ByVal clearFirst As Boolean)
            If String.IsNullOrEmpty(_table.TableName) Then _table.TableName = TableName
            _table.BeginLoadData()
            Try
                If clearFirst Then _table.Clear()
                Dim columns(reader.FieldCount - 1) As DataColumn
                For i As Integer = 0 To reader.FieldCount - 1
                    Dim name As String = reader.GetName(i)
                    If Array.Exists(columns, Function(c) c IsNot Nothing AndAlso String.Equals(c.ColumnName, name, StringComparison.OrdinalIgnoreCase)) Then Continue For
                    Dim column As DataColumn = _table.Columns(name)
                    If column Is Nothing Then
                        Dim fieldType As Type = Nothing
                        Try
                            fieldType = reader.GetFieldType(i)
                        Catch ex As Exception
                        End Try
                        If fieldType Is Nothing OrElse fieldType Is GetType(DBNull) Then fieldType = GetType(Object)
                        column = _table.Columns.Add(name, fieldType)
                    End If
                    columns(i) = column
                Next
                While reader.Read()
                    Dim row As DataRow = _table.NewRow()
                    For i As Integer = 0 To columns.Length - 1
                        If columns(i) IsNot Nothing Then row(columns(i)) = ToColumnValue(reader.GetValue(i), columns(i))
                    Next
                    _table.Rows.Add(row)
                End While
            Finally
                _table.EndLoadData()
            End Try
            _table.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Reads the columns of the table from the data source when the table has none yet.
        ''' </summary>
        Private Sub EnsureSchema(Optional ByVal throwOnError As Boolean = True)
            If _table.Columns.Count > 0 OrElse String.IsNullOrEmpty(TableName) Then Return
            If Not throwOnError Then
                If Not DataLayer.DataSources.Contains(_dataSourceKey) Then Return
                Try
                    EnsureSchema(True)
                Catch ex As Exception
                    ' Left without columns; the first fill or add brings them.
                End Try
                Return
            End If
            BeginBulkChange()
            Try
                Using connection As DbConnection = OpenConnection()
                    Using command As DbCommand = CreateCommand(connection, "SELECT * FROM [" & TableName & "] WHERE 1=0", Nothing)
                        Using reader As DbDataReader = command.ExecuteReader()
                            LoadRows(reader, False)
                        End Using
                    End Using
                End Using
            Finally
                EndBulkChange()
            End Try
        End Sub

        ''' <summary>
        ''' The columns of the table in the data source (fills may add other columns).
        ''' </summary>
        Private Function GetDataSourceColumns(ByVal connection As DbConnection, ByVal transaction As DbTransaction) As List(Of String)
            If _dataSourceColumns Is Nothing Then
                Dim names As New List(Of String)
                Using command As DbCommand = CreateCommand(connection, "SELECT * FROM [" & TableName & "] WHERE 1=0", Nothing, transaction)
                    Using reader As DbDataReader = command.ExecuteReader()
                        For i As Integer = 0 To reader.FieldCount - 1
                            names.Add(reader.GetName(i))
                        Next
                    End Using
                End Using
                _dataSourceColumns = names
            End If
            Return _dataSourceColumns
        End Function

        ''' <summary>
        ''' Converts a value for a column: Nothing, and "" for a non-text column, become null.
        ''' </summary>
        Private Shared Function ToColumnValue(ByVal value As Object, ByVal column As DataColumn) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then Return DBNull.Value
            Dim target As Type = column.DataType
            If target Is GetType(Object) OrElse target.IsInstanceOfType(value) Then Return value
            If TypeOf value Is String AndAlso target IsNot GetType(String) AndAlso CStr(value).Trim().Length = 0 Then Return DBNull.Value
            If target Is GetType(Boolean) AndAlso TypeOf value Is String Then
                Dim number As Double
                If Double.TryParse(CStr(value), NumberStyles.Any, CultureInfo.InvariantCulture, number) Then Return number <> 0
            End If
            If target Is GetType(DateTime) AndAlso TypeOf value Is String Then
                Dim parsed As DateTime
                If DateTime.TryParse(CStr(value), CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then Return parsed
                Return DateTime.Parse(CStr(value), CultureInfo.CurrentCulture)
            End If
            If TypeOf value Is [Enum] Then value = Convert.ToInt64(value, CultureInfo.InvariantCulture)
            Return Convert.ChangeType(value, target, CultureInfo.InvariantCulture)
        End Function
#End Region

#Region " Navigation "
        Public Function MoveAbsolute(ByVal rowIndex As Integer) As Boolean
            If rowIndex < 0 OrElse rowIndex >= Count Then Return False
            _rowIndex = rowIndex
            OnNavigated()
            Return True
        End Function

        Public Function MoveFirst() As Boolean
            Return MoveAbsolute(0)
        End Function

        Public Function MovePrior() As Boolean
            Return MoveAbsolute(CurrentRowIndex - 1)
        End Function

        Public Function MoveNext() As Boolean
            Return MoveAbsolute(CurrentRowIndex + 1)
        End Function

        Public Function MoveLast() As Boolean
            Return MoveAbsolute(Count - 1)
        End Function

        ''' <summary>
        ''' Moves to the row with the key; False (and no move) when no row has it.
        ''' </summary>
        Public Function NavigateToPrimaryKey(ByVal primaryKey As Object) As Boolean
            Dim index As Integer = IndexOfPrimaryKey(primaryKey)
            If index < 0 Then Return False
            Return MoveAbsolute(index)
        End Function

        ''' <summary>
        ''' Visits each row in turn, this object standing on it; the current row is put back after.
        ''' </summary>
        Public Iterator Function GetEnumerable() As IEnumerable
            Dim savedIndex As Integer = _rowIndex
            Try
                For i As Integer = 0 To Count - 1
                    _rowIndex = i
                    Yield Me
                Next
            Finally
                _rowIndex = savedIndex
            End Try
        End Function

        Private Function IndexOfPrimaryKey(ByVal primaryKey As Object) As Integer
            If String.IsNullOrEmpty(PrimaryKeyField) OrElse Not _table.Columns.Contains(PrimaryKeyField) Then Return -1
            If primaryKey Is Nothing OrElse primaryKey Is DBNull.Value Then Return -1
            Dim column As DataColumn = _table.Columns(PrimaryKeyField)
            Dim wanted As Object
            Try
                wanted = ToColumnValue(primaryKey, column)
            Catch ex As Exception
                Return -1
            End Try
            Dim view As DataView = _table.DefaultView
            For i As Integer = 0 To view.Count - 1
                If Object.Equals(view(i).Row(column), wanted) Then Return i
            Next
            Return -1
        End Function

        Private Function IndexOfRow(ByVal row As DataRow) As Integer
            Dim view As DataView = _table.DefaultView
            For i As Integer = 0 To view.Count - 1
                If view(i).Row Is row Then Return i
            Next
            Return -1
        End Function

        Private Sub ClampRowIndex()
            Dim rows As Integer = _table.DefaultView.Count
            If _rowIndex >= rows Then _rowIndex = rows - 1
            If _rowIndex < 0 AndAlso rows > 0 Then _rowIndex = 0
        End Sub

        ''' <summary>
        ''' Tells bound controls to re-read every field and raises Navigated.
        ''' </summary>
        Protected Overridable Sub OnNavigated()
            ClampRowIndex()
            RaisePropertyChanged("")
            RaiseEvent Navigated(New NavigatedEventArgs(_rowIndex))
        End Sub
#End Region

#Region " Add / Edit / Undo / Clear "
        ''' <summary>
        ''' Adds a new row, makes it current and starts adding.
        ''' </summary>
        Public Sub Add()
            NewRowCore(True)
            SetEditingState(BusinessEditingState.Adding)
        End Sub

        ''' <summary>
        ''' Adds a new row and makes it current (the editing state is kept).
        ''' </summary>
        Public Sub NewRow()
            NewRowCore(True)
        End Sub

        ''' <summary>
        ''' Adds a new row as Add does and returns this object, standing on it.
        ''' </summary>
        Public Function AddNew() As Object
            Add()
            Return Me
        End Function

        Private Sub NewRowCore(ByVal raiseEvents As Boolean)
            EnsureSchema()
            Dim row As DataRow = _table.NewRow()
            Dim keyColumn As DataColumn = Nothing
            If Not String.IsNullOrEmpty(PrimaryKeyField) Then keyColumn = _table.Columns(PrimaryKeyField)
            If Not _allowNullValuesOnNewRow Then
                For Each column As DataColumn In _table.Columns
                    If column IsNot keyColumn Then row(column) = EmptyValue(column.DataType)
                Next
            End If
            If raiseEvents AndAlso keyColumn IsNot Nothing AndAlso _primaryKeyIsAutoIncremented AndAlso IsNumericType(keyColumn.DataType) Then
                ' Stands for the key until the insert reads the real one back. A row made only to
                ' hold values set on an empty object gets none, so a copy of its fields carries no
                ' temporary key.
                row(keyColumn) = Convert.ChangeType(_nextTemporaryKey, keyColumn.DataType, CultureInfo.InvariantCulture)
                _nextTemporaryKey -= 1
            End If
            _updating += 1
            Try
                _table.Rows.Add(row)
            Finally
                _updating -= 1
            End Try
            _rowIndex = IndexOfRow(row)
            If raiseEvents Then
                OnSetDefaultValues()
                RaiseEvent SetDefaultValues()
            End If
            UpdateIsDirty()
            OnNavigated()
            If raiseEvents Then RaiseEvent AfterAddNew(EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Sets the defaults of a new row; raised before the SetDefaultValues event.
        ''' </summary>
        Protected Overridable Sub OnSetDefaultValues()
        End Sub

        ''' <summary>
        ''' Starts editing the current row.
        ''' </summary>
        Public Sub Edit()
            Dim row As DataRow = CurrentRow
            If row Is Nothing Then Return
            If _setDirtyOnEdit AndAlso row.RowState = DataRowState.Unchanged Then row.SetModified()
            SetEditingState(BusinessEditingState.Editing)
            UpdateIsDirty()
        End Sub

        ''' <summary>
        ''' Rolls back unsaved changes (a new row goes away) and returns to Idle.
        ''' </summary>
        Public Sub Undo(Optional ByVal undoType As BusinessUndoType = BusinessUndoType.AllRows)
            _updating += 1
            Try
                If undoType = BusinessUndoType.CurrentRowOnly Then
                    Dim row As DataRow = CurrentRow
                    If row IsNot Nothing Then
                        row.CancelEdit()
                        row.RejectChanges()
                    End If
                Else
                    For Each row As DataRow In _table.Rows
                        row.CancelEdit()
                    Next
                    _table.RejectChanges()
                End If
            Finally
                _updating -= 1
            End Try
            SetEditingState(BusinessEditingState.Idle)
            UpdateIsDirty()
            OnNavigated()
        End Sub

        ''' <summary>
        ''' Ends the pending edit of the current row and returns this object.
        ''' </summary>
        Public Function AcceptChanges() As Object
            Dim row As DataRow = CurrentRow
            If row IsNot Nothing Then row.EndEdit()
            Return Me
        End Function

        ''' <summary>
        ''' Drops the pending (BeginEdit) values of the current row and returns this object.
        ''' </summary>
        Public Function CancelEdit(Optional ByVal rowIndex As Integer = 0) As Object
            Dim row As DataRow = CurrentRow
            If row IsNot Nothing Then row.CancelEdit()
            Return Me
        End Function

        ''' <summary>
        ''' Removes every row (nothing is deleted in the data source).
        ''' </summary>
        Public Sub Clear()
            BeginBulkChange()
            Try
                _table.Clear()
            Finally
                EndBulkChange()
            End Try
            _rowIndex = -1
            SetEditingState(BusinessEditingState.Idle)
            UpdateIsDirty()
            OnNavigated()
        End Sub

        Private Sub SetEditingState(ByVal state As BusinessEditingState)
            If _editingState = state Then Return
            _editingState = state
            RaiseEvent EditingStateChanged(Me, EventArgs.Empty)
        End Sub

        Private Shared Function IsNumericType(ByVal type As Type) As Boolean
            Select Case Type.GetTypeCode(type)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, _
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        Private Shared Function EmptyValue(ByVal type As Type) As Object
            If type Is GetType(String) Then Return ""
            If type Is GetType(Boolean) Then Return False
            If IsNumericType(type) Then Return Convert.ChangeType(0, type, CultureInfo.InvariantCulture)
            Return DBNull.Value
        End Function
#End Region

#Region " Refresh "
        ''' <summary>
        ''' Tells bound controls to re-read every field.
        ''' </summary>
        Public Overloads Sub Refresh()
            ClampRowIndex()
            RaisePropertyChanged("")
        End Sub

        ''' <summary>
        ''' Tells bound controls to re-read one field.
        ''' </summary>
        Public Overloads Sub Refresh(ByVal fieldName As String)
            RaisePropertyChanged(fieldName)
        End Sub

        ''' <summary>
        ''' Tells a bound control (anything with a BindingField property) to re-read its field.
        ''' </summary>
        Public Overloads Sub Refresh(ByVal boundControl As Object)
            If boundControl Is Nothing Then Return
            If TypeOf boundControl Is String Then
                Refresh(CStr(boundControl))
                Return
            End If
            Dim bindingField As System.Reflection.PropertyInfo = boundControl.GetType().GetProperty("BindingField")
            If bindingField Is Nothing Then Return
            Dim fieldName As String = TryCast(bindingField.GetValue(boundControl, Nothing), String)
            If Not String.IsNullOrEmpty(fieldName) Then RaisePropertyChanged(fieldName)
        End Sub

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
#End Region

#Region " Rules "
        ''' <summary>
        ''' Checks the rules of the current row; True when none is broken. With showAlert the
        ''' broken rules are shown (BrokenRulesAlert, or a message box with no handler).
        ''' </summary>
        Public Function CheckRulesOnRow(Optional ByVal showAlert As Boolean = False) As Boolean
            _brokenRules.Clear()
            Dim row As DataRow = CurrentRow
            If row Is Nothing Then Return True
            CheckRulesOnCurrentRow(New CheckRulesEventArgs(row))
            If _brokenRules.Count = 0 Then Return True
            If showAlert Then
                If BrokenRulesAlertEvent IsNot Nothing Then
                    RaiseEvent BrokenRulesAlert(Me, EventArgs.Empty)
                Else
                    MessageBox.Show(_brokenRules.ToMessageText(), "Broken Rules", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' The business object's rules for the current row; it calls AddBrokenRule for each one
        ''' broken.
        ''' </summary>
        Protected Overridable Sub CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
        End Sub

        Protected Sub AddBrokenRule(ByVal fieldName As String, ByVal message As String)
            _brokenRules.Add(New BrokenRule(fieldName, message))
        End Sub
#End Region

#Region " Save / Delete "
        ''' <summary>
        ''' Writes added, changed and deleted rows to the data source. BeforeSave may cancel; rows
        ''' that break a rule stop the save; AfterSave follows a successful save only.
        ''' </summary>
        Public Function Save() As SaveUndoResult
            If Not IsDirty Then
                SetEditingState(BusinessEditingState.Idle)
                Return SaveUndoResult.Success
            End If

            Dim beforeArgs As New BeforeSaveUndoEventArgs()
            RaiseEvent BeforeSave(beforeArgs)
            If beforeArgs.Cancel Then Return SaveUndoResult.AbortedByBeforeEvent

            For Each row As DataRow In _table.Rows
                row.EndEdit()
            Next
            If Not CheckRulesOnChangedRows() Then Return SaveUndoResult.FailedBrokenRules

            Dim changedRows As List(Of DataRow) = _table.Rows.Cast(Of DataRow)().Where(Function(r) r.RowState = DataRowState.Added OrElse r.RowState = DataRowState.Modified OrElse r.RowState = DataRowState.Deleted).ToList()
            Dim newKeys As New Dictionary(Of DataRow, Object)
            Using connection As DbConnection = OpenConnection()
                Using transaction As DbTransaction = connection.BeginTransaction()
                    Dim columns As List(Of String) = GetDataSourceColumns(connection, transaction)
                    For Each row As DataRow In changedRows
                        Select Case row.RowState
                            Case DataRowState.Deleted
                                DeleteFromDataSource(connection, transaction, row(PrimaryKeyField, DataRowVersion.Original))
                            Case DataRowState.Added
                                Dim newKey As Object = InsertRow(connection, transaction, row, columns)
                                If newKey IsNot Nothing Then newKeys(row) = newKey
                            Case DataRowState.Modified
                                UpdateRow(connection, transaction, row, columns)
                        End Select
                    Next
                    transaction.Commit()
                End Using
            End Using

            _updating += 1
            Try
                For Each pair As KeyValuePair(Of DataRow, Object) In newKeys
                    Dim column As DataColumn = _table.Columns(PrimaryKeyField)
                    pair.Key(column) = ToColumnValue(pair.Value, column)
                Next
                _table.AcceptChanges()
            Finally
                _updating -= 1
            End Try
            UpdateIsDirty()
            OnNavigated()
            ' AfterSave handlers still see the editing state the save ended (Adding or Editing).
            RaiseEvent AfterSave(New AfterSaveUndoEventArgs(SaveUndoResult.Success))
            SetEditingState(BusinessEditingState.Idle)
            Return SaveUndoResult.Success
        End Function

        ''' <summary>
        ''' Checks the rules of every added or changed row; False at the first row that breaks one.
        ''' </summary>
        Private Function CheckRulesOnChangedRows() As Boolean
            Dim savedIndex As Integer = _rowIndex
            Try
                Dim view As DataView = _table.DefaultView
                For i As Integer = 0 To view.Count - 1
                    Dim state As DataRowState = view(i).Row.RowState
                    If state = DataRowState.Added OrElse state = DataRowState.Modified Then
                        _rowIndex = i
                        _brokenRules.Clear()
                        CheckRulesOnCurrentRow(New CheckRulesEventArgs(view(i).Row))
                        If _brokenRules.Count > 0 Then Return False
                    End If
                Next
                Return True
            Finally
                _rowIndex = savedIndex
            End Try
        End Function

        Private Function InsertRow(ByVal connection As DbConnection, ByVal transaction As DbTransaction, ByVal row As DataRow, ByVal columns As List(Of String)) As Object
            Dim names As New List(Of String)
            Dim values As New List(Of Object)
            ' An autoincremented key is left out unless code set a real (not temporary) value.
            Dim readKeyBack As Boolean = False
            If _primaryKeyIsAutoIncremented AndAlso Not String.IsNullOrEmpty(PrimaryKeyField) AndAlso _table.Columns.Contains(PrimaryKeyField) Then
                Dim key As Object = row(PrimaryKeyField)
                readKeyBack = key Is DBNull.Value OrElse (IsNumericType(key.GetType()) AndAlso Convert.ToDecimal(key, CultureInfo.InvariantCulture) < 0D)
            End If
            For Each name As String In columns
                If Not _table.Columns.Contains(name) Then Continue For
                If readKeyBack AndAlso String.Equals(name, PrimaryKeyField, StringComparison.OrdinalIgnoreCase) Then Continue For
                ' Null values are left out so the data file's defaults apply.
                If row(name) Is DBNull.Value Then Continue For
                names.Add("[" & name & "]")
                values.Add(row(name))
            Next
            Dim sql As String
            If names.Count = 0 Then
                sql = "INSERT INTO [" & TableName & "] DEFAULT VALUES"
            Else
                sql = "INSERT INTO [" & TableName & "] (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", names.Select(Function(n) "?")) & ")"
            End If
            Using command As DbCommand = CreateCommand(connection, sql, values, transaction)
                command.ExecuteNonQuery()
            End Using
            If readKeyBack Then
                Using command As DbCommand = CreateCommand(connection, "SELECT @@IDENTITY", Nothing, transaction)
                    Return command.ExecuteScalar()
                End Using
            End If
            Return Nothing
        End Function

        Private Sub UpdateRow(ByVal connection As DbConnection, ByVal transaction As DbTransaction, ByVal row As DataRow, ByVal columns As List(Of String))
            RequirePrimaryKey()
            Dim assignments As New List(Of String)
            Dim values As New List(Of Object)
            For Each name As String In columns
                If Not _table.Columns.Contains(name) Then Continue For
                If Not _primaryKeyIsUpdatable AndAlso String.Equals(name, PrimaryKeyField, StringComparison.OrdinalIgnoreCase) Then Continue For
                If Object.Equals(row(name, DataRowVersion.Current), row(name, DataRowVersion.Original)) Then Continue For
                assignments.Add("[" & name & "] = ?")
                values.Add(row(name))
            Next
            If assignments.Count = 0 Then Return
            values.Add(row(PrimaryKeyField, DataRowVersion.Original))
            Dim sql As String = "UPDATE [" & TableName & "] SET " & String.Join(", ", assignments) & " WHERE [" & PrimaryKeyField & "] = ?"
            Using command As DbCommand = CreateCommand(connection, sql, values, transaction)
                command.ExecuteNonQuery()
            End Using
        End Sub

        Private Function DeleteFromDataSource(ByVal connection As DbConnection, ByVal transaction As DbTransaction, ByVal primaryKey As Object) As Integer
            RequirePrimaryKey()
            Using command As DbCommand = CreateCommand(connection, "DELETE FROM [" & TableName & "] WHERE [" & PrimaryKeyField & "] = ?", New Object() {primaryKey}, transaction)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Private Sub RequirePrimaryKey()
            If String.IsNullOrEmpty(PrimaryKeyField) OrElse Not _table.Columns.Contains(PrimaryKeyField) Then
                Throw New InvalidOperationException(Me.GetType().Name & " has no primary key field to update or delete rows of " & TableName & ".")
            End If
        End Sub

        ''' <summary>
        ''' Deletes the current row: BeforeDelete may cancel (nothing is deleted); otherwise the row
        ''' is deleted from the data source at once (or only marked, to go with the next Save) and
        ''' AfterDelete follows. True when a row was deleted.
        ''' </summary>
        Public Function DeleteCurrentRow(Optional ByVal onlyMarkAsDeleted As Boolean = False) As Boolean
            Dim row As DataRow = CurrentRow
            If row Is Nothing Then Return False

            Dim beforeArgs As New BeforeDeleteEventArgs()
            RaiseEvent BeforeDelete(beforeArgs)
            If beforeArgs.Cancel Then Return False
            If row.RowState = DataRowState.Detached OrElse row.RowState = DataRowState.Deleted Then Return False

            Dim primaryKey As Object = Nothing
            If Not String.IsNullOrEmpty(PrimaryKeyField) AndAlso _table.Columns.Contains(PrimaryKeyField) Then primaryKey = row(PrimaryKeyField)

            _updating += 1
            Try
                If onlyMarkAsDeleted OrElse row.RowState = DataRowState.Added Then
                    row.Delete()
                Else
                    Using connection As DbConnection = OpenConnection()
                        DeleteFromDataSource(connection, Nothing, row(PrimaryKeyField, DataRowVersion.Original))
                    End Using
                    row.Delete()
                    row.AcceptChanges()
                End If
            Finally
                _updating -= 1
            End Try
            UpdateIsDirty()
            OnNavigated()
            RaiseEvent AfterDelete(New AfterDeleteEventArgs(primaryKey))
            Return True
        End Function
#End Region

#Region " Copies "
        ''' <summary>
        ''' Takes the rows of another business object (its view or its whole table), clearing this
        ''' one's first or appending. The current row stays on the same key when it can.
        ''' </summary>
        Public Sub CopyDataFrom(ByVal source As BusinessLayer, ByVal copyType As BusinessCloneDataType)
            Dim currentKey As Object = Nothing
            If Not String.IsNullOrEmpty(PrimaryKeyField) AndAlso CurrentRow IsNot Nothing AndAlso _table.Columns.Contains(PrimaryKeyField) Then currentKey = CurrentRow(PrimaryKeyField)

            Dim fromView As Boolean = (copyType = BusinessCloneDataType.ClearAndFillFromDefaultView OrElse copyType = BusinessCloneDataType.AppendDataToTableFromDefaultView)
            Dim clearFirst As Boolean = (copyType = BusinessCloneDataType.ClearAndFillFromDefaultView OrElse copyType = BusinessCloneDataType.ClearAndFillFromCompleteTable)
            Dim rows As List(Of DataRow)
            If fromView Then
                rows = source.CurrentDataTable.DefaultView.Cast(Of DataRowView)().Select(Function(v) v.Row).ToList()
            Else
                rows = source.CurrentDataTable.Rows.Cast(Of DataRow)().ToList()
            End If

            BeginBulkChange()
            Try
                If clearFirst Then _table.Clear()
                For Each column As DataColumn In source.CurrentDataTable.Columns
                    If Not _table.Columns.Contains(column.ColumnName) Then _table.Columns.Add(column.ColumnName, column.DataType)
                Next
                For Each row As DataRow In rows
                    _table.ImportRow(row)
                Next
            Finally
                EndBulkChange()
            End Try

            Dim index As Integer = IndexOfPrimaryKey(currentKey)
            _rowIndex = If(index >= 0, index, If(Count > 0, 0, -1))
            UpdateIsDirty()
            OnNavigated()
        End Sub

        ''' <summary>
        ''' A new object of the same kind holding a copy of every row, on the same current row.
        ''' </summary>
        Public Function CreateDuplicateCopy() As BusinessLayer
            Dim copy As BusinessLayer = GetNewBusinessObjectBase()
            copy.CopyDataFrom(Me, BusinessCloneDataType.ClearAndFillFromCompleteTable)
            copy._rowIndex = _rowIndex
            copy.ClampRowIndex()
            Return copy
        End Function

        ''' <summary>
        ''' A new, empty object of the same kind on the same data source.
        ''' </summary>
        Public Function GetNewBusinessObjectBase() As BusinessLayer
            Dim created As BusinessLayer = CType(Activator.CreateInstance(Me.GetType()), BusinessLayer)
            created.DataSourceKey = _dataSourceKey
            Return created
        End Function

        ''' <summary>
        ''' A new object of the same kind holding a copy of one row (by view index) as its current
        ''' row, for lists that hand out one object a row.
        ''' </summary>
        Public Function GetRowBusinessObject(ByVal rowIndex As Integer) As BusinessLayer
            Dim copy As BusinessLayer = GetNewBusinessObjectBase()
            copy.BeginBulkChange()
            Try
                For Each column As DataColumn In _table.Columns
                    If Not copy._table.Columns.Contains(column.ColumnName) Then copy._table.Columns.Add(column.ColumnName, column.DataType)
                Next
                copy._table.ImportRow(_table.DefaultView(rowIndex).Row)
            Finally
                copy.EndBulkChange()
            End Try
            copy._rowIndex = 0
            Return copy
        End Function
#End Region

#Region " Form Support "
        ''' <summary>
        ''' Raised by the form that holds this object while it loads.
        ''' </summary>
        Public Sub RaiseParentFormLoading()
            RaiseEvent ParentFormLoading()
        End Sub
#End Region

#Region " Table Events "
        Private Sub BeginBulkChange()
            _updating += 1
            If _updating = 1 Then RaiseEvent DataLoading(Me, EventArgs.Empty)
        End Sub

        Private Sub EndBulkChange()
            _updating -= 1
            If _updating = 0 Then RaiseEvent DataLoaded(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' True during fills, copies and other changes made by this object.
        ''' </summary>
        Friend ReadOnly Property IsUpdating() As Boolean
            Get
                Return _updating > 0
            End Get
        End Property

        Private Sub OnTableColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            If _updating > 0 Then Return
            If e.Row Is CurrentRow Then RaisePropertyChanged(e.Column.ColumnName)
            UpdateIsDirty()
        End Sub

        Private Sub OnTableRowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
            If _updating > 0 Then Return
            UpdateIsDirty()
        End Sub

        Private Sub OnTableCleared(ByVal sender As Object, ByVal e As DataTableClearEventArgs)
            If _updating > 0 Then Return
            UpdateIsDirty()
        End Sub

        Private Sub UpdateIsDirty()
            Dim dirty As Boolean = IsDirty
            If dirty = _isDirty Then Return
            _isDirty = dirty
            RaiseEvent IsDirtyChanged(Me, EventArgs.Empty)
        End Sub
#End Region

    End Class

End Namespace
