' Stand-in for the StrataFrame maintenance tool strip: New, Edit, Delete, Save and Undo buttons
' that call the actions of the StandardForm named as ParentContainer, with Save and Undo enabled
' only while the form's primary business object has unsaved changes.

Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class MaintenanceFormToolStrip
        Inherits System.Windows.Forms.ToolStrip

        Private ReadOnly _newButton As New System.Windows.Forms.ToolStripButton("New")
        Private ReadOnly _editButton As New System.Windows.Forms.ToolStripButton("Edit")
        Private ReadOnly _deleteButton As New System.Windows.Forms.ToolStripButton("Delete")
        Private ReadOnly _separator As New System.Windows.Forms.ToolStripSeparator
        Private ReadOnly _saveButton As New System.Windows.Forms.ToolStripButton("Save")
        Private ReadOnly _undoButton As New System.Windows.Forms.ToolStripButton("Undo")
        Private _parentContainer As IContainerControl
        Private _includeEditButton As Boolean = True
        Private _autoManageIsDirtyChangedEvent As Boolean = True
        Private _useAlternateThemeColors As Boolean
        Private _watchedObject As BusinessLayer

        Public Sub New()
            MyBase.New(New System.Windows.Forms.ToolStripItem() {})
            _newButton.Name = "tsbNew"
            _editButton.Name = "tsbEdit"
            _deleteButton.Name = "tsbDelete"
            _saveButton.Name = "tsbSave"
            _undoButton.Name = "tsbUndo"
            Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {_newButton, _editButton, _deleteButton, _separator, _saveButton, _undoButton})
            For Each item As System.Windows.Forms.ToolStripItem In Me.Items
                item.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
            Next
            AddHandler _newButton.Click, Sub(s As Object, e As EventArgs) RunOnForm(Sub(f As StandardForm) f.Add())
            AddHandler _editButton.Click, Sub(s As Object, e As EventArgs) RunOnForm(Sub(f As StandardForm) f.Edit())
            AddHandler _deleteButton.Click, Sub(s As Object, e As EventArgs) RunOnForm(Sub(f As StandardForm) f.Delete())
            AddHandler _saveButton.Click, Sub(s As Object, e As EventArgs) RunOnForm(Sub(f As StandardForm) f.Save())
            AddHandler _undoButton.Click, Sub(s As Object, e As EventArgs) RunOnForm(Sub(f As StandardForm) f.Undo())
            Me.Renderer = New ThemedToolStripRenderer(False)
        End Sub

        Public Property ParentContainer() As IContainerControl
            Get
                Return _parentContainer
            End Get
            Set(ByVal value As IContainerControl)
                _parentContainer = value
            End Set
        End Property

        Public Property IncludeEditButton() As Boolean
            Get
                Return _includeEditButton
            End Get
            Set(ByVal value As Boolean)
                _includeEditButton = value
                _editButton.Visible = value
            End Set
        End Property

        ''' <summary>When True, Save and Undo follow the IsDirty state of the form's primary business object.</summary>
        Public Property AutoManageIsDirtyChangedEvent() As Boolean
            Get
                Return _autoManageIsDirtyChangedEvent
            End Get
            Set(ByVal value As Boolean)
                _autoManageIsDirtyChangedEvent = value
                UpdateDirtyButtons()
            End Set
        End Property

        Public Property UseAlternateThemeColors() As Boolean
            Get
                Return _useAlternateThemeColors
            End Get
            Set(ByVal value As Boolean)
                _useAlternateThemeColors = value
                Me.Renderer = New ThemedToolStripRenderer(value)
            End Set
        End Property

        Public Property NewButtonText() As String
            Get
                Return _newButton.Text
            End Get
            Set(ByVal value As String)
                _newButton.Text = value
            End Set
        End Property

        Public Property EditButtonText() As String
            Get
                Return _editButton.Text
            End Get
            Set(ByVal value As String)
                _editButton.Text = value
            End Set
        End Property

        Public Property DeleteButtonText() As String
            Get
                Return _deleteButton.Text
            End Get
            Set(ByVal value As String)
                _deleteButton.Text = value
            End Set
        End Property

        Public Property SaveButtonText() As String
            Get
                Return _saveButton.Text
            End Get
            Set(ByVal value As String)
                _saveButton.Text = value
            End Set
        End Property

        Public Property UndoButtonText() As String
            Get
                Return _undoButton.Text
            End Get
            Set(ByVal value As String)
                _undoButton.Text = value
            End Set
        End Property

        Private Sub RunOnForm(ByVal action As Action(Of StandardForm))
            Dim form As StandardForm = TryCast(_parentContainer, StandardForm)
            If form Is Nothing Then form = TryCast(Me.FindForm(), StandardForm)
            If form IsNot Nothing Then action(form)
            UpdateDirtyButtons()
        End Sub

        Private Sub WatchPrimaryObject()
            Dim form As StandardForm = TryCast(_parentContainer, StandardForm)
            If form Is Nothing Then form = TryCast(Me.FindForm(), StandardForm)
            Dim bo As BusinessLayer = Nothing
            If form IsNot Nothing Then bo = form.PrimaryBusinessObject
            If bo Is _watchedObject Then Return
            If _watchedObject IsNot Nothing Then RemoveHandler _watchedObject.IsDirtyChanged, AddressOf OnIsDirtyChanged
            _watchedObject = bo
            If _watchedObject IsNot Nothing Then AddHandler _watchedObject.IsDirtyChanged, AddressOf OnIsDirtyChanged
            UpdateDirtyButtons()
        End Sub

        Private Sub OnIsDirtyChanged(ByVal sender As Object, ByVal e As EventArgs)
            UpdateDirtyButtons()
        End Sub

        Private Sub UpdateDirtyButtons()
            If Not _autoManageIsDirtyChangedEvent OrElse _watchedObject Is Nothing Then
                _saveButton.Enabled = True
                _undoButton.Enabled = True
                Return
            End If
            Dim dirty As Boolean = _watchedObject.IsDirty
            _saveButton.Enabled = dirty
            _undoButton.Enabled = dirty
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            WatchPrimaryObject()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _watchedObject IsNot Nothing Then
                RemoveHandler _watchedObject.IsDirtyChanged, AddressOf OnIsDirtyChanged
                _watchedObject = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
