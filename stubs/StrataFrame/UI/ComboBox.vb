' Stand-in for the StrataFrame bound combo box and its list population: the list comes from a
' method of a business object type (ListPopulationSettings, run by reflection with the parameters
' of Requery and ListPopulating) or from an enum; the selected value is bound to a business
' object field.

Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI

    ''' <summary>Where a list control takes its items from.</summary>
    Public Enum ListPopulationType
        None = 0
        BusinessObject = 1
        DataSource = 2
        [Enum] = 3
        DataSourcePowered = 4
        BusinessObjectControl = 5
    End Enum

    ''' <summary>The type the values of a list control are given.</summary>
    Public Enum ListValueMemberDataType
        [Object] = 0
        Varchar = 1
        [Integer] = 2
        [Long] = 3
    End Enum

    ''' <summary>
    ''' How a list is filled: the business object type (assembly-qualified or a short name of
    ''' FenlaBex.Business), the method to run, the fields shown and the value field.
    ''' </summary>
    Public Class ListPopulationSettings

        Private _businessObjectType As String = ""
        Private _methodToExecute As String = ""
        Private ReadOnly _displayFieldNames As New List(Of String)
        Private _valueMember As String = ""
        Private _formatString As String = ""
        Private _dropDownFormatString As String = ""

        Public Property BusinessObjectType() As String
            Get
                Return _businessObjectType
            End Get
            Set(ByVal value As String)
                _businessObjectType = If(value, "")
            End Set
        End Property

        Public Property MethodToExecute() As String
            Get
                Return _methodToExecute
            End Get
            Set(ByVal value As String)
                _methodToExecute = If(value, "")
            End Set
        End Property

        Public ReadOnly Property DisplayFieldNames() As List(Of String)
            Get
                Return _displayFieldNames
            End Get
        End Property

        Public Property ValueMember() As String
            Get
                Return _valueMember
            End Get
            Set(ByVal value As String)
                _valueMember = If(value, "")
            End Set
        End Property

        ''' <summary>Format of the shown text: a composite format ("{0} - {1}") or a value format ("N0").</summary>
        Public Property FormatString() As String
            Get
                Return _formatString
            End Get
            Set(ByVal value As String)
                _formatString = If(value, "")
            End Set
        End Property

        Public Property DropDownFormatString() As String
            Get
                Return _dropDownFormatString
            End Get
            Set(ByVal value As String)
                _dropDownFormatString = If(value, "")
            End Set
        End Property

    End Class

    ''' <summary>A parameter of the population method; ListPopulating handlers set its Value.</summary>
    Public Class ListPopulatingParameter

        Private _name As String
        Private _value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            _name = name
            _value = value
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property

        Public Property Value() As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                _value = value
            End Set
        End Property

    End Class

    Public Class ListPopulatingEventArgs
        Inherits EventArgs

        Private ReadOnly _parameters As New List(Of ListPopulatingParameter)

        ''' <summary>The population method's parameters, in order.</summary>
        Public ReadOnly Property Parameters() As List(Of ListPopulatingParameter)
            Get
                Return _parameters
            End Get
        End Property

    End Class

    Public Delegate Sub ListPopulatingEventHandler(ByVal e As ListPopulatingEventArgs)

    ''' <summary>
    ''' Builds the item table of a list control.
    ''' </summary>
    Public NotInheritable Class ListPopulator

        ''' <summary>The column of the item table that holds the shown text.</summary>
        Public Const DisplayColumnName As String = "ListDisplayText"

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Finds a type by assembly-qualified name, full name, or short name (first in
        ''' FenlaBex.Business, then in every loaded assembly).
        ''' </summary>
        Public Shared Function ResolveType(ByVal typeName As String) As Type
            If String.IsNullOrEmpty(typeName) Then Return Nothing
            Dim t As Type = Type.GetType(typeName, False, True)
            If t IsNot Nothing Then Return t
            Dim name As String = typeName.Split(","c)(0).Trim()
            Dim assemblies As New List(Of Assembly)
            Try
                assemblies.Add(Assembly.Load("FenlaBex.Business"))
            Catch ex As Exception
            End Try
            assemblies.AddRange(AppDomain.CurrentDomain.GetAssemblies())
            For Each asm As Assembly In assemblies
                t = asm.GetType(name, False, True)
                If t IsNot Nothing Then Return t
            Next
            For Each asm As Assembly In assemblies
                Dim types() As Type
                Try
                    types = asm.GetTypes()
                Catch ex As ReflectionTypeLoadException
                    types = ex.Types
                End Try
                For Each candidate As Type In types
                    If candidate IsNot Nothing AndAlso String.Equals(candidate.Name, name, StringComparison.OrdinalIgnoreCase) Then Return candidate
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Picks the method of that name whose parameter count is closest to the number of
        ''' arguments given (the most parameters not above it, else the fewest).
        ''' </summary>
        Public Shared Function FindMethod(ByVal t As Type, ByVal name As String, ByVal argCount As Integer) As MethodInfo
            Dim best As MethodInfo = Nothing
            For Each mi As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.FlattenHierarchy)
                If Not String.Equals(mi.Name, name, StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim n As Integer = mi.GetParameters().Length
                If best Is Nothing Then
                    best = mi
                Else
                    Dim bestN As Integer = best.GetParameters().Length
                    If n = argCount Then
                        best = mi
                    ElseIf bestN <> argCount Then
                        If (n < argCount AndAlso (bestN > argCount OrElse n > bestN)) OrElse (n > argCount AndAlso bestN > argCount AndAlso n < bestN) Then best = mi
                    End If
                End If
            Next
            Return best
        End Function

        ''' <summary>
        ''' Runs the population method with the arguments (after the ListPopulating handlers have
        ''' seen and set them) and returns the item table: the value column (named ValueMember) and
        ''' the shown text.
        ''' </summary>
        Public Shared Function BuildFromMethod(ByVal settings As ListPopulationSettings, ByVal args() As Object, _
                                               ByVal valueType As Type, ByVal populating As Action(Of ListPopulatingEventArgs)) As DataTable
            Dim boType As Type = ResolveType(settings.BusinessObjectType)
            If boType Is Nothing Then Throw New ArgumentException("List population type not found: " & settings.BusinessObjectType)
            If args Is Nothing Then args = New Object() {}
            Dim method As MethodInfo = FindMethod(boType, settings.MethodToExecute, args.Length)
            If method Is Nothing Then Throw New MissingMethodException(boType.FullName, settings.MethodToExecute)

            Dim pars() As ParameterInfo = method.GetParameters()
            Dim e As New ListPopulatingEventArgs
            For i As Integer = 0 To pars.Length - 1
                Dim v As Object = Nothing
                If i < args.Length Then
                    v = args(i)
                ElseIf pars(i).IsOptional Then
                    v = pars(i).DefaultValue
                End If
                e.Parameters.Add(New ListPopulatingParameter(pars(i).Name, v))
            Next
            If populating IsNot Nothing Then populating(e)

            Dim callArgs(pars.Length - 1) As Object
            For i As Integer = 0 To pars.Length - 1
                callArgs(i) = ConvertArgument(e.Parameters(i).Value, pars(i).ParameterType)
            Next

            Dim instance As Object = Nothing
            If Not method.IsStatic Then instance = Activator.CreateInstance(boType)
            Dim result As Object
            Try
                result = method.Invoke(instance, callArgs)
            Catch ex As TargetInvocationException
                If ex.InnerException IsNot Nothing Then Throw ex.InnerException
                Throw
            End Try
            If result Is Nothing Then result = instance
            Dim table As DataTable = BuildTable(result, settings, valueType)
            If TypeOf instance Is IDisposable AndAlso instance IsNot result Then CType(instance, IDisposable).Dispose()
            Return table
        End Function

        Private Shared Function ConvertArgument(ByVal value As Object, ByVal t As Type) As Object
            If t.IsByRef Then t = t.GetElementType()
            If value Is Nothing OrElse value Is DBNull.Value Then
                If t.IsValueType AndAlso Nullable.GetUnderlyingType(t) Is Nothing Then Return Activator.CreateInstance(t)
                Return Nothing
            End If
            If t.IsInstanceOfType(value) Then Return value
            Dim underlying As Type = If(Nullable.GetUnderlyingType(t), t)
            If underlying.IsEnum Then
                If TypeOf value Is String Then Return [Enum].Parse(underlying, CStr(value), True)
                Return [Enum].ToObject(underlying, Convert.ChangeType(value, [Enum].GetUnderlyingType(underlying), CultureInfo.InvariantCulture))
            End If
            If underlying Is GetType(Object) Then Return value
            Return Convert.ChangeType(value, underlying, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The item table of an enum: its values and display values.</summary>
        Public Shared Function BuildFromEnum(ByVal enumName As String, ByVal valueMember As String, ByVal valueType As Type) As DataTable
            Dim enumType As Type = ResolveType(enumName)
            Dim table As DataTable = NewTable(valueMember, valueType)
            If enumType Is Nothing OrElse Not enumType.IsEnum Then Return table
            For Each v As Object In [Enum].GetValues(enumType)
                Dim row As DataRow = table.NewRow()
                row(valueMember) = ToValueType(Convert.ChangeType(v, [Enum].GetUnderlyingType(enumType), CultureInfo.InvariantCulture), valueType)
                row(DisplayColumnName) = Tools.Common.GetEnumDisplayValue(CType(v, [Enum]))
                table.Rows.Add(row)
            Next
            Return table
        End Function

        Private Shared Function NewTable(ByVal valueMember As String, ByVal valueType As Type) As DataTable
            Dim table As New DataTable("ListItems")
            table.Locale = CultureInfo.CurrentCulture
            table.Columns.Add(valueMember, valueType)
            table.Columns.Add(DisplayColumnName, GetType(String))
            Return table
        End Function

        Private Shared Function ToValueType(ByVal value As Object, ByVal valueType As Type) As Object
            value = If(value, DBNull.Value)
            If value Is DBNull.Value OrElse valueType Is GetType(Object) Then Return value
            Try
                Return Convert.ChangeType(value, valueType, CultureInfo.CurrentCulture)
            Catch ex As Exception
                Return DBNull.Value
            End Try
        End Function

        ''' <summary>The rows of a method's result, whatever it returned.</summary>
        Private Shared Function BuildTable(ByVal source As Object, ByVal settings As ListPopulationSettings, ByVal valueType As Type) As DataTable
            Dim valueMember As String = settings.ValueMember
            If valueMember.Length = 0 Then valueMember = "Value"
            Dim table As DataTable = NewTable(valueMember, valueType)
            If source Is Nothing Then Return table

            If TypeOf source Is DataSet Then
                Dim ds As DataSet = CType(source, DataSet)
                If ds.Tables.Count = 0 Then Return table
                source = ds.Tables(0)
            End If
            If TypeOf source Is DataTable Then source = CType(source, DataTable).DefaultView

            Dim bo As BusinessLayer = TryCast(source, BusinessLayer)
            If bo IsNot Nothing Then
                ' Each row is made current in turn so computed properties of the BO can be read.
                Dim keepIndex As Integer = bo.CurrentRowIndex
                For i As Integer = 0 To bo.Count - 1
                    bo.MoveAbsolute(i)
                    AddItem(table, bo, settings, valueMember, valueType)
                Next
                If keepIndex >= 0 AndAlso keepIndex < bo.Count Then bo.MoveAbsolute(keepIndex)
                Return table
            End If

            Dim items As IEnumerable = TryCast(source, IEnumerable)
            If items IsNot Nothing AndAlso Not TypeOf source Is String Then
                For Each item As Object In items
                    AddItem(table, item, settings, valueMember, valueType)
                Next
            End If
            Return table
        End Function

        Private Shared Function ReadField(ByVal item As Object, ByVal field As String) As Object
            Dim drv As DataRowView = TryCast(item, DataRowView)
            If drv IsNot Nothing AndAlso Not drv.Row.Table.Columns.Contains(field) Then Return Nothing
            Return Windows.Forms.FieldValues.GetFieldValue(item, field)
        End Function

        Private Shared Sub AddItem(ByVal table As DataTable, ByVal item As Object, ByVal settings As ListPopulationSettings, _
                                   ByVal valueMember As String, ByVal valueType As Type)
            Dim row As DataRow = table.NewRow()
            row(valueMember) = ToValueType(ReadField(item, settings.ValueMember), valueType)
            Dim values As New List(Of Object)
            For Each field As String In settings.DisplayFieldNames
                values.Add(ReadField(item, field))
            Next
            row(DisplayColumnName) = FormatDisplay(values, settings.FormatString)
            table.Rows.Add(row)
        End Sub

        Private Shared Function FormatDisplay(ByVal values As List(Of Object), ByVal format As String) As String
            If values.Count = 0 Then Return ""
            If format.Contains("{") Then
                Try
                    Return String.Format(CultureInfo.CurrentCulture, format, values.ToArray())
                Catch ex As FormatException
                End Try
            End If
            Dim parts As New List(Of String)
            For Each v As Object In values
                parts.Add(Windows.Forms.FieldValues.FormatValue(v, format))
            Next
            Return String.Join(" ", parts.ToArray())
        End Function

    End Class

End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>A column of a multi-column drop-down.</summary>
    Public Class MultiColumnItem


        Public Property Name As String = ""

        Public Property Width As Integer = 100

    End Class

    ''' <summary>
    ''' Text and value of an extra first list item (such as "all"). It is kept with the settings
    ''' only: no caller enables it, and the handlers of the tax year list read every value as a
    ''' number.
    ''' </summary>
    Public Class TopMostItemSettings

        Private _topMostDescription As String = ""

        Public Property TopMostDescription() As String
            Get
                Return _topMostDescription
            End Get
            Set(ByVal value As String)
                _topMostDescription = If(value, "")
            End Set
        End Property

        Public Property TopMostValue As Object

    End Class

    ''' <summary>
    ''' A combo box whose list is filled by PopulationType / PopulationDataSourceSettings and whose
    ''' selected value is bound to a business object field.
    ''' </summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox

        Private ReadOnly _binding As FieldBinding
        Private _populationType As UI.ListPopulationType = UI.ListPopulationType.None
        Private _populationSettings As New UI.ListPopulationSettings
        Private _populationEnumName As String = ""
        Private _valueMemberDataType As UI.ListValueMemberDataType = UI.ListValueMemberDataType.Object
        Private ReadOnly _topMostItem As New TopMostItemSettings
        Private _sortDirection As System.Windows.Forms.SortOrder = System.Windows.Forms.SortOrder.None
        Private ReadOnly _columns As New List(Of MultiColumnItem)
        Private _populated As Boolean
        Private _populating As Boolean
        Private _pickPending As Boolean

        ''' <summary>Raised before the population method runs, to set its parameters.</summary>
        Public Event ListPopulating As UI.ListPopulatingEventHandler

        Public Sub New()
            _binding = New FieldBinding(Me, AddressOf ReadFromBusinessObject)
            ' A pick from the list is written at once.
            _binding.UpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
        End Sub

#Region " Binding properties "

        Public Property BusinessObject() As BusinessLayer
            Get
                Return _binding.BusinessObject
            End Get
            Set(ByVal value As BusinessLayer)
                _binding.BusinessObject = value
            End Set
        End Property

        Public Property BindingField() As String
            Get
                Return _binding.BindingField
            End Get
            Set(ByVal value As String)
                _binding.BindingField = value
            End Set
        End Property

        Public Property BindingUpdateMode() As System.Windows.Forms.DataSourceUpdateMode
            Get
                Return _binding.UpdateMode
            End Get
            Set(ByVal value As System.Windows.Forms.DataSourceUpdateMode)
                _binding.UpdateMode = value
            End Set
        End Property

        Public Property BusinessObjectEvaluated As Boolean

        Public Property IgnoreManageReadOnlyState As Boolean

        Public Property ParentContainer As IContainerControl

#End Region

#Region " Population properties "

        Public Property PopulationType() As UI.ListPopulationType
            Get
                Return _populationType
            End Get
            Set(ByVal value As UI.ListPopulationType)
                _populationType = value
            End Set
        End Property

        Public Property PopulationDataSourceSettings() As UI.ListPopulationSettings
            Get
                Return _populationSettings
            End Get
            Set(ByVal value As UI.ListPopulationSettings)
                _populationSettings = If(value, New UI.ListPopulationSettings)
            End Set
        End Property

        ''' <summary>The enum listed when PopulationType is Enum.</summary>
        Public Property PopulationEnumName() As String
            Get
                Return _populationEnumName
            End Get
            Set(ByVal value As String)
                _populationEnumName = If(value, "")
            End Set
        End Property

        Public Property ValueMemberDataType() As UI.ListValueMemberDataType
            Get
                Return _valueMemberDataType
            End Get
            Set(ByVal value As UI.ListValueMemberDataType)
                _valueMemberDataType = value
            End Set
        End Property

        Public ReadOnly Property TopMostItem() As TopMostItemSettings
            Get
                Return _topMostItem
            End Get
        End Property

        ''' <summary>Order of the listed items by their text; None keeps the order of the source.</summary>
        Public Property SortDirection() As System.Windows.Forms.SortOrder
            Get
                Return _sortDirection
            End Get
            Set(ByVal value As System.Windows.Forms.SortOrder)
                _sortDirection = value
            End Set
        End Property

        Public ReadOnly Property Columns() As List(Of MultiColumnItem)
            Get
                Return _columns
            End Get
        End Property

#End Region

#Region " Population "

        Private Function ValueType() As Type
            Select Case _valueMemberDataType
                Case UI.ListValueMemberDataType.Varchar
                    Return GetType(String)
                Case UI.ListValueMemberDataType.Integer
                    Return GetType(Integer)
                Case UI.ListValueMemberDataType.Long
                    Return GetType(Long)
                Case Else
                    Return GetType(Object)
            End Select
        End Function

        ''' <summary>
        ''' Fills the list again. The arguments go to the population method in order; the
        ''' ListPopulating handlers see them in e.Parameters and may change them first.
        ''' </summary>
        Public Sub Requery(ByVal ParamArray parameters() As Object)
            Populate(parameters)
        End Sub

        Private Sub Populate(ByVal parameters() As Object)
            If _populationType = UI.ListPopulationType.None Then Return
            Dim table As DataTable
            Dim valueMember As String
            If _populationType = UI.ListPopulationType.Enum Then
                valueMember = "Value"
                table = UI.ListPopulator.BuildFromEnum(_populationEnumName, valueMember, ValueType())
            Else
                If _populationSettings.BusinessObjectType.Length = 0 OrElse _populationSettings.MethodToExecute.Length = 0 Then Return
                valueMember = If(_populationSettings.ValueMember.Length > 0, _populationSettings.ValueMember, "Value")
                table = UI.ListPopulator.BuildFromMethod(_populationSettings, parameters, ValueType(), _
                                                         Sub(e As UI.ListPopulatingEventArgs) RaiseEvent ListPopulating(e))
            End If

            Dim view As DataView = table.DefaultView
            Select Case _sortDirection
                Case System.Windows.Forms.SortOrder.Ascending
                    view.Sort = UI.ListPopulator.DisplayColumnName & " ASC"
                Case System.Windows.Forms.SortOrder.Descending
                    view.Sort = UI.ListPopulator.DisplayColumnName & " DESC"
            End Select

            _populating = True
            Try
                Me.DataSource = Nothing
                Me.DisplayMember = UI.ListPopulator.DisplayColumnName
                Me.ValueMember = valueMember
                Me.DataSource = view
            Finally
                _populating = False
            End Try
            _populated = True
            If _binding.IsBound Then
                _binding.Refresh()
            Else
                ClearSelection()
            End If
        End Sub

        ''' <summary>Shows no item. Under Mono a single clear of a bound list may land on its first item.</summary>
        Private Sub ClearSelection()
            Me.SelectedIndex = -1
            Me.SelectedIndex = -1
        End Sub

#End Region

#Region " Binding "

        Private Sub ReadFromBusinessObject()
            Dim value As Object = _binding.GetValue()
            If value Is Nothing Then
                If Me.Items.Count > 0 Then ClearSelection()
                If Me.DropDownStyle <> System.Windows.Forms.ComboBoxStyle.DropDownList Then Me.Text = ""
                Return
            End If
            Dim listValue As Object = value
            Dim t As Type = ValueType()
            If t IsNot GetType(Object) Then
                Try
                    listValue = Convert.ChangeType(value, t, CultureInfo.CurrentCulture)
                Catch ex As Exception
                    listValue = value
                End Try
            End If
            If Me.DataSource IsNot Nothing Then
                Dim index As Integer = IndexOfValue(listValue)
                If index < 0 Then ClearSelection() Else Me.SelectedIndex = index
                If Me.SelectedIndex < 0 AndAlso Me.DropDownStyle <> System.Windows.Forms.ComboBoxStyle.DropDownList Then
                    Me.Text = Convert.ToString(value, CultureInfo.CurrentCulture)
                End If
            ElseIf Me.DropDownStyle <> System.Windows.Forms.ComboBoxStyle.DropDownList Then
                Me.Text = Convert.ToString(value, CultureInfo.CurrentCulture)
            End If
        End Sub

        ''' <summary>
        ''' The value of the selected item. Setting it selects the item with an equal value, so an
        ''' enum member or a number of another type finds its item too.
        ''' </summary>
        Public Shadows Property SelectedValue() As Object
            Get
                Return MyBase.SelectedValue
            End Get
            Set(ByVal value As Object)
                If TypeOf Me.DataSource Is DataView Then
                    Me.SelectedIndex = IndexOfValue(value)
                Else
                    MyBase.SelectedValue = value
                End If
            End Set
        End Property

        ''' <summary>The index of the item whose value equals the given one (numbers of any type compare by value).</summary>
        Private Function IndexOfValue(ByVal value As Object) As Integer
            Dim view As DataView = TryCast(Me.DataSource, DataView)
            If view Is Nothing OrElse String.IsNullOrEmpty(Me.ValueMember) OrElse Not view.Table.Columns.Contains(Me.ValueMember) Then Return -1
            For i As Integer = 0 To view.Count - 1
                If FieldValues.ValuesEqual(view(i)(Me.ValueMember), value) Then Return i
            Next
            Return -1
        End Function

        Private Function ValueFromControl() As Object
            Dim value As Object = Nothing
            If Me.SelectedIndex >= 0 Then
                value = Me.SelectedValue
            ElseIf Me.DropDownStyle <> System.Windows.Forms.ComboBoxStyle.DropDownList Then
                Return FieldValues.ParseText(Me.Text, _binding.GetFieldType())
            End If
            Try
                Return FieldValues.ConvertTo(value, _binding.GetFieldType())
            Catch ex As Exception
                Return FieldBinding.NoValue
            End Try
        End Function

        Protected Overrides Sub OnSelectedValueChanged(ByVal e As EventArgs)
            ' A pick from the open list is passed on once SelectionChangeCommitted has been
            ' handled (Mono raises that after the change of value), so its handlers may first
            ' change how the pick is written.
            If _populating Then
            ElseIf Me.DroppedDown Then
                _pickPending = True
            Else
                _binding.NotifyControlChanged(AddressOf ValueFromControl)
            End If
            MyBase.OnSelectedValueChanged(e)
        End Sub

        Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            PassOnPick()
        End Sub

        Protected Overrides Sub OnDropDownClosed(ByVal e As EventArgs)
            PassOnPick()
            MyBase.OnDropDownClosed(e)
        End Sub

        Private Sub PassOnPick()
            If Not _pickPending Then Return
            _pickPending = False
            _binding.NotifyControlChanged(AddressOf ValueFromControl)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not _populating AndAlso Me.DropDownStyle <> System.Windows.Forms.ComboBoxStyle.DropDownList Then
                _binding.NotifyControlChanged(AddressOf ValueFromControl)
            End If
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            _binding.NotifyValidated(AddressOf ValueFromControl)
            MyBase.OnValidated(e)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' A handle made again (as a change of DropDownStyle does) keeps the list and the
            ' user's selection.
            If _populated Then Return
            If Not Me.DesignMode Then
                ' A list that cannot be filled is reported like any unhandled error of the UI
                ' thread, and the form still opens.
                Try
                    Populate(New Object() {})
                Catch ex As Exception
                    System.Windows.Forms.Application.OnThreadException(ex)
                End Try
            End If
            _binding.Refresh()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _binding.BusinessObject = Nothing
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class

End Namespace
