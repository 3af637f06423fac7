' Income-editing form that passes its editing state, transaction type and calling form to the base
' form, sets its header and amount context menu when shown, and routes help requests through
' Common.ShowHelp.
Imports FenlaBex.Base

Namespace FenlaBex
Public Class TransactionEditIncome

    Public Sub New(ByVal editMode As MicroFour.StrataFrame.Business.BusinessEditingState, ByVal transactionType As FenlaBex.Business.TransactionBO.FenlaBexTransactionTypes, ByVal callingForm As System.Windows.Forms.Form)

        ' The base form must receive the mode, type and caller before this form's designer
        ' controls are created.
        MyBase.New(editMode, transactionType, callingForm)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region " Form Event handlers "

    Private Sub TransactionEditIncome_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        FormHeader.Title = "Edit Income Item"
        FormHeader.DetailText = ""

        uxAmtCollectedText.ContextMenuStrip = ContextMenuStrip1

    End Sub

    Private Sub TransactionEditIncome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' SetHelpKeyword takes a string, so the numeric id is converted; the TopicId navigator
        ' below makes it be read as a topic id.
        HelpProvider1.SetHelpKeyword(Me, CStr(10000140))
        HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
    End Sub

    Private Sub TransactionEditIncome_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        ' The sender is this form, so the cast to Control succeeds.
        Common.ShowHelp(HelpProvider1.GetHelpNavigator(CType(sender, System.Windows.Forms.Control)), HelpProvider1.GetHelpKeyword(CType(sender, System.Windows.Forms.Control)))

    End Sub

#End Region

End Class
End Namespace
