' Stand-in for the StrataFrame browse dialog form: the search fields of a BrowseDialog above a list
' of the rows found. A search fills a business object of BusinessObjectType through a
' QueryInformation (values passed as parameters).

Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>
    ''' An entry of a search list built from an enum (or the "all" entry on top of a list).
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
    Public Class BrowseDialogListEntry

        Private _text As String
        Private _value As Object

        Public Sub New(ByVal text As String, ByVal value As Object)
            _text = text
            _value = value
        End Sub

        Public ReadOnly Property Text() As String
            Get
                Return _text
            End Get
        End Property

        Public ReadOnly Property Value() As Object
            Get
                Return _value
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return _text
        End Function

    End Class

    ''' <summary>
    ''' The form a BrowseDialog shows. Tests reach it through BrowseDialog.TestResponder and drive
    ''' it with SetSearchValue, Search and SelectResult.
    ''' </summary>
    Public Class BrowseDialogForm
        Inherits Global.System.Windows.Forms.Form

#Region " Private Fields "

        Private Const RowHeight As Integer = 28
        Private Const LabelWidth As Integer = 120
        Private Const ControlLeft As Integer = 136
        Private Const ControlWidth As Integer = 260

        Private _dialog As BrowseDialog
        Private _businessObjectType As Type
        Private _searchBO As BusinessLayer
        Private _fields As New List(Of SearchFieldItem)
        Private _fieldControls As New List(Of Control)
        Private _visibleControls As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        Private _displayFieldNames As New List(Of String)
        Private _displayColumns As New List(Of BrowseColumnItem)
        Private _loading As Boolean = True
        Private _selectedIndex As Integer = -1

        Private _header As Global.System.Windows.Forms.Label
        Private _split As Global.System.Windows.Forms.SplitContainer
        Private _fieldsPanel As Global.System.Windows.Forms.Panel
        Private WithEvents _searchButton As Global.System.Windows.Forms.Button
        Private WithEvents _results As Global.System.Windows.Forms.ListView
        Private _bottomPanel As Global.System.Windows.Forms.Panel
        Private _status As Global.System.Windows.Forms.Label
        Private WithEvents _okButton As Global.System.Windows.Forms.Button
        Private _cancelButton As Global.System.Windows.Forms.Button

#End Region

#Region " Constructors "

        Public Sub New(ByVal dialog As BrowseDialog)
            MyBase.New()
            _dialog = dialog
            _businessObjectType = ResolveType(dialog.BusinessObjectType)
            If _businessObjectType Is Nothing OrElse Not GetType(BusinessLayer).IsAssignableFrom(_businessObjectType) Then
                Throw New InvalidOperationException("The browse dialog cannot find the business object type '" & dialog.BusinessObjectType & "'.")
            End If
            _searchBO = CType(Activator.CreateInstance(_businessObjectType), BusinessLayer)
            If dialog.BusinessObjectToPopulate IsNot Nothing Then
                _searchBO.DataSourceKey = dialog.BusinessObjectToPopulate.DataSourceKey
            End If

            Me.BuildForm()
            Me.BuildSearchFields()
            Me.BuildResultColumns()
            Me.UpdateStatus()
            _loading = False
        End Sub

#End Region

#Region " Public Members (the test hook drives the form through these) "

        ''' <summary>
        ''' The value controls of the visible search fields, by field Key.
        ''' </summary>
        Public ReadOnly Property SearchControls() As Dictionary(Of String, Control)
            Get
                Return _visibleControls
            End Get
        End Property

        ''' <summary>
        ''' The rows found by the last search, in list order.
        ''' </summary>
        Public ReadOnly Property Results() As DataView
            Get
                Return _searchBO.CurrentView
            End Get
        End Property

        ''' <summary>
        ''' Index (in Results) of the chosen row, -1 when none.
        ''' </summary>
        Public ReadOnly Property SelectedIndex() As Integer
            Get
                Return _selectedIndex
            End Get
        End Property

        ''' <summary>
        ''' Puts a value into the search control of the field with the key, as a user would: a
        ''' list selects the entry with that value (or text), a date box takes the date, a text box
        ''' the text. Nothing or "" empties the control.
        ''' </summary>
        Public Sub SetSearchValue(ByVal key As String, ByVal value As Object)
            Dim control As Control = Nothing
            If Not _visibleControls.TryGetValue(key, control) Then
                Throw New ArgumentException("The browse dialog shows no search field with the key '" & key & "'.", "key")
            End If
            Me.SetControlValue(_fields(_fieldControls.IndexOf(control)), control, value)
        End Sub

        ''' <summary>
        ''' Runs the search with the criteria entered and lists the rows found. Returns the number of
        ''' rows, or -1 when the search was cancelled or a value is not valid.
        ''' </summary>
        Public Function Search() As Integer
            Dim searching As New BrowseDialogSearchingEventArgs
            _dialog.OnSearching(searching)
            If searching.Cancel Then Return -1

            Dim query As QueryInformation = Me.BuildQuery()
            If query Is Nothing Then Return -1

            Dim before As New BrowseDialogBeforeSearchExecutedEventArgs(query)
            _dialog.OnBeforeSearchExecuted(before)
            If before.Cancel Then Return -1

            Dim oldCursor As Cursor = Me.Cursor
            Me.Cursor = Cursors.WaitCursor
            Try
                _searchBO.FillByQuery(query)
                Me.ApplyDefaultSort()
                Me.PopulateResults()
            Finally
                Me.Cursor = oldCursor
            End Try
            Return _searchBO.Count
        End Function

        ''' <summary>
        ''' Chooses a row of the results (index in Results).
        ''' </summary>
        Public Sub SelectResult(ByVal index As Integer)
            If index < 0 OrElse index >= _results.Items.Count Then
                Throw New ArgumentOutOfRangeException("index")
            End If
            _results.SelectedItems.Clear()
            Dim item As ListViewItem = _results.Items(index)
            item.Selected = True
            item.Focused = True
            If _results.IsHandleCreated Then item.EnsureVisible()
            _selectedIndex = CInt(item.Tag)
            Me.UpdateButtons()
        End Sub

