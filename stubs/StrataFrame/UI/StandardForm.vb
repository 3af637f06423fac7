' Stand-in for the StrataFrame standard form: a form that knows its business objects (those
' whose ParentContainer is the form or that sit in its components), raises their
' ParentFormLoading before Load, and saves, undoes, adds, edits, deletes and navigates them.

Imports System.ComponentModel
Imports System.Reflection
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>
    ''' Collects the form's business objects by walking the declared fields of the runtime type up
    ''' to StandardForm, taking business objects held in IContainer fields and those whose
    ''' ParentContainer is the form, with the primary object first and no duplicates. Save, Undo and
    ''' Edit work through that list, while Add, Delete and navigation act only on
    ''' PrimaryBusinessObject. OnLoad applies deferred AutoScaleDimensions, hooks each object's
    ''' BrokenRulesAlert once (tracked in _alertHooked and unhooked in Dispose) and raises
    ''' ParentFormLoading before the base Load. OnFormClosing asks about unsaved changes and routes
    ''' the answer to Save or Undo.
    ''' </summary>
    Public Delegate Sub AfterSaveUndoByFormEventHandler(ByVal e As AfterSaveUndoByFormEventArgs)

    Public Class StandardForm
        Inherits System.Windows.Forms.Form
        Implements IContainerControl

        Private _primaryBusinessObject As BusinessLayer
        Private ReadOnly _alertHooked As New List(Of BusinessLayer)

        Private _autoShowBrokenRulesAlert As Boolean = True
        Private _autoShowDeleteConfirmation As Boolean = True
        Private _autoShowSaveChangesMessage As Boolean = True
        Private _autoDeleteMessage As String = "This record will be deleted. Are you sure you want to delete this record?"
        Private _autoDeleteTitle As String = "Delete Record"
        Private _autoSaveChangesMessage As String = "The information has changed. Do you want to save it?"
        Private _autoSaveChangesTitle As String = "Save Changes"
        Private _brokenRulesAlertText As String = "Please correct the following before continuing."
        Private _brokenRulesAlertTitle As String = "Broken Rules"
        Private _focusControlOnAdd As System.Windows.Forms.Control
        Private _focusControlOnEdit As System.Windows.Forms.Control
        Private _includeInFormAddType As IncludeInFormTypeOptions = IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Private _includeInFormDeleteType As IncludeInFormTypeOptions = IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Private _includeInFormEditType As IncludeInFormTypeOptions = IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Private _includeInFormSaveType As IncludeInFormTypeOptions = IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Private _includeInFormUndoType As IncludeInFormTypeOptions = IncludeInFormTypeOptions.FormsThatIncludeBusinessObject

        ''' <summary>Raised after Save has saved the form's business objects.</summary>
        Public Event AfterSave As AfterSaveUndoByFormEventHandler

