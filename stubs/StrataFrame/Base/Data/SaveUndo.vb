' Stand-in for the StrataFrame data layer: results and event arguments of save and undo.
Namespace MicroFour.StrataFrame.Data

    ''' <summary>
    ''' Outcome of a save.
    ''' </summary>
    Public Enum SaveUndoResult
        Success = 0
        AbortedByBeforeEvent = 1
        FailedBrokenRules = 2
        FailedError = 3
    End Enum

    ''' <summary>
    ''' Raised before a save or undo; setting Cancel stops it.
    ''' </summary>
    Public Class BeforeSaveUndoEventArgs
        Inherits EventArgs


        Public Property Cancel As Boolean
    End Class

    ''' <summary>
    ''' Raised after a save or undo of a business object.
    ''' </summary>
    Public Class AfterSaveUndoEventArgs
        Inherits EventArgs

        Private ReadOnly _result As SaveUndoResult

        Public Sub New(ByVal result As SaveUndoResult)
            _result = result
        End Sub

        Public ReadOnly Property Result() As SaveUndoResult
            Get
                Return _result
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Raised by a form after it saved or undid its business objects.
    ''' </summary>
    Public Class AfterSaveUndoByFormEventArgs
        Inherits AfterSaveUndoEventArgs

        Public Sub New(ByVal result As SaveUndoResult)
            MyBase.New(result)
        End Sub
    End Class

End Namespace
