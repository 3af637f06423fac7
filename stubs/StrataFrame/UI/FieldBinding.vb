' Stand-in for the StrataFrame control binding: links a control to one field of a business object.
' The control shows the BO property named by BindingField (read by reflection, or the field of the
' current row when the BO has no such property), shows it again whenever the BO raises
' PropertyChanged for that field or for "" (every field), and writes the user's value back.

Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>
    ''' A container (a StandardForm) that bound controls and business objects name as their parent.
    ''' </summary>
    Public Interface IContainerControl
    End Interface

    ''' <summary>
    ''' The link of one control to one business object field.
    ''' </summary>
    Friend NotInheritable Class FieldBinding

        Private ReadOnly _owner As System.Windows.Forms.Control
        Private ReadOnly _readAction As Action
        Private _businessObject As BusinessLayer
        Private _bindingField As String = ""
        Private _updateMode As System.Windows.Forms.DataSourceUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
        Private _reading As Boolean
        Private _writing As Boolean
        Private _changedByUser As Boolean

        Public Sub New(ByVal owner As System.Windows.Forms.Control, ByVal readAction As Action)
            _owner = owner
            _readAction = readAction
        End Sub

        Public Property BusinessObject() As BusinessLayer
            Get
                Return _businessObject
            End Get
            Set(ByVal value As BusinessLayer)
                If _businessObject Is value Then Return
                If _businessObject IsNot Nothing Then
                    RemoveHandler CType(_businessObject, INotifyPropertyChanged).PropertyChanged, AddressOf OnBusinessObjectPropertyChanged
                End If
                _businessObject = value
                If _businessObject IsNot Nothing Then
                    AddHandler CType(_businessObject, INotifyPropertyChanged).PropertyChanged, AddressOf OnBusinessObjectPropertyChanged
                End If
                Refresh()
            End Set
        End Property

        Public Property BindingField() As String
            Get
                Return _bindingField
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                _bindingField = value
                Refresh()
            End Set
        End Property

        Public Property UpdateMode() As System.Windows.Forms.DataSourceUpdateMode
            Get
                Return _updateMode
            End Get
            Set(ByVal value As System.Windows.Forms.DataSourceUpdateMode)
                _updateMode = value
            End Set
        End Property

        ''' <summary>True while the control is being filled from the business object.</summary>
        Public ReadOnly Property IsReading() As Boolean
            Get
                Return _reading
            End Get
        End Property

        Public ReadOnly Property IsBound() As Boolean
            Get
                Return _businessObject IsNot Nothing AndAlso _bindingField.Length > 0
            End Get
        End Property

        ''' <summary>Shows the field's current value in the control.</summary>
        Public Sub Refresh()
            If Not IsBound Then Return
            If _owner.IsDisposed Then Return
            _reading = True
            Try
                _readAction()
            Finally
                _reading = False
                _changedByUser = False
            End Try
        End Sub

        Private Sub OnBusinessObjectPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
            If _writing Then Return
            If String.IsNullOrEmpty(e.PropertyName) OrElse String.Equals(e.PropertyName, _bindingField, StringComparison.OrdinalIgnoreCase) Then
                If _owner.InvokeRequired Then
                    _owner.BeginInvoke(New Action(AddressOf Refresh))
                Else
                    Refresh()
                End If
            End If
        End Sub

        ''' <summary>The control calls this when the user changed its value.</summary>
        Public Sub NotifyControlChanged(ByVal getValue As Func(Of Object))
            If _reading Then Return
            _changedByUser = True
            If _updateMode = System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged Then
                Write(getValue(), False)
            End If
        End Sub

        ''' <summary>The control calls this when it has been validated.</summary>
        Public Sub NotifyValidated(ByVal getValue As Func(Of Object))
            If _changedByUser AndAlso _updateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation Then
                Write(getValue(), True)
            End If
        End Sub

        ''' <summary>Writes a value to the field now, whatever the update mode (except Never).</summary>
        Public Sub WriteNow(ByVal value As Object)
            Write(value, True)
        End Sub

        Private Sub Write(ByVal value As Object, ByVal refreshAfter As Boolean)
            If Not IsBound Then Return
            If _updateMode = System.Windows.Forms.DataSourceUpdateMode.Never Then Return
            If value Is NoValue Then Return
            If Not FieldValues.HasCurrentRow(_businessObject) Then Return
            _changedByUser = False
            Dim current As Object = FieldValues.GetFieldValue(_businessObject, _bindingField)
            If FieldValues.ValuesEqual(current, value) Then Return
            _writing = True
            Try
                FieldValues.SetFieldValue(_businessObject, _bindingField, value)
            Finally
                _writing = False
            End Try
            If refreshAfter Then Refresh()
        End Sub

        ''' <summary>The field's current value (Nothing when the BO has no current row).</summary>
        Public Function GetValue() As Object
            If Not IsBound Then Return Nothing
            Return FieldValues.GetFieldValue(_businessObject, _bindingField)
        End Function

        ''' <summary>The type of the field (Object when unknown).</summary>
        Public Function GetFieldType() As Type
            If Not IsBound Then Return GetType(Object)
            Return FieldValues.GetFieldType(_businessObject, _bindingField)
        End Function

        ''' <summary>Marks a text that cannot be turned into the field's type: nothing is written.</summary>
        Public Shared ReadOnly NoValue As New Object

    End Class

    ''' <summary>
    ''' Reads, writes, converts and formats business object fields.
    ''' </summary>
    Friend NotInheritable Class FieldValues

        Private Sub New()
        End Sub

        ''' <summary>The most derived public instance property of that name (any case), or Nothing.</summary>
        Public Shared Function FindProperty(ByVal t As Type, ByVal name As String) As PropertyInfo
            Dim current As Type = t
            While current IsNot Nothing
                For Each pi As PropertyInfo In current.GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                    If pi.GetIndexParameters().Length = 0 AndAlso String.Equals(pi.Name, name, StringComparison.OrdinalIgnoreCase) Then
                        Return pi
                    End If
                Next
                current = current.BaseType
            End While
            Return Nothing
        End Function

        Public Shared Function HasCurrentRow(ByVal bo As BusinessLayer) As Boolean
            If bo Is Nothing Then Return False
            Try
                Return bo.Count > 0 AndAlso bo.CurrentRowIndex >= 0 AndAlso bo.CurrentRowIndex < bo.Count
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Shared Function GetFieldValue(ByVal source As Object, ByVal field As String) As Object
            If source Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            Dim bo As BusinessLayer = TryCast(source, BusinessLayer)
            If bo IsNot Nothing AndAlso Not HasCurrentRow(bo) Then Return Nothing
            Try
                Dim drv As DataRowView = TryCast(source, DataRowView)
                If drv IsNot Nothing Then Return NullToNothing(drv(field))
                Dim row As DataRow = TryCast(source, DataRow)
                If row IsNot Nothing Then Return NullToNothing(row(field))
                Dim pi As PropertyInfo = FindProperty(source.GetType(), field)
                If pi IsNot Nothing AndAlso pi.CanRead Then Return NullToNothing(pi.GetValue(source, Nothing))
                If bo IsNot Nothing Then Return NullToNothing(bo.Item(field))
            Catch ex As Exception
                ' A computed property that cannot be worked out for this row shows blank.
            End Try
            Return Nothing
        End Function

        Public Shared Sub SetFieldValue(ByVal bo As BusinessLayer, ByVal field As String, ByVal value As Object)
            Dim pi As PropertyInfo = FindProperty(bo.GetType(), field)
            If pi IsNot Nothing AndAlso pi.CanWrite Then
                pi.SetValue(bo, ConvertTo(value, pi.PropertyType), Nothing)
            Else
                Dim t As Type = GetFieldType(bo, field)
                Dim converted As Object = ConvertTo(value, t)
                If converted Is Nothing Then converted = DBNull.Value
                bo.Item(field) = converted
            End If
        End Sub

        Public Shared Function GetFieldType(ByVal bo As BusinessLayer, ByVal field As String) As Type
            Dim pi As PropertyInfo = FindProperty(bo.GetType(), field)
            If pi IsNot Nothing Then Return pi.PropertyType
            Try
                Dim table As DataTable = bo.CurrentDataTable
                If table IsNot Nothing AndAlso table.Columns.Contains(field) Then Return table.Columns(field).DataType
            Catch ex As Exception
            End Try
            Return GetType(Object)
        End Function

        Public Shared Function NullToNothing(ByVal value As Object) As Object
            If value Is DBNull.Value Then Return Nothing
            Return value
        End Function

        ''' <summary>Converts a value to the given type; Nothing stays Nothing for nullable types.</summary>
        Public Shared Function ConvertTo(ByVal value As Object, ByVal t As Type) As Object
            value = NullToNothing(value)
            If t Is Nothing OrElse t Is GetType(Object) Then Return value
            Dim underlying As Type = Nullable.GetUnderlyingType(t)
            Dim isNullable As Boolean = underlying IsNot Nothing OrElse Not t.IsValueType
            If underlying Is Nothing Then underlying = t
            If value Is Nothing Then
                If isNullable Then Return Nothing
                Return Activator.CreateInstance(t)
            End If
            If underlying.IsInstanceOfType(value) Then Return value
            If underlying.IsEnum Then
                If TypeOf value Is String Then Return [Enum].Parse(underlying, CStr(value), True)
                Return [Enum].ToObject(underlying, Convert.ChangeType(value, [Enum].GetUnderlyingType(underlying), CultureInfo.CurrentCulture))
            End If
            If underlying Is GetType(String) Then Return Convert.ToString(value, CultureInfo.CurrentCulture)
            If TypeOf value Is String AndAlso CStr(value).Length = 0 Then
                If isNullable Then Return Nothing
                Return Activator.CreateInstance(t)
            End If
            Return Convert.ChangeType(value, underlying, CultureInfo.CurrentCulture)
        End Function

        Public Shared Function ValuesEqual(ByVal a As Object, ByVal b As Object) As Boolean
            a = NullToNothing(a)
            b = NullToNothing(b)
            If TypeOf a Is String AndAlso CStr(a).Length = 0 Then a = Nothing
            If TypeOf b Is String AndAlso CStr(b).Length = 0 Then b = Nothing
            If a Is Nothing OrElse b Is Nothing Then Return a Is Nothing AndAlso b Is Nothing
            If a.Equals(b) Then Return True
            ' An enum member equals its number.
            If TypeOf a Is [Enum] Then a = Convert.ToInt64(a, CultureInfo.InvariantCulture)
            If TypeOf b Is [Enum] Then b = Convert.ToInt64(b, CultureInfo.InvariantCulture)
            If IsNumber(a) AndAlso IsNumber(b) Then
                Try
                    Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
                Catch ex As Exception
                    Return False
                End Try
            End If
            Return String.Equals(Convert.ToString(a, CultureInfo.CurrentCulture), Convert.ToString(b, CultureInfo.CurrentCulture), StringComparison.Ordinal) _
                AndAlso a.GetType() Is b.GetType()
        End Function

        Public Shared Function IsNumber(ByVal value As Object) As Boolean
            Return TypeOf value Is Byte OrElse TypeOf value Is Short OrElse TypeOf value Is Integer OrElse TypeOf value Is Long _
                OrElse TypeOf value Is Single OrElse TypeOf value Is Double OrElse TypeOf value Is Decimal _
                OrElse TypeOf value Is SByte OrElse TypeOf value Is UShort OrElse TypeOf value Is UInteger OrElse TypeOf value Is ULong
        End Function

        Private Shared Function IsNumericType(ByVal t As Type) As Boolean
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, _
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Formats a value for display. A format with braces is a composite format
        ''' ("{0:d-MMM-yyyy}"); any other is a format of the value itself ("#,##0.00", "C2").
        ''' </summary>
        Public Shared Function FormatValue(ByVal value As Object, ByVal format As String) As String
            value = NullToNothing(value)
            If value Is Nothing Then Return ""
            If String.IsNullOrEmpty(format) Then Return Convert.ToString(value, CultureInfo.CurrentCulture)
            Try
                If format.Contains("{") Then Return String.Format(CultureInfo.CurrentCulture, format, value)
                Dim formattable As IFormattable = TryCast(value, IFormattable)
                If formattable IsNot Nothing Then Return formattable.ToString(format, CultureInfo.CurrentCulture)
            Catch ex As FormatException
            End Try
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function

        ''' <summary>
        ''' Turns the text of a control into a value of the field's type; NoValue when it cannot.
        ''' Empty text gives Nothing (or "" for a text field). In a box with a percent format a number
        ''' is a percentage whether or not "%" is typed.
        ''' </summary>
        Public Shared Function ParseText(ByVal text As String, ByVal fieldType As Type, Optional ByVal format As String = "") As Object
            If text Is Nothing Then text = ""
            Dim underlying As Type = Nullable.GetUnderlyingType(fieldType)
            If underlying Is Nothing Then underlying = fieldType
            If underlying Is GetType(Object) OrElse underlying Is GetType(String) Then Return text
            Dim trimmed As String = text.Trim()
            If trimmed.Length = 0 Then
                If Nullable.GetUnderlyingType(fieldType) Is Nothing AndAlso IsNumericType(underlying) Then Return Convert.ChangeType(0, underlying)
                Return Nothing
            End If
            If IsNumericType(underlying) Then
                Dim culture As CultureInfo = CultureInfo.CurrentCulture
                Dim isPercent As Boolean = trimmed.EndsWith(culture.NumberFormat.PercentSymbol)
                If isPercent Then trimmed = trimmed.Substring(0, trimmed.Length - culture.NumberFormat.PercentSymbol.Length).Trim()
                If format.Contains("%") Then isPercent = True
                Dim d As Decimal
                If Not Decimal.TryParse(trimmed, NumberStyles.Any, culture, d) Then Return FieldBinding.NoValue
                If isPercent Then d = d / 100D
                Return Convert.ChangeType(d, underlying, culture)
            End If
            If underlying Is GetType(DateTime) Then
                Dim dt As DateTime
                If DateTime.TryParse(trimmed, CultureInfo.CurrentCulture, DateTimeStyles.None, dt) Then Return dt
                Return FieldBinding.NoValue
            End If
            If underlying Is GetType(Boolean) Then
                Dim b As Boolean
                If Boolean.TryParse(trimmed, b) Then Return b
                Return FieldBinding.NoValue
            End If
            Try
                Return ConvertTo(trimmed, underlying)
            Catch ex As Exception
                Return FieldBinding.NoValue
            End Try
        End Function

    End Class

End Namespace