#End Region

#Region " Selection "

        ''' <summary>
        ''' Copies the chosen row (or, without ReturnSelectedRecordOnly, every result on the chosen
        ''' row) into BusinessObjectToPopulate. False when no row is chosen.
        ''' </summary>
        Friend Function AcceptSelection() As Boolean
            If _selectedIndex < 0 OrElse _selectedIndex >= _searchBO.Count Then Return False
            Dim target As BusinessLayer = _dialog.BusinessObjectToPopulate
            If target Is Nothing Then Return True
            If _dialog.ReturnSelectedRecordOnly Then
                ' The search object is the form's own: only the chosen row is left in it.
                Dim chosen As DataRow = _searchBO.CurrentView(_selectedIndex).Row
                Dim table As DataTable = _searchBO.CurrentDataTable
                For Each row As DataRow In table.Rows.Cast(Of DataRow)().ToList()
                    If row IsNot chosen Then table.Rows.Remove(row)
                Next
                target.CopyDataFrom(_searchBO, BusinessCloneDataType.ClearAndFillFromCompleteTable)
            Else
                target.CopyDataFrom(_searchBO, BusinessCloneDataType.ClearAndFillFromDefaultView)
                target.MoveAbsolute(_selectedIndex)
            End If
            Return True
        End Function

#End Region

#Region " Building the Form "

        Private Sub BuildForm()
            Dim layout As BrowseDialogLayoutSettings = _dialog.FormLayout
            Me.Text = If(_dialog.HeaderTitle.Length > 0, _dialog.HeaderTitle, "Search")
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ShowInTaskbar = False
            Me.MinimizeBox = False
            Me.KeyPreview = True
            If layout.AllowFormResize Then
                Me.FormBorderStyle = FormBorderStyle.Sizable
                Me.MaximizeBox = True
            Else
                Me.FormBorderStyle = FormBorderStyle.FixedDialog
                Me.MaximizeBox = False
            End If
            Me.Size = layout.FormSize
            Me.MinimumSize = New Size(420, 360)

            _split = New Global.System.Windows.Forms.SplitContainer
            _split.Name = "uxSplit"
            _split.Dock = DockStyle.Fill
            _split.Orientation = Orientation.Horizontal
            _split.FixedPanel = FixedPanel.Panel1

            _fieldsPanel = New Global.System.Windows.Forms.Panel
            _fieldsPanel.Name = "uxSearchFields"
            _fieldsPanel.Dock = DockStyle.Fill
            _fieldsPanel.AutoScroll = True
            _split.Panel1.Controls.Add(_fieldsPanel)

            _searchButton = New Global.System.Windows.Forms.Button
            _searchButton.Name = "uxSearchButton"
            _searchButton.Text = "&Search"
            _searchButton.Size = New Size(88, 25)

            _results = New Global.System.Windows.Forms.ListView
            _results.Name = "uxResults"
            _results.Dock = DockStyle.Fill
            _results.View = View.Details
            _results.FullRowSelect = True
            _results.MultiSelect = False
            _results.HideSelection = False
            _results.GridLines = True
            _split.Panel2.Controls.Add(_results)

            _bottomPanel = New Global.System.Windows.Forms.Panel
            _bottomPanel.Name = "uxBottomPanel"
            _bottomPanel.Dock = DockStyle.Bottom
            _bottomPanel.Height = 40
            _bottomPanel.Visible = layout.ShowBottomPanel

            _status = New Global.System.Windows.Forms.Label
            _status.Name = "uxStatus"
            _status.AutoSize = False
            _status.Location = New Point(8, 8)
            _status.Size = New Size(240, 24)
            _status.TextAlign = ContentAlignment.MiddleLeft
            _status.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

            _okButton = New Global.System.Windows.Forms.Button
            _okButton.Name = "uxOkButton"
            _okButton.Text = "OK"
            _okButton.Size = New Size(80, 25)
            _okButton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            _okButton.Enabled = False

            _cancelButton = New Global.System.Windows.Forms.Button
            _cancelButton.Name = "uxCancelButton"
            _cancelButton.Text = "Cancel"
            _cancelButton.Size = New Size(80, 25)
            _cancelButton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            _cancelButton.DialogResult = DialogResult.Cancel

            _bottomPanel.Controls.Add(_status)
            _bottomPanel.Controls.Add(_okButton)
            _bottomPanel.Controls.Add(_cancelButton)

            _header = New Global.System.Windows.Forms.Label
            _header.Name = "uxHeader"
            _header.Dock = DockStyle.Top
            _header.Height = 30
            _header.AutoSize = False
            _header.BackColor = Color.White
            _header.Font = New Font(Me.Font.FontFamily, 10.0!, FontStyle.Bold)
            _header.Padding = New Padding(8, 0, 0, 0)
            _header.TextAlign = ContentAlignment.MiddleLeft
            _header.Text = _dialog.HeaderTitle

            ' Fill first, then the edges, so the edges dock first.
            Me.Controls.Add(_split)
            Me.Controls.Add(_bottomPanel)
            Me.Controls.Add(_header)

            Me.AcceptButton = _searchButton
            Me.CancelButton = _cancelButton
            Me.LayoutBottomPanel()
        End Sub

        Private Sub LayoutBottomPanel()
            Dim width As Integer = _bottomPanel.ClientSize.Width
            _cancelButton.Location = New Point(width - 8 - _cancelButton.Width, 8)
            _okButton.Location = New Point(_cancelButton.Left - 6 - _okButton.Width, 8)
            _status.Width = Math.Max(40, _okButton.Left - 16)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Me.LayoutBottomPanel()
            Dim distance As Integer = _dialog.FormLayout.LeftSplitterDistance
            Try
                If distance > _split.Panel1MinSize AndAlso distance < _split.Height - _split.Panel2MinSize Then
                    _split.SplitterDistance = distance
                End If
            Catch ex As InvalidOperationException
            End Try
            Me.FocusFirstSearchControl()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If _bottomPanel IsNot Nothing Then Me.LayoutBottomPanel()
        End Sub

        Private Sub FocusFirstSearchControl()
            For Each control As Control In _fieldControls
                If control.Enabled Then
                    control.Select()
                    Return
                End If
            Next
        End Sub

        ' One row a visible search field: a label and its value control.
        Private Sub BuildSearchFields()
            Dim y As Integer = 8
            Dim index As Integer = 0
            For Each field As SearchFieldItem In _dialog.SearchFields
                If Not field.Visible Then Continue For

                Dim label As New Global.System.Windows.Forms.Label
                label.Name = "uxSearchLabel" & index
                label.AutoSize = False
                label.Text = field.FieldLabelText & ":"
                label.TextAlign = ContentAlignment.MiddleRight
                label.Location = New Point(8, y)
                label.Size = New Size(LabelWidth, 21)
                _fieldsPanel.Controls.Add(label)

                Dim control As Control = Me.CreateSearchControl(field)
                control.Name = "uxSearch" & index
                control.Location = New Point(ControlLeft, y)
                _fieldsPanel.Controls.Add(control)
                control.Enabled = field.InitiallyEnabled

                _fields.Add(field)
                _fieldControls.Add(control)
                If Not _visibleControls.ContainsKey(field.Key) Then _visibleControls.Add(field.Key, control)

                y += RowHeight
                index += 1
            Next

            _searchButton.Location = New Point(ControlLeft + ControlWidth + 12, 8)
            _searchButton.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            _fieldsPanel.Controls.Add(_searchButton)

            ' Lists are filled once every control exists (their handlers may reach the others).
            For i As Integer = 0 To _fields.Count - 1
                Me.FillList(_fields(i), _fieldControls(i))
            Next
            For i As Integer = 0 To _fields.Count - 1
                Me.SetControlValue(_fields(i), _fieldControls(i), _fields(i).InitialValue)
                Me.HookValueChanged(_fields(i), _fieldControls(i))
            Next
        End Sub

        ' A list for enum and business object fields, a date box for date fields, else a text box.
        Private Function CreateSearchControl(ByVal field As SearchFieldItem) As Control
            If Me.GetEnumType(field) IsNot Nothing OrElse field.PopulationDataSourceSettings IsNot Nothing Then
                Dim combo As New ComboBox
                combo.DropDownStyle = ComboBoxStyle.DropDownList
                combo.Width = ControlWidth
                Return combo
            End If
            Dim valueType As Type = Me.FieldValueType(field)
            If valueType Is GetType(Date) AndAlso Not Me.IsTextSearch(field) Then
                Dim picker As New DateTimePicker
                picker.Format = DateTimePickerFormat.Short
                picker.ShowCheckBox = True
                picker.Checked = False
                picker.Width = 150
                Return picker
            End If
            If field.FieldMask.Length > 0 Then
                Dim masked As New MaskedTextBox
                masked.Mask = field.FieldMask
                masked.TextMaskFormat = field.TextMaskFormat
                masked.Width = ControlWidth
                Return masked
            End If
            Dim text As New Global.System.Windows.Forms.TextBox
            text.Width = ControlWidth
            Return text
        End Function

        ' Fills a list: enum members, or the rows of the field's business object (the list's own
        ' population, whose ListPopulating is passed on as ComboListPopulating). An "all" entry
        ' (TopMostText / TopMostValue) comes first.
        Private Sub FillList(ByVal field As SearchFieldItem, ByVal control As Control)
            Dim combo As ComboBox = TryCast(control, ComboBox)
            If combo Is Nothing Then Return
            Dim hasTopMost As Boolean = field.TopMostText.Length > 0 OrElse field.TopMostValue.Length > 0

            Dim enumType As Type = Me.GetEnumType(field)
            If enumType IsNot Nothing Then
                Dim entries As New List(Of BrowseDialogListEntry)
                If hasTopMost Then entries.Add(New BrowseDialogListEntry(field.TopMostText, field.TopMostValue))
                For Each value As [Enum] In [Enum].GetValues(enumType)
                    entries.Add(New BrowseDialogListEntry(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(value), value))
                Next
                combo.DisplayMember = "Text"
                combo.ValueMember = "Value"
                combo.DataSource = entries
                Return
            End If

            Dim key As String = field.Key
            AddHandler combo.ListPopulating, Sub(e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) _dialog.OnComboListPopulating(key, e)
            combo.PopulationDataSourceSettings = field.PopulationDataSourceSettings
            combo.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.BusinessObject
            combo.Requery()
            Dim view As DataView = TryCast(combo.DataSource, DataView)
            If hasTopMost AndAlso view IsNot Nothing Then
                Dim displayMember As String = combo.DisplayMember
                Dim valueMember As String = combo.ValueMember
                Dim table As DataTable = view.Table.Clone()
                Dim row As DataRow = table.NewRow()
                Dim valueColumn As DataColumn = table.Columns(valueMember)
                If valueColumn IsNot Nothing Then
                    Try
                        row(valueColumn) = Convert.ChangeType(field.TopMostValue, valueColumn.DataType, CultureInfo.InvariantCulture)
                    Catch ex As Exception
                        ' A value column that cannot hold the "all" value leaves it empty.
                    End Try
                End If
                If table.Columns.Contains(displayMember) Then row(displayMember) = field.TopMostText
                table.Rows.Add(row)
                For Each item As DataRowView In view
                    table.ImportRow(item.Row)
                Next
                combo.DataSource = table.DefaultView
                combo.DisplayMember = displayMember
                combo.ValueMember = valueMember
            End If
        End Sub

        Private Sub HookValueChanged(ByVal field As SearchFieldItem, ByVal control As Control)
            Dim raise As EventHandler = Sub(sender As Object, e As EventArgs) Me.OnSearchValueChanged(field, control)
            If TypeOf control Is ComboBox Then
                AddHandler CType(control, ComboBox).SelectedIndexChanged, raise
            ElseIf TypeOf control Is DateTimePicker Then
                AddHandler CType(control, DateTimePicker).ValueChanged, raise
            Else
                AddHandler control.TextChanged, raise
            End If
        End Sub

        Private Sub OnSearchValueChanged(ByVal field As SearchFieldItem, ByVal control As Control)
            If _loading Then Return
            _dialog.OnSearchValueChanged(New BrowseDialogSearchValueChangedEventArgs(field, control, _visibleControls))
        End Sub

        Private Sub BuildResultColumns()
            Dim layout As BrowseResultsPopulationSettings = _dialog.BrowseResultsLayout
            If layout.DisplayFieldNames.Count > 0 Then
                For i As Integer = 0 To layout.DisplayFieldNames.Count - 1
                    _displayFieldNames.Add(layout.DisplayFieldNames(i))
                    _displayColumns.Add(If(i < layout.BrowseColumns.Count, layout.BrowseColumns(i), Nothing))
                Next
            Else
                Try
                    For Each name As String In _searchBO.AllFieldsList
                        _displayFieldNames.Add(name)
                        _displayColumns.Add(Nothing)
                    Next
                Catch ex As Exception
                    ' Without a schema the columns are added after the first search.
                End Try
            End If
            Me.AddResultColumns()
        End Sub

        Private Sub AddResultColumns()
            _results.Columns.Clear()
            For i As Integer = 0 To _displayFieldNames.Count - 1
                Dim column As BrowseColumnItem = _displayColumns(i)
                Dim header As New ColumnHeader
                If column IsNot Nothing Then
                    header.Text = If(column.ColumnHeaderText.Length > 0, column.ColumnHeaderText, _displayFieldNames(i))
                    header.Width = column.ColumnHeaderWidth
                    header.TextAlign = column.ColumnTextAlignment
                Else
                    header.Text = _displayFieldNames(i)
                    header.Width = 100
                End If
                _results.Columns.Add(header)
            Next
        End Sub

#End Region

#Region " Values "

        ' The type the field's values have: FieldType when OverrideFieldType, else the type of the
        ' business object's property of that name, else the column's type.
        Private Function FieldValueType(ByVal field As SearchFieldItem) As Type
            If field.OverrideFieldType Then Return DbTypeToType(field.FieldType)
            Dim prop As PropertyInfo = Nothing
            Try
                prop = _businessObjectType.GetProperty(field.FieldName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            Catch ex As AmbiguousMatchException
            End Try
            If prop IsNot Nothing AndAlso prop.PropertyType IsNot GetType(Object) Then
                Dim type As Type = prop.PropertyType
                Dim underlying As Type = System.Nullable.GetUnderlyingType(type)
                If underlying IsNot Nothing Then type = underlying
                If type.IsEnum Then type = [Enum].GetUnderlyingType(type)
                Return type
            End If
            Try
                If _searchBO.AllFieldsList.Contains(field.FieldName) Then
                    Return _searchBO.CurrentDataTable.Columns(field.FieldName).DataType
                End If
            Catch ex As Exception
            End Try
            Return GetType(String)
        End Function

        Private Shared Function DbTypeToType(ByVal dbType As DbType) As Type
            Select Case dbType
                Case DbType.Boolean : Return GetType(Boolean)
                Case DbType.Byte : Return GetType(Byte)
                Case DbType.Int16 : Return GetType(Short)
                Case DbType.Int32 : Return GetType(Integer)
                Case DbType.Int64 : Return GetType(Long)
                Case DbType.Decimal, DbType.Currency, DbType.VarNumeric : Return GetType(Decimal)
                Case DbType.Double : Return GetType(Double)
                Case DbType.Single : Return GetType(Single)
                Case DbType.Date, DbType.DateTime, DbType.DateTime2, DbType.DateTimeOffset : Return GetType(Date)
                Case DbType.Guid : Return GetType(Guid)
                Case Else : Return GetType(String)
            End Select
        End Function

        Private Function GetEnumType(ByVal field As SearchFieldItem) As Type
            If field.EnumType.Length = 0 Then Return Nothing
            Dim type As Type = ResolveType(field.EnumType)
            If type Is Nothing OrElse Not type.IsEnum Then Return Nothing
            Return type
        End Function

        ' Text comparisons (begins / ends with, contains) take the value as text.
        Private Function IsTextSearch(ByVal field As SearchFieldItem) As Boolean
            Select Case field.DefaultSearchStyle
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.StartsWith, _
                     MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.EndsWith, _
                     MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.Contains
                    Return True
            End Select
            Return False
        End Function

        ' Resolves "Namespace.Type, Assembly"; a type named without its namespace (or with "." for
        ' a nested type) is looked for in the assembly named and the loaded assemblies.
        Friend Shared Function ResolveType(ByVal typeName As String) As Type
            If String.IsNullOrEmpty(typeName) Then Return Nothing
            Dim type As Type = Nothing
            Try
                type = Type.GetType(typeName, False, True)
            Catch ex As Exception
            End Try
            If type IsNot Nothing Then Return type

            Dim parts() As String = typeName.Split(","c)
            Dim shortName As String = parts(0).Trim()
            Dim assemblies As New List(Of [Assembly])
            If parts.Length > 1 Then
                Try
                    assemblies.Add([Assembly].Load(parts(1).Trim()))
                Catch ex As Exception
                End Try
            End If
            assemblies.AddRange(AppDomain.CurrentDomain.GetAssemblies())
            For Each asm As [Assembly] In assemblies
                Dim types() As Type
                Try
                    types = asm.GetTypes()
                Catch ex As ReflectionTypeLoadException
                    types = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
                Catch ex As Exception
                    Continue For
                End Try
                For Each candidate As Type In types
                    Dim fullName As String = candidate.FullName
                    If fullName Is Nothing Then Continue For
                    fullName = fullName.Replace("+"c, "."c)
                    If fullName.Equals(shortName, StringComparison.OrdinalIgnoreCase) OrElse _
                            fullName.EndsWith("." & shortName, StringComparison.OrdinalIgnoreCase) Then
                        Return candidate
                    End If
                Next
            Next
            Return Nothing
        End Function

        Private Shared Function ItemValue(ByVal combo As ComboBox, ByVal item As Object) As Object
            If item Is Nothing Then Return Nothing
            If TypeOf item Is BrowseDialogListEntry Then Return CType(item, BrowseDialogListEntry).Value
            If TypeOf item Is DataRowView AndAlso combo.ValueMember.Length > 0 Then
                Return CType(item, DataRowView)(combo.ValueMember)
            End If
            If combo.ValueMember.Length > 0 Then
                Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(combo.ValueMember, True)
                If prop IsNot Nothing Then Return prop.GetValue(item)
            End If
            Return item
        End Function

        ' The value a control holds, Nothing when it sets no criterion (empty, or the "all" entry).
        Private Function GetControlValue(ByVal field As SearchFieldItem, ByVal control As Control) As Object
            If TypeOf control Is ComboBox Then
                Dim combo As ComboBox = CType(control, ComboBox)
                If combo.SelectedIndex < 0 Then Return Nothing
                Dim value As Object = ItemValue(combo, combo.Items(combo.SelectedIndex))
                If value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
                If field.TopMostValue.Length > 0 AndAlso Not TypeOf value Is [Enum] AndAlso value.ToString() = field.TopMostValue Then Return Nothing
                If TypeOf value Is String AndAlso CStr(value).Length = 0 Then Return Nothing
                Return value
            ElseIf TypeOf control Is DateTimePicker Then
                Dim picker As DateTimePicker = CType(control, DateTimePicker)
                If Not picker.Checked Then Return Nothing
                Return picker.Value
            Else
                Dim text As String = control.Text.Trim()
                If text.Length = 0 Then Return Nothing
                If field.TopMostValue.Length > 0 AndAlso text = field.TopMostValue Then Return Nothing
                Return text
            End If
        End Function

        Private Sub SetControlValue(ByVal field As SearchFieldItem, ByVal control As Control, ByVal value As Object)
            Dim isEmpty As Boolean = value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is String AndAlso CStr(value).Length = 0)
            If TypeOf control Is ComboBox Then
                Dim combo As ComboBox = CType(control, ComboBox)
                If isEmpty Then
                    combo.SelectedIndex = If(combo.Items.Count > 0 AndAlso (field.TopMostText.Length > 0 OrElse field.TopMostValue.Length > 0), 0, -1)
                    Return
                End If
                Dim wanted As String = Convert.ToString(value, CultureInfo.CurrentCulture)
                For i As Integer = 0 To combo.Items.Count - 1
                    Dim item As Object = combo.Items(i)
                    Dim entryValue As Object = ItemValue(combo, item)
                    If Object.Equals(entryValue, value) OrElse _
                            String.Equals(Convert.ToString(entryValue, CultureInfo.CurrentCulture), wanted, StringComparison.OrdinalIgnoreCase) OrElse _
                            (TypeOf entryValue Is [Enum] AndAlso IsNumeric(wanted) AndAlso Convert.ToInt64(entryValue) = CLng(wanted)) OrElse _
                            String.Equals(combo.GetItemText(item), wanted, StringComparison.OrdinalIgnoreCase) Then
                        combo.SelectedIndex = i
                        Return
                    End If
                Next
                Throw New ArgumentException("The list of '" & field.FieldLabelText & "' has no entry '" & wanted & "'.", "value")
            ElseIf TypeOf control Is DateTimePicker Then
                Dim picker As DateTimePicker = CType(control, DateTimePicker)
                If isEmpty Then
                    picker.Checked = False
                Else
                    Dim d As Date = If(TypeOf value Is Date, CDate(value), ParseDate(value.ToString()))
                    If d < picker.MinDate OrElse d > picker.MaxDate Then
                        picker.Checked = False
                    Else
                        picker.Value = d
                        picker.Checked = True
                    End If
                End If
            Else
                If isEmpty Then
                    control.Text = String.Empty
                ElseIf TypeOf value Is Date Then
                    control.Text = CDate(value).ToShortDateString()
                Else
                    control.Text = Convert.ToString(value, CultureInfo.CurrentCulture)
                End If
            End If
        End Sub

        Private Shared Function ParseDate(ByVal text As String) As Date
            Dim d As Date
            If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            If Date.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            Throw New FormatException("'" & text & "' is not a date.")
        End Function

        ' Converts a value typed or picked to the field's type (enum members stay as they are).
        Private Shared Function ConvertValue(ByVal value As Object, ByVal type As Type) As Object
            If value Is Nothing Then Return Nothing
            If TypeOf value Is [Enum] Then Return value
            If type Is GetType(String) Then
                If TypeOf value Is Date Then Return CDate(value).ToString(CultureInfo.CurrentCulture)
                Return value.ToString()
            End If
            If type.IsInstanceOfType(value) Then Return value
            Dim text As String = Convert.ToString(value, CultureInfo.CurrentCulture).Trim()
            If type Is GetType(Date) Then Return ParseDate(text)
            If type Is GetType(Boolean) Then
                Select Case text.ToLowerInvariant()
                    Case "true", "yes", "y", "1" : Return True
                    Case "false", "no", "n", "0" : Return False
                End Select
                Throw New FormatException("'" & text & "' is not Yes or No.")
            End If
            If type Is GetType(Guid) Then Return New Guid(text)
            Return Convert.ChangeType(text, type, CultureInfo.CurrentCulture)
        End Function

#End Region

#Region " Query "

        Private Shared Function ToWhereType(ByVal searchType As MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes) As WhereStatementTypes
            Select Case searchType
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsNotEqualTo : Return WhereStatementTypes.NotEquals
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsGreaterThan : Return WhereStatementTypes.GreaterThan
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsGreaterThanOrEqualTo : Return WhereStatementTypes.GreaterThanOrEqual
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsLessThan : Return WhereStatementTypes.LessThan
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsLessThanOrEqualTo : Return WhereStatementTypes.LessThanOrEqual
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.StartsWith : Return WhereStatementTypes.BeginsWith
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.EndsWith : Return WhereStatementTypes.EndsWith
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.Contains : Return WhereStatementTypes.Contains
                Case MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.OneOf : Return WhereStatementTypes.OneOf
                Case Else : Return WhereStatementTypes.Equals
            End Select
        End Function

        ' The query on the business object's table: one where statement a field with a value.
        ' Nothing (after a message) when a value does not fit its field.
        Private Function BuildQuery() As QueryInformation
            Dim query As New QueryInformation
            query.TableName = _searchBO.TableName
            query.OrderBy = _dialog.OrderBy

            For i As Integer = 0 To _fields.Count - 1
                Dim value As Object = Me.GetControlValue(_fields(i), _fieldControls(i))
                If value Is Nothing Then Continue For
                If Not Me.AddCriterion(query, _fields(i), value, _fieldControls(i)) Then Return Nothing
            Next
            ' Hidden fields search on their initial value unless told to ignore it.
            For Each field As SearchFieldItem In _dialog.SearchFields
                If field.Visible OrElse field.IgnoreInitialValueIfNotVisible OrElse field.InitialValue.Length = 0 Then Continue For
                If Not Me.AddCriterion(query, field, field.InitialValue, Nothing) Then Return Nothing
            Next
            Return query
        End Function

        Private Function AddCriterion(ByVal query As QueryInformation, ByVal field As SearchFieldItem, ByVal value As Object, ByVal control As Control) As Boolean
            Dim whereType As WhereStatementTypes = ToWhereType(field.DefaultSearchStyle)
            Dim valueType As Type = Me.FieldValueType(field)
            Try
                Select Case whereType
                    Case WhereStatementTypes.BeginsWith, WhereStatementTypes.EndsWith, WhereStatementTypes.Contains
                        Dim text As String = If(TypeOf value Is Date, CDate(value).ToString(CultureInfo.CurrentCulture), value.ToString())
                        query.WhereStatements.Add(New WhereStatement(field.FieldName, text, whereType))

                    Case WhereStatementTypes.OneOf
                        Dim statement As New WhereStatement()
                        statement.Fields.Add(field.FieldName)
                        statement.QueryType = WhereStatementTypes.OneOf
                        If TypeOf value Is String Then
                            For Each part As String In CStr(value).Split(","c)
                                If part.Trim().Length > 0 Then statement.Values.Add(ConvertValue(part.Trim(), valueType))
                            Next
                        Else
                            statement.Values.Add(ConvertValue(value, valueType))
                        End If
                        query.WhereStatements.Add(statement)

                    Case Else
                        Dim converted As Object = ConvertValue(value, valueType)
                        If TypeOf converted Is Date AndAlso field.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default Then
                            Me.AddDateCriterion(query, field.FieldName, CDate(converted), whereType)
                        Else
                            query.WhereStatements.Add(New WhereStatement(field.FieldName, converted, whereType))
                        End If
                End Select
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Dim message As String = "'" & value.ToString() & "' is not a valid value for " & field.FieldLabelText & "."
                If BrowseDialog.TestResponder IsNot Nothing Then Throw New ArgumentException(message, ex)
                MessageBox.Show(Me, message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If control IsNot Nothing Then control.Select()
                Return False
            End Try
            Return True
        End Function

        ' A date compares by whole days: from the start of the day, up to the end of the day.
        Private Sub AddDateCriterion(ByVal query As QueryInformation, ByVal fieldName As String, ByVal value As Date, ByVal whereType As WhereStatementTypes)
            Dim dayStart As Date = value.Date
            Dim dayEnd As Date = value.Date.AddDays(1).AddSeconds(-1)
            Select Case whereType
                Case WhereStatementTypes.Equals
                    query.WhereStatements.Add(New WhereStatement(fieldName, dayStart, WhereStatementTypes.GreaterThanOrEqual))
                    query.WhereStatements.Add(New WhereStatement(fieldName, dayEnd, WhereStatementTypes.LessThanOrEqual))
                Case WhereStatementTypes.GreaterThan
                    query.WhereStatements.Add(New WhereStatement(fieldName, dayEnd, WhereStatementTypes.GreaterThan))
                Case WhereStatementTypes.LessThanOrEqual
                    query.WhereStatements.Add(New WhereStatement(fieldName, dayEnd, WhereStatementTypes.LessThanOrEqual))
                Case Else
                    query.WhereStatements.Add(New WhereStatement(fieldName, dayStart, whereType))
            End Select
        End Sub

        Private Sub ApplyDefaultSort()
            Dim sorts As New List(Of String)
            For i As Integer = 0 To _displayFieldNames.Count - 1
                Dim column As BrowseColumnItem = _displayColumns(i)
                If column Is Nothing OrElse column.DefaultSort = SortOrder.None Then Continue For
                If Not _searchBO.CurrentDataTable.Columns.Contains(_displayFieldNames(i)) Then Continue For
                sorts.Add("[" & _displayFieldNames(i) & "]" & If(column.DefaultSort = SortOrder.Descending, " DESC", " ASC"))
            Next
            _searchBO.CurrentView.Sort = String.Join(", ", sorts)
        End Sub

#End Region

#Region " Results "

        Private Sub PopulateResults()
            If _displayFieldNames.Count = 0 Then
                For Each column As DataColumn In _searchBO.CurrentDataTable.Columns
                    _displayFieldNames.Add(column.ColumnName)
                    _displayColumns.Add(Nothing)
                Next
                Me.AddResultColumns()
            End If

            _results.BeginUpdate()
            Try
                _results.Items.Clear()
                _selectedIndex = -1
                Dim view As DataView = _searchBO.CurrentView
                For i As Integer = 0 To view.Count - 1
                    Dim row As DataRow = view(i).Row
                    Dim values(Math.Max(0, _displayFieldNames.Count - 1)) As String
                    For c As Integer = 0 To _displayFieldNames.Count - 1
                        values(c) = FormatCell(row, _displayFieldNames(c), _displayColumns(c))
                    Next
                    _dialog.OnRowPopulating(New RowPopulatingEventArgs(row, values))
                    Dim item As New ListViewItem(values.Select(Function(v) If(v, String.Empty)).ToArray())
                    item.Tag = i
                    _results.Items.Add(item)
                Next
            Finally
                _results.EndUpdate()
            End Try
            Me.UpdateStatus()
            If _results.Items.Count > 0 Then
                Me.SelectResult(0)
                If _results.IsHandleCreated AndAlso Me.Visible Then _results.Focus()
            End If
            Me.UpdateButtons()
        End Sub

        Private Shared Function FormatCell(ByVal row As DataRow, ByVal fieldName As String, ByVal column As BrowseColumnItem) As String
            If Not row.Table.Columns.Contains(fieldName) Then Return String.Empty
            Dim value As Object = row(fieldName)
            Dim format As String = If(column Is Nothing, Nothing, column.FormatString)
            Dim text As String
            If column IsNot Nothing AndAlso column.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString AndAlso Not String.IsNullOrEmpty(format) Then
                text = String.Format(CultureInfo.CurrentCulture, format, If(TypeOf value Is DBNull, String.Empty, value))
            ElseIf value Is Nothing OrElse TypeOf value Is DBNull Then
                text = String.Empty
            ElseIf String.IsNullOrEmpty(format) OrElse format.Equals(fieldName, StringComparison.OrdinalIgnoreCase) OrElse _
                    (column IsNot Nothing AndAlso format.Equals(column.ColumnHeaderText, StringComparison.OrdinalIgnoreCase)) Then
                ' A format equal to the field or header name is no format.
                text = Convert.ToString(value, CultureInfo.CurrentCulture)
            ElseIf format.Contains("{0") Then
                text = String.Format(CultureInfo.CurrentCulture, format, value)
            ElseIf TypeOf value Is IFormattable Then
                Try
                    text = CType(value, IFormattable).ToString(format, CultureInfo.CurrentCulture)
                Catch ex As FormatException
                    text = Convert.ToString(value, CultureInfo.CurrentCulture)
                End Try
            Else
                text = Convert.ToString(value, CultureInfo.CurrentCulture)
            End If
            If column IsNot Nothing AndAlso column.RegExPattern.Length > 0 Then
                text = Regex.Replace(text, column.RegExPattern, column.RegExReplacementValue)
            End If
            Return text
        End Function

        Private Sub UpdateStatus()
            Dim count As Integer = _results.Items.Count
            Try
                _status.Text = String.Format(CultureInfo.CurrentCulture, _dialog.ResultsStatusText, count)
            Catch ex As FormatException
                _status.Text = _dialog.ResultsStatusText
            End Try
        End Sub

        Private Sub UpdateButtons()
            _okButton.Enabled = _selectedIndex >= 0
        End Sub

        Private Sub OnSearchButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles _searchButton.Click
            Try
                Me.Search()
            Catch ex As Exception When BrowseDialog.TestResponder Is Nothing
                MessageBox.Show(Me, "The search could not be run. " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub OnResultsSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _results.SelectedIndexChanged
            If _results.SelectedItems.Count > 0 Then
                _selectedIndex = CInt(_results.SelectedItems(0).Tag)
            Else
                _selectedIndex = -1
            End If
            Me.UpdateButtons()
        End Sub

        Private Sub OnResultsActivate(ByVal sender As Object, ByVal e As EventArgs) Handles _results.ItemActivate, _results.DoubleClick
            If _selectedIndex >= 0 Then Me.CloseWithOK()
        End Sub

        ' Enter chooses the row while the results have the focus and searches elsewhere.
        Private Sub OnResultsEnter(ByVal sender As Object, ByVal e As EventArgs) Handles _results.Enter
            Me.AcceptButton = _okButton
        End Sub

        Private Sub OnResultsLeave(ByVal sender As Object, ByVal e As EventArgs) Handles _results.Leave
            Me.AcceptButton = _searchButton
        End Sub

        Private Sub OnOkButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles _okButton.Click
            If _selectedIndex >= 0 Then Me.CloseWithOK()
        End Sub

        Private Sub CloseWithOK()
            Me.DialogResult = DialogResult.OK
            If Not Me.Modal Then Me.Close()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _searchBO IsNot Nothing Then
                _searchBO.Dispose()
                _searchBO = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class

End Namespace
