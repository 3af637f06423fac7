' Base form for editing a business object's rows in a Janus grid. When the grid business object is
' empty, AddingRecord copies the typed cells into _newRowBO and calls AddNew. GetNewRow hands
' _newRowBO to the grid, and RecordAdded copies its IBOProperties back into the grid business
' object. OK saves the changes and Cancel undoes them, and deleting a row asks for confirmation
' first. GridBO and NewRowBO must be assigned before the grid raises events, because the handlers
' use both fields directly.
Imports System.ComponentModel

Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.UI.Windows.Forms

Imports FenlaBex.Base

Imports Janus.Windows.GridEX

Namespace FenlaBex
Public Class MaintenanceGridBase
    Inherits StandardForm

#Region " Properties "
    ''' <summary>
    ''' Stores the scratch record that collects new-row values between AddingRecord, GetNewRow and
    ''' RecordAdded.
    ''' </summary>
    Public WriteOnly Property NewRowBO() As Object
        Set(ByVal value As Object)
            _newRowBO = value
        End Set
    End Property
    ' A Property that will hold a reference to the appropriate GridBO in the implementation
    Private _gridBO As Object
    ''' <summary>
    ''' The property is typed Object, so Save, Undo, AddNew and the indexer calls on it are late
    ''' bound.
    ''' </summary>
    Public Property GridBO() As Object
        Get
            Return _gridBO
        End Get
        Set(ByVal value As Object)
            _gridBO = value
        End Set
    End Property

#End Region

#Region " Button Functionality "

    Private Sub MaintenanceGridButtons1_OkButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaintenanceGridButtons1.OkButtonClicked
        ' DialogResult is set only when the save succeeds, so a failed save leaves the form open
        ' for correction.
        If _gridBO.Save() = SaveUndoResult.Success Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub MaintenanceGridButtons1_CancelButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaintenanceGridButtons1.CancelButtonClicked
        ' Only the current row is reverted before the dialog closes with Cancel.
        _gridBO.Undo(BusinessUndoType.CurrentRowOnly)
        Me.DialogResult = DialogResult.Cancel
    End Sub

#End Region

#Region " Shared Grid Functionality "

    ''' <summary>
    ''' Copies each root-table column value from _newRowBO into the grid business object, but only
    ''' while it holds exactly one row.
    ''' </summary>
    Protected Sub GridBO_AfterAddNew(ByVal e As System.EventArgs)
        ' So we don't get into infinite loops.
        If _gridBO.RowCount = 1 Then
            Dim gridRow As GridEXRow = Me.uxGrid.CurrentRow

            For Each roColumn As GridEXColumn In Me.uxGrid.RootTable.Columns
                _gridBO(roColumn.DataMember) = _newRowBO(roColumn.DataMember)
            Next
        End If
    End Sub

#End Region

#Region " Add New Functionality "

    Protected _newRowBO As Object
    ''' <summary>
    ''' Set by AddingRecord when the grid business object is empty, and cleared again by
    ''' RecordAdded.
    ''' </summary>
    Protected _firstNewRow As Boolean = False

    Private Sub uxGrid_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles uxGrid.AddingRecord
        If _gridBO.RowCount = 0 Then
            ' NOTE: Only the first call to AddingRecord will have 
            '       0 records. It will raise a second time with 1 record. Also,
            '       this flag is needed to avoid a JanusGrid Bug with AllowNew and
            '       multiple levels of nested collections.
            Me._firstNewRow = True

            Dim gridRow As GridEXRow = CType(sender, GridEX).CurrentRow

            For Each colColumn As GridEXColumn In Me.uxGrid.RootTable.Columns
                ' Grabs all of the values that were entered into the grid and put them
                ' in the newRowBO
                Me._newRowBO(colColumn.DataMember) = gridRow.Cells(colColumn.DataMember).Value
            Next

            ' AddNew raises RowCount to 1, so the second AddingRecord event skips this branch.
            Me._gridBO.AddNew()
        End If
    End Sub

    Private Sub uxGrid_GetNewRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.GetNewRowEventArgs) Handles uxGrid.GetNewRow

        If Not IsNothing(Me._newRowBO) Then
            Dim dc As Object = Me._newRowBO.CreateDuplicateCopy()
            Dim newdataobject As Object = Me._newRowBO.GetNewBusinessObjectBase()

            ' The grid receives _newRowBO itself as the new row object. When _newRowBO is Nothing,
            ' e.NewRow is left untouched.
            e.NewRow = Me._newRowBO
        End If
    End Sub

    Private Sub uxGrid_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxGrid.RecordAdded
        ' The first added row discards the pending edit of row 0, and later rows accept their
        ' changes. Both paths then copy the _newRowBO values.
        If Me._firstNewRow Then
            _gridBO.CancelEdit(0)
            Me._firstNewRow = False
        Else
            ' sets the current properties on the current record
            _gridBO.AcceptChanges()
        End If
        Dim propName As String
        ' Every name in IBOProperties is copied from _newRowBO into the grid business object's
        ' current row.
        For Each propName In _gridBO.IBOProperties
            _gridBO(propName) = _newRowBO(propName)
        Next
    End Sub

#End Region

#Region " Row Deletion Functionality "

    Private Sub DoConfirmationDialogs(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowActionCancelEventArgs) Handles uxGrid.DeletingRecord
        ' ConfirmationCheck returns True to cancel the deletion.
        e.Cancel = ConfirmationCheck()
    End Sub

    ''' <summary>
    ''' The result starts False and becomes True only when the grid has rows and LEAVECONFIRM
    ''' returns anything other than OK. For example, any answer other than OK with two rows cancels
    ''' the delete.
    ''' </summary>
    Private Function ConfirmationCheck() As Boolean
        Dim result As Boolean

        With Me.uxGrid
            If Not IsNothing(Me.uxGrid) Then
                If .RowCount > 0 Then
                    ' Declaring vars(2) makes three elements, indexes 0 to 2, which are passed to
                    ' the message as empty strings.
                    Dim vars(2) As Object

                    vars(0) = ""
                    vars(1) = ""
                    vars(2) = ""


                    If Me.ShowMessageByKey("LEAVECONFIRM", vars) <> MessageFunctionType.OK Then
                        result = True
                    End If
                End If
            End If
        End With

        Return result
    End Function

#End Region

    Private Sub MaintenanceGridBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
End Namespace
