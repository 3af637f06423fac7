' Stand-in for the StrataFrame bound controls: standard Windows Forms controls that show a field of
' a business object (BusinessObject + BindingField) and write the user's value back to it on
' validation or on change (BindingUpdateMode).

Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI.Windows.Forms

#Region " Textbox "

    Public Class Textbox
        Inherits System.Windows.Forms.TextBox

        Private ReadOnly _binding As FieldBinding
        Private _bindingFormat As String = ""
        Private _autoAdjustMaxLength As Boolean

        Public Sub New()
            _binding = New FieldBinding(Me, AddressOf ReadFromBusinessObject)
        End Sub

        ''' <summary>
        ''' The text. A derived box may override it, e.g. to give Nothing when empty; the text box's
        ''' own workings go on reading the plain text, which is never Nothing.
        ''' </summary>
        Public Overridable Shadows Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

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

        ''' <summary>Display format of the field ("#,##0.00", "C2", "{0:d-MMM-yyyy}").</summary>
        Public Property BindingFormat() As String
            Get
                Return _bindingFormat
            End Get
            Set(ByVal value As String)
                _bindingFormat = If(value, "")
                _binding.Refresh()
            End Set
        End Property

        Public Property BindingEditable As Boolean = True

        Public Property BusinessObjectEvaluated As Boolean

        Public Property IgnoreManageReadOnlyState As Boolean

        ''' <summary>When True, MaxLength follows the length of a text column of the business object.</summary>
        Public Property AutoAdjustMaxLength() As Boolean
            Get
                Return _autoAdjustMaxLength
            End Get
            Set(ByVal value As Boolean)
                _autoAdjustMaxLength = value
            End Set
        End Property

        Public Property ParentContainer As IContainerControl

        Private Sub ReadFromBusinessObject()
            If _autoAdjustMaxLength Then AdjustMaxLength()
            Me.Text = FieldValues.FormatValue(_binding.GetValue(), _bindingFormat)
        End Sub

        Private Sub AdjustMaxLength()
            Try
                Dim table As DataTable = _binding.BusinessObject.CurrentDataTable
                If table IsNot Nothing AndAlso table.Columns.Contains(BindingField) Then
                    Dim col As DataColumn = table.Columns(BindingField)
                    If col.DataType Is GetType(String) AndAlso col.MaxLength > 0 Then Me.MaxLength = col.MaxLength
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Function ValueFromText() As Object
            Return FieldValues.ParseText(Me.Text, _binding.GetFieldType(), _bindingFormat)
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            _binding.NotifyControlChanged(AddressOf ValueFromText)
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            _binding.NotifyValidated(AddressOf ValueFromText)
            MyBase.OnValidated(e)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            _binding.Refresh()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _binding.BusinessObject = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " MaskedTextbox "

    Public Class MaskedTextbox
        Inherits System.Windows.Forms.MaskedTextBox

        Private ReadOnly _binding As FieldBinding

        Public Sub New()
            _binding = New FieldBinding(Me, AddressOf ReadFromBusinessObject)
        End Sub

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

        Public Property DisabledBackColor As Color = SystemColors.Control

        Public Property DisabledForeColor As Color = SystemColors.GrayText

        Public Property ParentContainer As IContainerControl

        Private Sub ReadFromBusinessObject()
            Me.Text = FieldValues.FormatValue(_binding.GetValue(), "")
        End Sub

        ''' <summary>The text as the TextMaskFormat gives it (e.g. without literals).</summary>
        Private Function ValueFromText() As Object
            Return FieldValues.ParseText(Me.Text, _binding.GetFieldType())
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            _binding.NotifyControlChanged(AddressOf ValueFromText)
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            _binding.NotifyValidated(AddressOf ValueFromText)
            MyBase.OnValidated(e)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            _binding.Refresh()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _binding.BusinessObject = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " DateTimePicker "

    Public Class DateTimePicker
        Inherits System.Windows.Forms.DateTimePicker

        Private ReadOnly _binding As FieldBinding

        Public Sub New()
            _binding = New FieldBinding(Me, AddressOf ReadFromBusinessObject)
        End Sub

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

        ''' <summary>
        ''' The value as the business object sees it. Setting it shows the date and writes it to the
        ''' bound field at once.
        ''' </summary>
        Public Property BindableValue() As Object
            Get
                Return Me.Value
            End Get
            Set(ByVal value As Object)
                value = FieldValues.NullToNothing(value)
                If TypeOf value Is DateTime Then
                    _binding.WriteNow(value)
                    ShowDate(CDate(value))
                End If
            End Set
        End Property

        Private Sub ShowDate(ByVal d As DateTime)
            If d < Me.MinDate Then d = Me.MinDate
            If d > Me.MaxDate Then d = Me.MaxDate
            Me.Value = d
        End Sub

        Private Sub ReadFromBusinessObject()
            Dim value As Object = _binding.GetValue()
            If TypeOf value Is DateTime Then ShowDate(CDate(value))
        End Sub

        Private Function ValueFromControl() As Object
            Return Me.Value
        End Function

        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            _binding.NotifyControlChanged(AddressOf ValueFromControl)
            MyBase.OnValueChanged(eventargs)
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            _binding.NotifyValidated(AddressOf ValueFromControl)
            MyBase.OnValidated(e)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            _binding.Refresh()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _binding.BusinessObject = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " CheckBox "

    Public Class CheckBox
        Inherits System.Windows.Forms.CheckBox

        Private ReadOnly _binding As FieldBinding

        Public Sub New()
            _binding = New FieldBinding(Me, AddressOf ReadFromBusinessObject)
            ' A click is written at once, so the Click handlers already see the new value.
            _binding.UpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
        End Sub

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

        Private Sub ReadFromBusinessObject()
            Dim value As Object = _binding.GetValue()
            Dim isChecked As Boolean = False
            If value IsNot Nothing Then
                Try
                    isChecked = Convert.ToBoolean(value)
                Catch ex As Exception
                    isChecked = False
                End Try
            End If
            Me.Checked = isChecked
        End Sub

        Private Function ValueFromControl() As Object
            Return FieldValues.ConvertTo(Me.Checked, _binding.GetFieldType())
        End Function

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            _binding.NotifyControlChanged(AddressOf ValueFromControl)
            MyBase.OnCheckedChanged(e)
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            _binding.NotifyValidated(AddressOf ValueFromControl)
            MyBase.OnValidated(e)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            _binding.Refresh()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _binding.BusinessObject = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " RadioButton "

    ''' <summary>A radio button of a RadioButtonGroup; MyValue is the group's Value when it is checked.</summary>
    Public Class RadioButton
        Inherits System.Windows.Forms.RadioButton

        Private _myValue As Integer
        Private _myValueInitialized As Boolean

        Public Property MyValue() As Integer
            Get
                Return _myValue
            End Get
            Set(ByVal value As Integer)
                _myValue = value
                _myValueInitialized = True
            End Set
        End Property

        Public Property MyValueInitialized() As Boolean
            Get
                Return _myValueInitialized
            End Get
            Set(ByVal value As Boolean)
                _myValueInitialized = value
            End Set
        End Property

        Public Property ParentContainer As IContainerControl

        ''' <summary>
        ''' In a see-through group the button shows what lies beneath the group (Mono paints a
        ''' button's transparent background with the group's, which may be none).
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
            Dim group As RadioButtonGroup = TryCast(Me.Parent, RadioButtonGroup)
            If group IsNot Nothing AndAlso Me.BackColor.A < 255 Then group.PaintBeneath(pevent.Graphics, Me.Bounds)
            MyBase.OnPaint(pevent)
        End Sub

    End Class

#End Region

#Region " RadioButtonGroup "

    ''' <summary>
    ''' A container of radio buttons whose Value is the MyValue of the checked button; bound to an
    ''' integer field.
    ''' </summary>
    Public Class RadioButtonGroup
        Inherits System.Windows.Forms.Panel
        Implements INotifyPropertyChanged

        Private ReadOnly _binding As FieldBinding
        Private _value As Integer
        Private _settingValue As Boolean

        ''' <summary>Raised when Value changes.</summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Sub New()
            _binding = New FieldBinding(Me, AddressOf ReadFromBusinessObject)
            _binding.UpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
        End Sub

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

        ''' <summary>The MyValue of the checked radio button; setting it checks that button.</summary>
        Public Property Value() As Integer
            Get
                Return _value
            End Get
            Set(ByVal value As Integer)
                _settingValue = True
                Try
                    For Each ctl As System.Windows.Forms.Control In Me.Controls
                        Dim rb As RadioButton = TryCast(ctl, RadioButton)
                        If rb IsNot Nothing Then rb.Checked = (rb.MyValue = value)
                    Next
                Finally
                    _settingValue = False
                End Try
                SetValue(value)
            End Set
        End Property

        Private Sub SetValue(ByVal newValue As Integer)
            If newValue = _value Then Return
            _value = newValue
            _binding.NotifyControlChanged(AddressOf ValueFromControl)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Value"))
        End Sub

        Private Function ValueFromControl() As Object
            Return FieldValues.ConvertTo(_value, _binding.GetFieldType())
        End Function

        Private Sub ReadFromBusinessObject()
            Dim v As Object = _binding.GetValue()
            Dim n As Integer = 0
            If v IsNot Nothing Then
                Try
                    n = Convert.ToInt32(v)
                Catch ex As Exception
                    n = 0
                End Try
            End If
            Me.Value = n
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim rb As RadioButton = TryCast(e.Control, RadioButton)
            If rb IsNot Nothing Then AddHandler rb.CheckedChanged, AddressOf OnRadioCheckedChanged
        End Sub

        ''' <summary>
        ''' A group with a transparent back colour shows what lies beneath it, painted after each
        ''' paint: Mono has no WS_EX_TRANSPARENT, and a group that paints nothing (as the
        ''' program's own does) would show black.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            MyBase.WndProc(m)
            If m.Msg = &HF AndAlso Me.BackColor.A < 255 AndAlso Me.IsHandleCreated Then
                Using g As System.Drawing.Graphics = Me.CreateGraphics()
                    PaintBeneath(g, Me.ClientRectangle)
                End Using
            End If
        End Sub

        ''' <summary>Paints the parent's background and picture beneath the area (in this group's coordinates).</summary>
        Friend Sub PaintBeneath(ByVal g As System.Drawing.Graphics, ByVal area As System.Drawing.Rectangle)
            If Me.Parent Is Nothing Then Return
            Dim state As System.Drawing.Drawing2D.GraphicsState = g.Save()
            Try
                g.TranslateTransform(-(Me.Left + area.X), -(Me.Top + area.Y))
                Dim beneath As New System.Drawing.Rectangle(Me.Left + area.X, Me.Top + area.Y, area.Width, area.Height)
                Using e As New System.Windows.Forms.PaintEventArgs(g, beneath)
                    Me.InvokePaintBackground(Me.Parent, e)
                    Me.InvokePaint(Me.Parent, e)
                End Using
            Finally
                g.Restore(state)
            End Try
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As System.Windows.Forms.ControlEventArgs)
            Dim rb As RadioButton = TryCast(e.Control, RadioButton)
            If rb IsNot Nothing Then RemoveHandler rb.CheckedChanged, AddressOf OnRadioCheckedChanged
            MyBase.OnControlRemoved(e)
        End Sub

        Private Sub OnRadioCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _settingValue Then Return
            Dim rb As RadioButton = CType(sender, RadioButton)
            If rb.Checked Then SetValue(rb.MyValue)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            _binding.Refresh()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _binding.BusinessObject = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " Label "

    ''' <summary>A label that can show a business object field (read only).</summary>
    Public Class Label
        Inherits System.Windows.Forms.Label

        Private ReadOnly _binding As FieldBinding
        Private _bindingFormat As String = ""

        Public Sub New()
            _binding = New FieldBinding(Me, AddressOf ReadFromBusinessObject)
        End Sub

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

        Public Property BindingFormat() As String
            Get
                Return _bindingFormat
            End Get
            Set(ByVal value As String)
                _bindingFormat = If(value, "")
                _binding.Refresh()
            End Set
        End Property

        Public Property IgnoreManageReadOnlyState As Boolean

        Public Property ParentContainer As IContainerControl

        Private Sub ReadFromBusinessObject()
            Me.Text = FieldValues.FormatValue(_binding.GetValue(), _bindingFormat)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            _binding.Refresh()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _binding.BusinessObject = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region " Button, TabPage "

    Public Class Button
        Inherits System.Windows.Forms.Button


        ''' <summary>
        ''' A button with a DialogResult on a modal form gives the form its result after the Click
        ''' handlers ran, so the form closes (and asks about unsaved changes) after them. Mono
        ''' closes a modal form as soon as its result is set, which would be before them.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Dim result As System.Windows.Forms.DialogResult = Me.DialogResult
            Dim form As System.Windows.Forms.Form = Me.FindForm()
            If result = System.Windows.Forms.DialogResult.None OrElse form Is Nothing OrElse Not form.Modal Then
                MyBase.OnClick(e)
                Return
            End If
            ' Unlike the Windows Forms button, whose OnClick gives the form the button's
            ' DialogResult before Click is raised, this one holds its own DialogResult at None
            ' while the Click handlers run. It gives that result to the form only after them, and
            ' only if the form's result is then None, so a result that a handler sets on the form
            ' is kept.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Try
                MyBase.OnClick(e)
            Finally
                Me.DialogResult = result
            End Try
            If form.DialogResult = System.Windows.Forms.DialogResult.None Then form.DialogResult = result
        End Sub

        Public Property ParentContainer As IContainerControl

    End Class

    Public Class TabPage
        Inherits System.Windows.Forms.TabPage


        Public Property ParentContainer As IContainerControl

    End Class

#End Region

#Region " TabOrderController "

    ''' <summary>
    ''' Gives controls a tab order by number: among the controls of one parent, those with a number
    ''' of 0 or more get TabIndex in the order of their numbers; -1 leaves a control as it is.
    ''' </summary>
    Public Class TabOrderController
        Inherits Component

        Private ReadOnly _orders As New Dictionary(Of System.Windows.Forms.Control, Double)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub SetTabOrder(ByVal ctl As System.Windows.Forms.Control, ByVal order As Double)
            If ctl Is Nothing Then Return
            Dim known As Boolean = _orders.ContainsKey(ctl)
            _orders(ctl) = order
            If Not known Then AddHandler ctl.HandleCreated, AddressOf OnControlHandleCreated
        End Sub

        Public Function GetTabOrder(ByVal ctl As System.Windows.Forms.Control) As Double
            Dim order As Double = -1
            If ctl IsNot Nothing AndAlso _orders.TryGetValue(ctl, order) Then Return order
            Return -1
        End Function

        Private Sub OnControlHandleCreated(ByVal sender As Object, ByVal e As EventArgs)
            Dim parent As System.Windows.Forms.Control = CType(sender, System.Windows.Forms.Control).Parent
            If parent Is Nothing Then Return
            Dim ordered As New List(Of System.Windows.Forms.Control)
            For Each child As System.Windows.Forms.Control In parent.Controls
                If GetTabOrder(child) >= 0 Then ordered.Add(child)
            Next
            ordered.Sort(Function(a, b)
                             Dim c As Integer = GetTabOrder(a).CompareTo(GetTabOrder(b))
                             If c <> 0 Then Return c
                             Return a.TabIndex.CompareTo(b.TabIndex)
                         End Function)
            ' The ordered controls take the lowest of the TabIndex values they already hold.
            Dim indexes As New List(Of Integer)
            For Each ctl As System.Windows.Forms.Control In ordered
                indexes.Add(ctl.TabIndex)
            Next
            indexes.Sort()
            For i As Integer = 0 To ordered.Count - 1
                ordered(i).TabIndex = indexes(i)
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                For Each ctl As System.Windows.Forms.Control In _orders.Keys
                    RemoveHandler ctl.HandleCreated, AddressOf OnControlHandleCreated
                Next
                _orders.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

End Namespace
