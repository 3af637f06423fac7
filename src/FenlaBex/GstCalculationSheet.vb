' Runs the GST calculation sheet for the selected period. On load it fills the period selections,
' then loads the current period's activity statement, or adds a new one stamped with the
' selection's period dates. The button strip sends OK, Cancel, Refresh, Undo and Print to save,
' discard, reload or report on that statement. After every load, UpdatePaymentLabel sets the
' payment-or-refund caption from G9, G20 and the Yes box, and UpdateEditableState locks editing
' once lodged is ticked.
Imports FenlaBex.Business
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.Data

Namespace FenlaBex
Partial Public Class GstCalculationSheet
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region "Private Declarations"
#End Region

#Region "Form Events"


    ''' <summary>
    ''' The company name is appended to the header's existing title, and the period display is shown
    ''' in both the header detail and uxPeriodStart before the statement loads.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set the form title to include Company name
        uxFormHeader.Title &= My.Resources.Resources.titleSeparator & UserSettings.CompanyName

        'Set up the subtitle
        uxFormHeader.DetailText = My.Resources.Resources.selectionFormPeriodLabel & SelectionBO1.PeriodYearDisplay
        uxPeriodStart.Text = SelectionBO1.PeriodYearDisplay

        'Fill the tax

        LoadActivityStatement()

        'Set the form as the help
        HelpProviderMain.SetHelpNavigator(Me, HelpNavigator.TopicId)
        ' This registers the form's own help topic; OnHelpRequested reads back whatever navigator
        ' and keyword were registered for the control that raised the request.
        HelpProviderMain.SetHelpKeyword(Me, CStr(10000170))

    End Sub

    ''' <summary>
    ''' _loading is True only while the statement is being loaded or created, and is set back to
    ''' False at the end.
    ''' </summary>
    Private Sub LoadActivityStatement()
        _loading = True
        ActivityStatementBO1.FillForCurrentPeriod()

        ' With no row for the current period, a new statement is created from the selection's
        ' period end, start and option, so it matches the period shown in the header.
        If ActivityStatementBO1.Count = 0 Then
            ActivityStatementBO1.Add()
            ActivityStatementBO1.PeriodEnd = SelectionBO1.PeriodEnd
            ActivityStatementBO1.PeriodStart = SelectionBO1.PeriodStart
            ActivityStatementBO1.PeriodOption = SelectionBO1.PeriodOption

        End If

        ' Both updates run after the fill or add, so the caption and locked state reflect the row
        ' just loaded.
        UpdatePaymentLabel()
        UpdateEditableState()
        _loading = False
    End Sub

#End Region

    ''' <summary>
    ''' This fills the selection object whose period values the load code reads.
    ''' </summary>
    Private Sub FillSelections() Handles SelectionBO1.ParentFormLoading
        SelectionBO1.FillAll()

    End Sub

    Private Sub OnOkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculationSheetButtons1.OkButtonClicked

        ' The form closes only when the save succeeds, so a failed save keeps the edits on screen.
        If ActivityStatementBO1.Save() = SaveUndoResult.Success Then Me.Close()

    End Sub

    Private Sub OnCancelClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculationSheetButtons1.CancelButtonClicked
        ' Undo runs before closing, so unsaved statement edits are dropped rather than left
        ' pending.
        ActivityStatementBO1.Undo()
        Me.Close()
    End Sub

    Private Sub OnRefreshClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculationSheetButtons1.RefreshButtonClicked
        LoadActivityStatement()
        ' GST values are filled after the load because the load guarantees a statement row exists
        ' to fill; the payment label then follows the new amounts.
        ActivityStatementBO1.FillGstValuesForCurrentPeriod()
        UpdatePaymentLabel()
    End Sub

    Private Sub OnUndoClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculationSheetButtons1.UndoButtonClicked
        ActivityStatementBO1.Undo()    'Reload the form data, discarding any changes.
    End Sub

    Private Sub OnPrintClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculationSheetButtons1.PrintButtonClicked
        ' Preview is the only mode used, so the report always opens as a preview.
        Dim previewType As Reporting.PrintModes = Reporting.PrintModes.Preview

        ' When edits are pending the user is offered a save. If they decline, or the save leaves
        ' the object dirty, the check below skips the report, so it never runs over unsaved
        ' changes.
        If ActivityStatementBO1.IsDirty Then
            If MessageForm.ShowMessageByKey(MessageKeys.QuestionMessages.SaveBeforePrinting) = MessageFunctionType.Yes Then
                ActivityStatementBO1.Save()
            End If

            Me.Refresh()
        End If

        If ActivityStatementBO1.IsDirty = False Then
            Reporting.ReportEngine.RunReport(Reporting.FenlaBexReports.StatementOfActivity, previewType, Me)
        End If


    End Sub

