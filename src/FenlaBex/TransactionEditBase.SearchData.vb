Imports FenlaBex.Business.TransactionBO

Namespace FenlaBex
Partial Public Class TransactionEditBase

    ''' <summary>
    ''' The main form calls this after it deleted a transaction while the dialog is open: the
    ''' expense list is filled again (a split transaction takes its items with it), the dialog
    ''' copies the calling grid's rows again and shows the grid's current row. With no rows left
    ''' the dialog closes.
    ''' </summary>
    Public Sub SearchData()
        If mnTransactionType = FenlaBexTransactionTypes.Expense Then
            moParentForm.RefreshExpenses()
        End If
        If moGridExControl IsNot Nothing AndAlso moGridExControl.RowCount = 0 Then
            TransactionBO1.CurrentDataTable.Rows.Clear()
            TransactionBO1.CurrentDataTable.AcceptChanges()
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            LoadFromCallingGrid()
            Me.NavigateToPrimaryKey(moParentForm.CurrentTransactionId)
        End If
    End Sub

End Class
End Namespace
