' Edits an expense transaction on a form built on TransactionEditBase, which takes the edit mode,
' transaction type and calling form. Once shown, the form sets its header text. After the tax
' amount box is validated, it is redrawn from TransactionBO1, but only when no tax percent is set.
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports FenlaBex.Business
Imports MicroFour.StrataFrame.Business

Namespace FenlaBex
Public Class TransactionEditExpenseStd
    Inherits TransactionEditBase

#Region " Declarations "
#End Region

#Region " Constructors "


    ''' <summary>
    ''' The base constructor gets all three arguments before InitializeComponent creates this form's
    ''' controls.
    ''' </summary>
    Public Sub New(ByVal editMode As BusinessEditingState, ByVal transactionType As TransactionBO.FenlaBexTransactionTypes, ByVal callingForm As System.Windows.Forms.Form)
        MyBase.New(editMode, transactionType, callingForm)
        Me.InitializeComponent()
    End Sub

#End Region

#Region " Form Event Handlers "

    Private Sub TransactionEditExpenseStd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub uxTaxCombo_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles uxTaxCombo.ListPopulating

    End Sub

    Private Sub TransactionEditExpenseStd_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        FormHeader.Title = "Expense Transaction"
        ' The detail line under the title is left empty.
        FormHeader.DetailText = ""
    End Sub

#End Region

#Region " Control Event Handlers "

    Private Sub uxTaxAmtText_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxTaxAmtText.Validated
        ' With a TaxPercent of 0, the tax amount box is refreshed from TransactionBO1. Any other
        ' percent skips the refresh.
        If Me.TransactionBO1.TaxPercent = 0 Then
            Me.TransactionBO1.Refresh(Me.uxTaxAmtText)
        End If

    End Sub

#End Region

End Class
End Namespace