#Region "uxPoundTax"


    Private Sub OnYesCheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxYesCheckBox.CheckStateChanged
        UpdatePaymentLabel()

    End Sub

    Private Sub UpdatePaymentLabel()


        ' With no statement row, the caption is blanked and neither check box is changed.
        If ActivityStatementBO1.Count > 0 Then
            ' No is cleared first, so it ends up checked only when GST on sales or on purchases is
            ' positive and Yes is unchecked.
            uxNoCheckBox.Checked = False

            Dim hasGstOnSales As Nullable(Of Boolean) = ActivityStatementBO1.G9 > 0
            Dim hasGstOnPurchases As Nullable(Of Boolean) = ActivityStatementBO1.G20 > 0

            ' For example, G9 = 0 and G20 = 250 passes this test. With Yes unchecked, No becomes
            ' checked and the refund text shows. With Yes checked, the payment text wins.
            If hasGstOnSales Or hasGstOnPurchases Then
                uxNoCheckBox.Checked = Not uxYesCheckBox.Checked
            End If

            If uxYesCheckBox.Checked Then
                uxPaymentRefundAmoutLabel.Text = My.Resources.Resources.paymentText
            ElseIf uxNoCheckBox.Checked Then
                uxPaymentRefundAmoutLabel.Text = My.Resources.Resources.refundText
            Else
                uxPaymentRefundAmoutLabel.Text = String.Empty
            End If
        Else
            uxPaymentRefundAmoutLabel.Text = String.Empty
        End If

    End Sub

    Private Sub OnEscapeKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.Escape Then
            ' Escape discards pending edits but leaves the form open, unlike Cancel.
            ActivityStatementBO1.Undo()
        End If

    End Sub

#End Region

#Region "If Lodged, disable fields"

    Private Sub UpdateEditableState()
        ' Ticking lodged disables the three editable fields and the Refresh and Undo buttons;
        ' clearing it enables them again.
        Dim noEdits As Boolean = uxLodged.Checked

        uxG07.Enabled = Not noEdits
        uxG15.Enabled = Not noEdits
        uxG18.Enabled = Not noEdits

        CalculationSheetButtons1.uxButtonRefresh.Enabled = Not noEdits
        CalculationSheetButtons1.uxButtonUndo.Enabled = Not noEdits

    End Sub

#End Region

    Private Sub OnLodgedCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxLodged.CheckedChanged

        If Not _loading Then
        End If

    End Sub

    Private Sub OnLodgedClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxLodged.Click

        If uxLodged.Checked Then
            ' Confirming saves any pending edits at once, while refusing clears the tick. The
            ' editable state below is updated either way, so a user clearing the box also unlocks
            ' the fields.
            If MessageForm.ShowMessageByKey(MessageKeys.QuestionMessages.LodgeGSTReturn) = MessageFunctionType.Yes Then
                'Lodge this data as the GST return
                If uxLodged.Checked And ActivityStatementBO1.IsDirty Then
                    Me.Save()
                End If
            Else
                uxLodged.Checked = False
            End If
        End If


        UpdateEditableState()

    End Sub

    Private Sub OnHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested, uxTabMain.HelpRequested, uxTabPageExpense.HelpRequested, uxG07.HelpRequested, uxG15.HelpRequested, uxG18.HelpRequested, uxLodged.HelpRequested, uxNoCheckBox.HelpRequested, uxYesCheckBox.HelpRequested, ux1A.HelpRequested, uxPaymentOrRefundAmount.HelpRequested, ux1B.HelpRequested

        ' Help opens with the navigator and keyword registered for the control that raised the
        ' request.
        FenlaBex.Base.Common.ShowHelp(HelpProviderMain.GetHelpNavigator(sender), HelpProviderMain.GetHelpKeyword(sender))

    End Sub

    Private Sub OnTabSelected(ByVal sender As Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles uxTabMain.SelectedTabChanged

    End Sub

    Private Sub OnButtonsLoaded(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculationSheetButtons1.Load

    End Sub
End Class
End Namespace
