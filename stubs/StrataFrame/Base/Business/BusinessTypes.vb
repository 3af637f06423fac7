' Stand-in for the StrataFrame business layer: the enums and event arguments of business objects.
Namespace MicroFour.StrataFrame.Business

    ''' <summary>
    ''' What a business object (or a form) is doing with its current row.
    ''' </summary>
    Public Enum BusinessEditingState
        Idle = 0
        Editing = 1
        Adding = 2
    End Enum

    ''' <summary>
    ''' Which rows an Undo rolls back.
    ''' </summary>
    Public Enum BusinessUndoType
        CurrentRowOnly = 0
        AllRows = 1
    End Enum

    ''' <summary>
    ''' How CopyDataFrom takes the rows of the other business object.
    ''' </summary>
    Public Enum BusinessCloneDataType
        ClearAndFillFromDefaultView = 0
        AppendDataToTableFromDefaultView = 1
        ClearAndFillFromCompleteTable = 2
        AppendDataToTableFromCompleteTable = 3
    End Enum

    ''' <summary>
    ''' Which forms include a business object in their add, edit, save, ... actions.
    ''' </summary>
    <Flags()> _
    Public Enum IncludeInFormTypeOptions
        None = 0
        FormsThatIncludeBusinessObject = 1
        IncludeInFormSave = 2
        IncludeInFormInsertUpdateDelete = 4
        Editable = 8
        DoNotForceIncludeInFormEdit = 16
        DoNotForceIncludeInFormUndo = 32
    End Enum

    Public Delegate Sub BeforeDeleteEventHandler(ByVal e As BeforeDeleteEventArgs)
    Public Delegate Sub AfterDeleteEventHandler(ByVal e As AfterDeleteEventArgs)
    Public Delegate Sub NavigatedEventHandler(ByVal e As NavigatedEventArgs)
    Public Delegate Sub CheckRulesEventHandler(ByVal e As CheckRulesEventArgs)
    Public Delegate Sub BeforeSaveEventHandler(ByVal e As Data.BeforeSaveUndoEventArgs)
    Public Delegate Sub AfterSaveEventHandler(ByVal e As Data.AfterSaveUndoEventArgs)
    Public Delegate Sub AfterAddNewEventHandler(ByVal e As EventArgs)
    Public Delegate Sub SetDefaultValuesEventHandler()
    Public Delegate Sub ParentFormLoadingEventHandler()

    ''' <summary>
    ''' Raised before the current row is deleted; Cancel keeps it.
    ''' </summary>
    Public Class BeforeDeleteEventArgs
        Inherits EventArgs


        Public Property Cancel As Boolean
    End Class

    ''' <summary>
    ''' Raised after a row was deleted.
    ''' </summary>
    Public Class AfterDeleteEventArgs
        Inherits EventArgs

        Private ReadOnly _primaryKey As Object

        Public Sub New(ByVal primaryKey As Object)
            _primaryKey = primaryKey
        End Sub

        Public ReadOnly Property PrimaryKey() As Object
            Get
                Return _primaryKey
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Raised after the current row changed.
    ''' </summary>
    Public Class NavigatedEventArgs
        Inherits EventArgs

        Private ReadOnly _rowIndex As Integer

        Public Sub New(ByVal rowIndex As Integer)
            _rowIndex = rowIndex
        End Sub

        Public ReadOnly Property CurrentRowIndex() As Integer
            Get
                Return _rowIndex
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Passed to the rule check of a row.
    ''' </summary>
    Public Class CheckRulesEventArgs
        Inherits EventArgs

        Private ReadOnly _row As DataRow

        Public Sub New(ByVal row As DataRow)
            _row = row
        End Sub

        Public ReadOnly Property Row() As DataRow
            Get
                Return _row
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A rule that a row breaks: the field and the message.
    ''' </summary>
    Public Class BrokenRule
        Private ReadOnly _fieldName As String
        Private ReadOnly _message As String

        Public Sub New(ByVal fieldName As String, ByVal message As String)
            _fieldName = fieldName
            _message = message
        End Sub

        Public ReadOnly Property FieldName() As String
            Get
                Return _fieldName
            End Get
        End Property

        Public ReadOnly Property Message() As String
            Get
                Return _message
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return _message
        End Function
    End Class

    ''' <summary>
    ''' The broken rules of the last rule check.
    ''' </summary>
    Public Class BrokenRules
        Inherits System.Collections.ObjectModel.Collection(Of BrokenRule)

        ''' <summary>
        ''' The messages for one field, one a line ("" when the field breaks no rule).
        ''' </summary>
        Public Function GetMessages(ByVal fieldName As String) As String
            Return String.Join(Environment.NewLine, Me.Where(Function(r) String.Equals(r.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)).Select(Function(r) r.Message))
        End Function

        ''' <summary>
        ''' Every message, one a line.
        ''' </summary>
        Public Function ToMessageText() As String
            Return String.Join(Environment.NewLine, Me.Select(Function(r) r.Message))
        End Function
    End Class

End Namespace