#Region " Business objects "

        ''' <summary>The business object that Add, Delete, navigation and EditingState work on.</summary>
        Public Property PrimaryBusinessObject() As BusinessLayer
            Get
                Return _primaryBusinessObject
            End Get
            Set(ByVal value As BusinessLayer)
                _primaryBusinessObject = value
            End Set
        End Property

        ''' <summary>
        ''' The form's business objects: those whose ParentContainer is this form and those held in
        ''' the form's component containers, the primary one first.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property BusinessObjects() As List(Of BusinessLayer)
            Get
                Dim list As New List(Of BusinessLayer)
                If _primaryBusinessObject IsNot Nothing Then list.Add(_primaryBusinessObject)
                Dim t As Type = Me.GetType()
                While t IsNot Nothing AndAlso t IsNot GetType(StandardForm)
                    For Each fi As FieldInfo In t.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                        Dim value As Object = fi.GetValue(Me)
                        If TypeOf value Is IContainer Then
                            For Each c As IComponent In CType(value, IContainer).Components
                                Dim bo As BusinessLayer = TryCast(c, BusinessLayer)
                                If bo IsNot Nothing AndAlso Not list.Contains(bo) Then list.Add(bo)
                            Next
                        ElseIf TypeOf value Is BusinessLayer Then
                            Dim bo As BusinessLayer = CType(value, BusinessLayer)
                            If bo.ParentContainer Is Me AndAlso Not list.Contains(bo) Then list.Add(bo)
                        End If
                    Next
                    t = t.BaseType
                End While
                Return list
            End Get
        End Property

        ''' <summary>The editing state of the primary business object.</summary>
        <Browsable(False)> _
        Public ReadOnly Property EditingState() As BusinessEditingState
            Get
                If _primaryBusinessObject Is Nothing Then Return BusinessEditingState.Idle
                Return _primaryBusinessObject.EditingState
            End Get
        End Property

#End Region

#Region " Actions "

        ''' <summary>
        ''' Saves every business object of the form that has changes (none when
        ''' IncludeInFormSaveType is None). Stops at the first one that fails and returns its
        ''' result; raises AfterSave when all succeeded.
        ''' </summary>
        Public Function Save() As SaveUndoResult
            Me.Validate()
            Dim result As SaveUndoResult = SaveUndoResult.Success
            If _includeInFormSaveType <> IncludeInFormTypeOptions.None Then
                For Each bo As BusinessLayer In Me.BusinessObjects
                    If Not bo.IncludeInFormSave OrElse Not bo.IsDirty Then Continue For
                    result = bo.Save()
                    If result <> SaveUndoResult.Success Then
                        If result = SaveUndoResult.FailedBrokenRules AndAlso _autoShowBrokenRulesAlert Then ShowBrokenRules(bo)
                        Return result
                    End If
                Next
            End If
            RaiseEvent AfterSave(New AfterSaveUndoByFormEventArgs(result))
            Return result
        End Function

        ''' <summary>Rolls back the unsaved changes of the form's business objects.</summary>
        Public Sub Undo()
            If _includeInFormUndoType = IncludeInFormTypeOptions.None Then Return
            For Each bo As BusinessLayer In Me.BusinessObjects
                If bo.IncludeInFormUndo Then bo.Undo(BusinessUndoType.AllRows)
            Next
        End Sub

        ''' <summary>Adds a row to the primary business object and focuses FocusControlOnAdd.</summary>
        Public Sub Add()
            If _primaryBusinessObject Is Nothing OrElse _includeInFormAddType = IncludeInFormTypeOptions.None Then Return
            _primaryBusinessObject.Add()
            FocusControl(_focusControlOnAdd)
        End Sub

        ''' <summary>Starts editing the form's business objects and focuses FocusControlOnEdit.</summary>
        Public Sub Edit()
            If _includeInFormEditType = IncludeInFormTypeOptions.None Then Return
            For Each bo As BusinessLayer In Me.BusinessObjects
                If bo.IncludeInFormEdit OrElse bo Is _primaryBusinessObject Then bo.Edit()
            Next
            FocusControl(_focusControlOnEdit)
        End Sub

        ''' <summary>
        ''' Deletes the current row of the primary business object (after the confirmation when
        ''' AutoShowDeleteConfirmation is set); True when it was deleted.
        ''' </summary>
        Public Function Delete() As Boolean
            If _primaryBusinessObject Is Nothing OrElse _includeInFormDeleteType = IncludeInFormTypeOptions.None Then Return False
            If _primaryBusinessObject.Count = 0 Then Return False
            If _autoShowDeleteConfirmation Then
                Dim answer As Messaging.MessageFunctionType = Messaging.MessageForm.ShowText("AutoDeleteConfirmation", _autoDeleteMessage, _autoDeleteTitle, "YesNo", "Question")
                If answer <> Messaging.MessageFunctionType.Yes Then Return False
            End If
            Return _primaryBusinessObject.DeleteCurrentRow()
        End Function

        Public Sub NavigateFirst()
            If _primaryBusinessObject IsNot Nothing Then _primaryBusinessObject.MoveFirst()
        End Sub

        Public Sub NavigatePrior()
            If _primaryBusinessObject IsNot Nothing Then _primaryBusinessObject.MovePrior()
        End Sub

        Public Sub NavigateNext()
            If _primaryBusinessObject IsNot Nothing Then _primaryBusinessObject.MoveNext()
        End Sub

        Public Sub NavigateLast()
            If _primaryBusinessObject IsNot Nothing Then _primaryBusinessObject.MoveLast()
        End Sub

        ''' <summary>Moves the primary business object to the row with the key; False when there is none.</summary>
        Public Function NavigateToPrimaryKey(ByVal primaryKey As Object) As Boolean
            If _primaryBusinessObject Is Nothing Then Return False
            Return _primaryBusinessObject.NavigateToPrimaryKey(primaryKey)
        End Function

        ''' <summary>Shows a message of the message file (see MessageForm.ShowMessageByKey).</summary>
        Public Function ShowMessageByKey(ByVal key As String, ByVal ParamArray args() As Object) As Messaging.MessageFunctionType
            Return Messaging.MessageForm.ShowMessageByKey(key, args)
        End Function

        Private Sub FocusControl(ByVal ctl As System.Windows.Forms.Control)
            If ctl IsNot Nothing AndAlso ctl.CanFocus Then ctl.Focus()
        End Sub

        Private Sub ShowBrokenRules(ByVal bo As BusinessLayer)
            Dim text As String = _brokenRulesAlertText & Environment.NewLine & Environment.NewLine & bo.BrokenRules.ToMessageText()
            Messaging.MessageForm.ShowText("BrokenRulesAlert", text, _brokenRulesAlertTitle, "OK", "Warning")
        End Sub

        Private Sub OnBusinessObjectBrokenRulesAlert(ByVal sender As Object, ByVal e As EventArgs)
            ShowBrokenRules(CType(sender, BusinessLayer))
        End Sub

#End Region

#Region " Loading "

        Private _designScaleDimensions As System.Drawing.SizeF = System.Drawing.SizeF.Empty

        ''' <summary>
        ''' The dimensions the designer laid the form out for. A form derived from another designed
        ''' form sets them in the designer code of each; for such a form they take effect when it
        ''' loads, so the form and the controls of both parts are scaled once.
        ''' </summary>
        Public Shadows Property AutoScaleDimensions() As System.Drawing.SizeF
            Get
                If _designScaleDimensions.IsEmpty Then Return MyBase.AutoScaleDimensions
                Return _designScaleDimensions
            End Get
            Set(ByVal value As System.Drawing.SizeF)
                If Me.GetType().BaseType Is GetType(StandardForm) Then
                    MyBase.AutoScaleDimensions = value
                Else
                    _designScaleDimensions = value
                End If
            End Set
        End Property

        ''' <summary>Scales the form, raises ParentFormLoading on its business objects, then Load.</summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If Not _designScaleDimensions.IsEmpty Then
                MyBase.AutoScaleDimensions = _designScaleDimensions
                _designScaleDimensions = System.Drawing.SizeF.Empty
            End If
            If Not Me.DesignMode Then
                For Each bo As BusinessLayer In Me.BusinessObjects
                    If Not _alertHooked.Contains(bo) Then
                        AddHandler bo.BrokenRulesAlert, AddressOf OnBusinessObjectBrokenRulesAlert
                        _alertHooked.Add(bo)
                    End If
                    bo.RaiseParentFormLoading()
                Next
            End If
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>
        ''' With AutoShowSaveChangesMessage, closing the form while a business object has unsaved
        ''' changes asks whether to save them: Yes saves (and stays open if that fails), No
        ''' undoes them, Cancel keeps the form open.
        ''' </summary>
        Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel OrElse Not _autoShowSaveChangesMessage OrElse Me.DesignMode Then Return
            If _includeInFormSaveType = IncludeInFormTypeOptions.None Then Return
            Dim dirty As Boolean = False
            For Each bo As BusinessLayer In Me.BusinessObjects
                If bo.IncludeInFormSave AndAlso bo.IsDirty Then dirty = True
            Next
            If Not dirty Then Return
            Select Case Messaging.MessageForm.ShowText("AutoSaveChanges", _autoSaveChangesMessage, _autoSaveChangesTitle, "YesNoCancel", "Question")
                Case Messaging.MessageFunctionType.Yes
                    If Me.Save() <> SaveUndoResult.Success Then e.Cancel = True
                Case Messaging.MessageFunctionType.No
                    Me.Undo()
                Case Else
                    e.Cancel = True
            End Select
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                For Each bo As BusinessLayer In _alertHooked
                    RemoveHandler bo.BrokenRulesAlert, AddressOf OnBusinessObjectBrokenRulesAlert
                Next
                _alertHooked.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region

#Region " Designer properties "

        Public Property AutoShowBrokenRulesAlert() As Boolean
            Get
                Return _autoShowBrokenRulesAlert
            End Get
            Set(ByVal value As Boolean)
                _autoShowBrokenRulesAlert = value
            End Set
        End Property

        Public Property AutoShowDeleteConfirmation() As Boolean
            Get
                Return _autoShowDeleteConfirmation
            End Get
            Set(ByVal value As Boolean)
                _autoShowDeleteConfirmation = value
            End Set
        End Property

        Public Property AutoShowSaveChangesMessage() As Boolean
            Get
                Return _autoShowSaveChangesMessage
            End Get
            Set(ByVal value As Boolean)
                _autoShowSaveChangesMessage = value
            End Set
        End Property

        Public Property AutoShowSavingErrors As Boolean = True

        Public Property AutoDeleteMessage() As String
            Get
                Return _autoDeleteMessage
            End Get
            Set(ByVal value As String)
                _autoDeleteMessage = value
            End Set
        End Property

        Public Property AutoDeleteTitle() As String
            Get
                Return _autoDeleteTitle
            End Get
            Set(ByVal value As String)
                _autoDeleteTitle = value
            End Set
        End Property

        Public Property AutoSaveChangesMessage() As String
            Get
                Return _autoSaveChangesMessage
            End Get
            Set(ByVal value As String)
                _autoSaveChangesMessage = value
            End Set
        End Property

        Public Property AutoSaveChangesTitle() As String
            Get
                Return _autoSaveChangesTitle
            End Get
            Set(ByVal value As String)
                _autoSaveChangesTitle = value
            End Set
        End Property

        Public Property BrokenRulesAlertText() As String
            Get
                Return _brokenRulesAlertText
            End Get
            Set(ByVal value As String)
                _brokenRulesAlertText = value
            End Set
        End Property

        Public Property BrokenRulesAlertTextAdditionalRows As String = ""

        Public Property BrokenRulesAlertTitle() As String
            Get
                Return _brokenRulesAlertTitle
            End Get
            Set(ByVal value As String)
                _brokenRulesAlertTitle = value
            End Set
        End Property

        Public Property ErrorProviderBlinkStyle As System.Windows.Forms.ErrorBlinkStyle = System.Windows.Forms.ErrorBlinkStyle.BlinkIfDifferentError

        Public Property ErrorProviderIconAlignment As System.Windows.Forms.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.MiddleRight

        Public Property ErrorProviderIconPadding As Integer

        Public Property ErrorProviderRequiredFieldDesc As String = ""

        Public Property ErrorProviderRequiredFieldDescKey As String = ""

        ''' <summary>
        ''' In this stub UseErrorProvider and the ErrorProvider settings above are only stored and
        ''' never read, while StrataFrame's form uses them to mark bound controls whose fields break
        ''' rules.
        ''' </summary>
        Public Property UseErrorProvider As Boolean = True

        Public Property FocusControlOnAdd() As System.Windows.Forms.Control
            Get
                Return _focusControlOnAdd
            End Get
            Set(ByVal value As System.Windows.Forms.Control)
                _focusControlOnAdd = value
            End Set
        End Property

        Public Property FocusControlOnEdit() As System.Windows.Forms.Control
            Get
                Return _focusControlOnEdit
            End Get
            Set(ByVal value As System.Windows.Forms.Control)
                _focusControlOnEdit = value
            End Set
        End Property

        Public Property IncludeInFormAddType() As IncludeInFormTypeOptions
            Get
                Return _includeInFormAddType
            End Get
            Set(ByVal value As IncludeInFormTypeOptions)
                _includeInFormAddType = value
            End Set
        End Property

        Public Property IncludeInFormDeleteType() As IncludeInFormTypeOptions
            Get
                Return _includeInFormDeleteType
            End Get
            Set(ByVal value As IncludeInFormTypeOptions)
                _includeInFormDeleteType = value
            End Set
        End Property

        Public Property IncludeInFormEditType() As IncludeInFormTypeOptions
            Get
                Return _includeInFormEditType
            End Get
            Set(ByVal value As IncludeInFormTypeOptions)
                _includeInFormEditType = value
            End Set
        End Property

        Public Property IncludeInFormNavigateType As IncludeInFormTypeOptions = IncludeInFormTypeOptions.FormsThatIncludeBusinessObject

        Public Property IncludeInFormSaveType() As IncludeInFormTypeOptions
            Get
                Return _includeInFormSaveType
            End Get
            Set(ByVal value As IncludeInFormTypeOptions)
                _includeInFormSaveType = value
            End Set
        End Property

        Public Property IncludeInFormUndoType() As IncludeInFormTypeOptions
            Get
                Return _includeInFormUndoType
            End Get
            Set(ByVal value As IncludeInFormTypeOptions)
                _includeInFormUndoType = value
            End Set
        End Property

        Public Property RememberFormMaximizedState As Boolean = True

#End Region

    End Class

End Namespace
