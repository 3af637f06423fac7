' Drives the transaction side of the main window: it opens expense or income editor dialogs,
' confirms and deletes transactions, shows or hides the toolbar buttons for each tab, and reloads
' both transaction lists when a date filter changes. It also backs up and restores the data file
' and re-registers the data source. Almost every method branches on the name of the selected tab,
' and ExpenseBO or IncomeBO supplies the current row and the row count. UpdateButtonVisibility
' must set visibility before UpdateButtonStates runs, because the second method only enables or
' disables buttons that are visible. For a split expense, ConfirmDeleteTransaction deletes the
' child rows itself, and DeleteCurrentTransaction removes the current row.
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Data
Imports FenlaBex.Base
Imports FenlaBex.Business
Imports GTS.Library
Imports Janus.Windows.GridEX
Imports System.IO
Namespace FenlaBex
Partial Public Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region " Variables "
#End Region

#Region " Enums "
    ''' <summary>
    ''' Numbers the four main tabs in order from 0 to 3, but the methods below pick branches by
    ''' comparing tab names, not these values.
    ''' </summary>
    Private Enum MainTab As Integer
        Period = 0
        Expense = 1
        Income = 2
        Report = 3
    End Enum
#End Region

#Region " Methods "

    ''' <summary>
    ''' Chooses the editor form that matches the selected tab and shows it as a modal dialog. On any
    ''' other tab no dialog opens, but the buttons are still updated.
    ''' </summary>
    Private Sub EditTransaction(ByVal state As BusinessEditingState)

        Dim transactionType As TransactionBO.FenlaBexTransactionTypes
        Select Case Me.uxTabMain.SelectedTab.Name
            Case Me.uxTabPageExpense.Name
                transactionType = TransactionBO.FenlaBexTransactionTypes.Expense

                ' An empty list has no current row to edit, so the requested state is replaced
                ' with Adding. Clicking Edit on an empty Expense tab therefore opens a new
                ' transaction.
                If Me.ExpenseBO.Count = 0 Then
                    state = BusinessEditingState.Adding
                End If

                Me._activeChildForm = New FenlaBex.TransactionEditExpenseStd(state, transactionType, Me)

            Case Me.uxTabPageIncome.Name
                transactionType = TransactionBO.FenlaBexTransactionTypes.Income

                If Me.IncomeBO.Count = 0 Then
                    state = BusinessEditingState.Adding
                End If

                Me._activeChildForm = New FenlaBex.TransactionEditIncome(state, transactionType, Me)

            Case Else
                Me._activeChildForm = Nothing
        End Select

        ' ShowDialog blocks until the editor closes, so the wait cursor stays on while it is open.
        ' The reference is cleared afterwards so the closed form is no longer held.
        If Not IsNothing(Me._activeChildForm) Then
            Me.Cursor = Cursors.WaitCursor
            Me._activeChildForm.ShowDialog(Me)
            Me.Cursor = Cursors.Default
            Me._activeChildForm = Nothing
        End If

        ' Runs whether or not a dialog was shown, so rows added or removed in the editor are
        ' reflected in the Delete and Edit buttons.
        UpdateButtonStates()

    End Sub

    ''' <summary>
    ''' Acts only on the Expense or Income tab; on the other tabs nothing is deleted.
    ''' </summary>
    Friend Sub DeleteCurrentTransaction()
        Select Case Me.uxTabMain.SelectedTab.Name
            Case Me.uxTabPageExpense.Name
                Me.ExpenseBO.DeleteCurrentRow()
            Case Me.uxTabPageIncome.Name
                Me.IncomeBO.DeleteCurrentRow()
        End Select
    End Sub

    ''' <summary>
    ''' Determine if the currently selected transaction is split.
    ''' If it is split, ask if it should delete the transaction and all split items.
    ''' If it is not split, ask the user if they want to delete the current transaction.
    ''' </summary>
    ''' <returns>True on cancel, False if the transaction can be deleted.</returns>
    Friend Function ConfirmDeleteTransaction() As Boolean
        Dim grid As GridEX
        ' The single-delete message is the default, and only a split expense with children
        ' replaces it.
        Dim lMessageByKey As String = MessageLoader.GetMessageTextByKey("TransactionSingleDeleteConfirm")
        Dim promptAutoCashEntries As Boolean = False
        ' Stays MinValue on tabs that have no transaction date to check.
        Dim dateToCheck As DateTime = DateTime.MinValue

        Select Case Me.uxTabMain.SelectedTab.Name
            Case Me.uxTabPageExpense.Name
                grid = Me.uxGridExpenses
                dateToCheck = Common.NullSafeDate(Me.ExpenseBO.TransactionDate, DateTime.MinValue)
                ' A split parent with children gets the split message and is flagged so its
                ' children are deleted and the auto-cash wording is used.
                If Me.ExpenseBO.IsSplit Then
                    If Me.ExpenseBO.HasChildren Then
                        lMessageByKey = MessageLoader.GetMessageTextByKey("TransactionSplitDeleteConfirm")
                        promptAutoCashEntries = True
                        dateToCheck = Common.NullSafeDate(Me.ExpenseBO.TransactionDate, DateTime.MinValue)
                    End If
                ElseIf Me.ExpenseBO.IsSplitItem Then
                    'A transaction can be both Me.ExpenseBO.IsSplit & Me.ExpenseBO.IsSplitItem!
                    'If it is, it can be deleted here, otherwise no.
                    Me.ShowMessageByKey("TransactionSplitItemDeleteDeny")
                    ' True means the caller must not delete; a split item is blocked here before
                    ' any grid or period check runs.
                    Return True
                End If
            Case Me.uxTabPageIncome.Name
                grid = Me.uxGridIncome
                dateToCheck = Common.NullSafeDate(Me.IncomeBO.TransactionDate, DateTime.MinValue)
            Case Else
                grid = Nothing
        End Select

        If Not IsNothing(grid) Then
            If grid.RowCount > 0 Then
                Dim deleteTransaction As Boolean = False
                ' A date inside a lodged period gets the auto-cash-entries warning instead of the
                ' normal row prompt, with wording that depends on whether the expense is a split
                ' parent.
                If Me.IsDateInLodgedPeriod(dateToCheck) Then

                    Dim tmpStr As String = ""
                    If promptAutoCashEntries Then
                        tmpStr = MessageLoader.GetMessageTextByKey("TransactionSplitDeleteWithAutoCashEntries")
                    Else
                        tmpStr = MessageLoader.GetMessageTextByKey("TransactionDeleteWithAutoCashEntries")
                    End If
                    If Me.ShowMessageByKey("WarningWithAutoCashEntries", tmpStr, _
                                                        MessageLoader.GetMessageTextByKey("TransactionWasIn")) = _
                       MessageFunctionType.OK Then
                        Application.DoEvents()
                        deleteTransaction = True
                    Else
                        deleteTransaction = False
                    End If
                Else
                    ' The current row's Cas_Description, Cat_Description and Tra_Amount cell text
                    ' fill the placeholders of the chosen confirm message.
                    If (Me.ShowMessageByKey(lMessageByKey, _
                                            grid.CurrentRow.Cells("Cas_Description").Text, _
                                            grid.CurrentRow.Cells("Cat_Description").Text, _
                                            grid.CurrentRow.Cells("Tra_Amount").Text) = _
                        MessageFunctionType.OK) Then
                        Application.DoEvents()
                        deleteTransaction = True
                    Else
                        deleteTransaction = False
                    End If
                End If
                If deleteTransaction Then
                    If promptAutoCashEntries Then
                        ' Child rows of a split expense are removed here, before the caller
                        ' deletes the parent row.
                        Me.ExpenseBO.DeleteChildren()
                    End If
                    ' False tells the caller the deletion was confirmed.
                    Return False
                Else
                    Return True
                End If
            End If
        End If
    End Function

    Private Sub ValidateActiveTab()
        Dim collOfTabs As New Collection

        Select Case Me.uxTabMain.SelectedTab.Name
            Case Me.uxTabPagePeriod.Name
            Case Me.uxTabPageExpense.Name
            Case Me.uxTabPageIncome.Name
            Case Me.uxTabPageReport.Name
        End Select
    End Sub

    ''' <summary>
    ''' Builds one list of buttons to show and one to hide for the selected tab. For example, the
    ''' Report tab shows Preview and Print and hides Add, Delete and Edit. The Period tab hides all
    ''' five buttons.
    ''' </summary>
    Private Sub UpdateButtonVisibility()

        Dim collOfToolStripsToEnable As New Collection
        Dim collOfToolStripsToDisable As New Collection

        ' Layout is suspended so that toggling several buttons causes only one relayout at
        ' ResumeLayout.
        Me.SuspendLayout()

        Select Case Me.uxTabMain.SelectedTab.Name
            Case Me.uxTabPageExpense.Name, Me.uxTabPageIncome.Name
                collOfToolStripsToEnable.Add(Me.MainFormButtons1.uxButtonAdd)

                collOfToolStripsToEnable.Add(Me.MainFormButtons1.uxButtonDelete)
                collOfToolStripsToEnable.Add(Me.MainFormButtons1.uxButtonEdit)

                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonPreview)
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonPrint)
            Case Me.uxTabPageReport.Name
                collOfToolStripsToEnable.Add(Me.MainFormButtons1.uxButtonPreview)
                collOfToolStripsToEnable.Add(Me.MainFormButtons1.uxButtonPrint)

                ' disable 
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonAdd)
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonDelete)
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonEdit)
            Case Else
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonPreview)
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonPrint)

                ' disable 
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonAdd)
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonDelete)
                collOfToolStripsToDisable.Add(Me.MainFormButtons1.uxButtonEdit)
        End Select

        For Each o As Control In collOfToolStripsToDisable
            o.Visible = False
        Next
        For Each o As Control In collOfToolStripsToEnable
            o.Visible = True
        Next
        Me.ResumeLayout()

        ' Must run after visibility is set, because UpdateButtonStates skips buttons that are
        ' hidden.
        UpdateButtonStates()
    End Sub

    ''' <summary>
    ''' Enables Delete and Edit only when the active tab's list has at least one row. For example,
    ''' an Income tab with 0 rows disables both, and a tab with 3 rows enables both. Add is never
    ''' changed here.
    ''' </summary>
    Private Sub UpdateButtonStates()
        Dim transactionCount As Integer = 0

        Select Case Me.uxTabMain.SelectedTab.Name
            Case Me.uxTabPageExpense.Name
                transactionCount = Me.ExpenseBO.Count

            Case Me.uxTabPageIncome.Name
                transactionCount = Me.IncomeBO.Count
            Case Else
                transactionCount = 0
        End Select

        ' Hidden buttons keep whatever Enabled value they already had.
        If Me.MainFormButtons1.uxButtonDelete.Visible Then
            Me.MainFormButtons1.uxButtonDelete.Enabled = transactionCount > 0
        End If

        If Me.MainFormButtons1.uxButtonEdit.Visible Then
            Me.MainFormButtons1.uxButtonEdit.Enabled = transactionCount > 0
        End If

    End Sub


    ''' <summary>
    ''' With a single database the title is the application name and company name; otherwise the
    ''' data file name and " -&gt;" are appended.
    ''' </summary>
    Private Sub UpdateFormTitle()
        If AppSettings.SingleDatabase Then
            Me.Text = AppSettings.AppDisplayName & " - " & UserSettings.CompanyName
        Else
            Me.Text = AppSettings.AppDisplayName & " - " & UserSettings.CompanyName & _
                                                   " - " & AppSettings.DataMdbFileName & " ->"
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the from and to filters on both the Income and Expense tabs, so changing
    ''' any one of them reloads both lists.
    ''' </summary>
    Private Sub OnDateFilterValidated(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                        Handles _
                                                                        uxFilterToIncome.Validated, _
                                                                        uxFilterFromIncome.Validated, _
                                                                        uxFilterToExpense.Validated, _
                                                                        uxFilterFromExpense.Validated

        Me.Cursor = Cursors.WaitCursor

        ' The selection is saved before the lists are refilled, so the new filter dates are stored
        ' before the reload.
        Me.SelectionBO.Save()

        Me.RefreshTransactions()

        Me.Cursor = Cursors.Default
    End Sub

    Friend Sub RefreshExpenses()
        ' Fills the expense list by type, with an empty string as the second argument, then
        ' redraws the grid.
        Me.ExpenseBO.FillByTypeIncludingSelection(TransactionBO.FenlaBexTransactionTypes.Expense, "")
        Me.uxGridExpenses.Refresh()
    End Sub

    Private Sub RefreshTransactions()
        ' This method resets the cursor to Default at its end, which also ends the wait cursor set
        ' by OnDateFilterValidated.
        Me.Cursor = Cursors.WaitCursor
        Me.RefreshExpenses()
        Me.IncomeBO.FillByTypeIncludingSelection(TransactionBO.FenlaBexTransactionTypes.Income, "")

        ' Button states are recalculated because the row counts may change after the refill.
        Me.UpdateButtonStates()
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Returns True only when the wizard closes with OK; any other result falls through to the
    ''' Boolean default of False. The title is refreshed because the data file name may appear in
    ''' it.
    ''' </summary>
    Public Function RestoreData() As Boolean
        ' Using disposes the wizard even on the early Return.
        Using form As New RestoreDataWizard
            If form.ShowDialog(Me) = DialogResult.OK Then

                UpdateFormTitle()
                Return True

            End If
        End Using
    End Function

    ''' <summary>
    ''' When backupPrompt is True, the user first sees the last backup date (or a never-backed-up
    ''' notice), and any answer other than OK returns False.
    ''' </summary>
    Public Function BackupData(ByVal backupPrompt As Boolean) As Boolean
        If backupPrompt Then
            Dim lDate As Nullable(Of DateTime) = Me.SelectionBO.LastBackupDate
            Dim tmpMsgId As MessageFunctionType
            If IsNothing(lDate) Then
                tmpMsgId = Me.ShowMessageByKey("BackupNeverBackedup")
            Else
                tmpMsgId = Me.ShowMessageByKey("BackupLastBackup", lDate.ToString)
            End If
            If tmpMsgId <> MessageFunctionType.OK Then
                Return False
            End If
        End If

        ' The time is read once, so the suggested file name and the stored LastBackupDate are the
        ' same moment.
        Dim nNow As DateTime = DateTime.Now
        ' The suggestion is the company name, then the time in AppSettings.BackupDateFormat, then
        ' a trailing dot.
        Dim suggestedFilename As String = UserSettings.CompanyName & _
                                          nNow.ToString(AppSettings.BackupDateFormat) & "."
        Dim db As New FenlaBexDataMdbControl
        Dim backupFilename As String = db.SaveFile(FenlaBex.Base.FileType.Backup, , , suggestedFilename)

        ' An empty name from the save dialog means no copy is made, and the function returns the
        ' default False.
        If backupFilename.Length > 0 Then
            Try
                ' The two-argument File.Copy does not overwrite, so an existing target file throws
                ' and is reported by the Catch block.
                File.Copy(AppSettings.DataMdbFilePath, backupFilename)

                ' now log backup has succeeded
                Me.SelectionBO.LastBackupDate = nNow
                ' The backup is recorded only after the copy succeeds, so a failed copy leaves the
                ' previous date and path in place.
                Me.SelectionBO.LastBackupFilePath = backupFilename
                Me.SelectionBO.Save()

                Me.ShowMessageByKey("BackupCreated", backupFilename)

                Return True
            Catch ex As Exception
                MessageForm.ShowMessageByKey(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(FenlaBex.Base.ErrorCodes.CannotCopyBackupFile), _
                                             "Error: " & ex.Message)

                Return False
            End Try
        End If

    End Function


    Friend Sub RegisterDataSource(ByVal dataMdbControl As FenlaBexDataMdbControl)
        ' The existing "" entry (the business objects' data source) is removed before it is
        ' re-added, so switching data files replaces the registration instead of adding a second
        ' one with the same key.
        DataLayer.DataSources.Remove("")
        DataLayer.DataSources.Add(New AccessDataSourceItem("", AppSettings.DataConnectionString))

        ' A converted data file is notified only after the new connection is registered.
        If dataMdbControl.Converted Then
            dataMdbControl.AfterConvertedIsConnected()
        End If

        ' Reload runs last, so the business objects read from the newly registered source.
        LoadData()

    End Sub


    ''' <summary>
    ''' Returns whether the activity statement covering the date is marked lodged. NullDate skips
    ''' the lookup and returns False.
    ''' </summary>
    Protected Friend Function IsDateInLodgedPeriod(ByVal transactionDate As DateTime) As Boolean
        If transactionDate <> AppSettings.NullDate Then
            Me._activityStatement.FillLodgedByDate(transactionDate)
            ' Lodged is read through NullSafeBoolean, so a missing value still yields a Boolean.
            Return Common.NullSafeBoolean(Me._activityStatement.Lodged)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The value argument is not used; the result always comes from TaxYearBO's current TaxYear.
    ''' </summary>
    Private Function GetCurrentTaxYear(ByVal value As Object) As Integer
        Return Me.TaxYearBO.TaxYear
    End Function

#End Region

End Class

End Namespace
