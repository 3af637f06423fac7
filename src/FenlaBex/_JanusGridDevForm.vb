' Lets the user add and edit tax codes in a Janus grid bound to TaxCodeBO1. New grid rows are held
' in a separate TaxCodeBO created at load, and their values are copied into TaxCodeBO1 once the
' grid commits the record. When TaxCodeBO1 is empty, AddingRecord creates its first row, and
' RecordAdded fills that row instead of appending another.
Namespace FenlaBex
Public Class _JanusGridDevForm

    Dim pLocalBusinessLayer As MicroFour.StrataFrame.Business.BusinessLayer
    ''' <summary>
    ''' Set only when a record is added while TaxCodeBO1 is empty, so RecordAdded reuses the row
    ''' NewRow made.
    ''' </summary>
    Dim pIsFirstNewRow As Boolean = False
    Dim pParentBusinessLayer As FenlaBex.Business.TaxCodeBO

    Private Sub MaintenanceGridButtons1_OkButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaintenanceGridButtons1.OkButtonClicked
        ' Any save result other than Success leaves the form open.
        If TaxCodeBO1.Save = MicroFour.StrataFrame.Data.SaveUndoResult.Success Then Me.Close()
    End Sub

    Private Sub TaxCodeBO1_ParentFormLoading() Handles TaxCodeBO1.ParentFormLoading
        Me.TaxCodeBO1.FillAll()
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        uxGrid.AutoSizeColumns()
        pLocalBusinessLayer = New Business.TaxCodeBO
        pParentBusinessLayer = Me.TaxCodeBO1
    End Sub

    Private Sub uxGrid_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles uxGrid.AddingRecord
        If pParentBusinessLayer.Count = 0 Then
            pIsFirstNewRow = True
            Dim xCurrentRow As Janus.Windows.GridEX.GridEXRow = CType(sender, Janus.Windows.GridEX.GridEX).CurrentRow
            For Each col As Janus.Windows.GridEX.GridEXColumn In uxGrid.RootTable.Columns
                ' Cell values are matched to business-object fields by each column's DataMember.
                pLocalBusinessLayer.Item(col.DataMember) = xCurrentRow.Cells(col.DataMember).Value
            Next col
            pParentBusinessLayer.NewRow()
        End If
    End Sub

    Private Sub uxGrid_GetNewRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.GetNewRowEventArgs) Handles uxGrid.GetNewRow
        If Not IsNothing(pLocalBusinessLayer) Then
            ' Clearing before Add leaves the grid's new row backed by a single fresh record.
            pLocalBusinessLayer.Clear()
            pLocalBusinessLayer.Add()
            e.NewRow = pLocalBusinessLayer
        End If
    End Sub

    Private Sub uxGrid_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxGrid.RecordAdded
        ' With an empty list, the first record fills row 0 and clears the flag. Every later record
        ' appends a row with Add before its fields are copied.
        If pIsFirstNewRow Then
            pParentBusinessLayer.MoveAbsolute(0)
            pIsFirstNewRow = False
        Else
            pParentBusinessLayer.Add()
        End If
        For Each field As String In pParentBusinessLayer.AllFieldsList
            pParentBusinessLayer(field) = pLocalBusinessLayer(field)
        Next
    End Sub

    Private Sub TaxCodeBO1_AfterAddNew(ByVal e As System.EventArgs) Handles TaxCodeBO1.AfterAddNew
        ' Runs the copy only when the parent holds a single row.
        If pParentBusinessLayer.Count = 1 Then
            Dim xCurrentRow As Janus.Windows.GridEX.GridEXRow = uxGrid.CurrentRow
            For Each col As Janus.Windows.GridEX.GridEXColumn In uxGrid.RootTable.Columns
                pParentBusinessLayer.Item(col.DataMember) = pLocalBusinessLayer(col.DataMember)
            Next col
        End If
    End Sub
End Class
End Namespace
