' Menu commands and the transaction search dialog for the main form. ConfigureGridColumns formats
' the money columns of the expense and income grids. The New, Open and Save As commands each get
' an Access database path through FenlaBexDataMdbControl and validate it. On success each stores
' the path in AppSettings, replaces the StrataFrame data source under the empty key, and calls
' LoadData with _loading raised. The search handlers turn the dialog's record type choice into a
' stored record code before the query runs. After OK, the chosen transaction is found in ExpenseBO
' or IncomeBO and its tab is selected.
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Configuration
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports FenlaBex.Base
Imports FenlaBex.Business
Imports System.IO
Imports Janus.Windows.GridEX

Namespace FenlaBex
Partial Public Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region "Form Events"

    ''' <summary>
    ''' Sets up the expense grid and then the income grid, reusing the grid, column and moneyColumns
    ''' variables for both. The expense grid gets four money columns, and the income grid gets two.
    ''' </summary>
    Private Sub ConfigureGridColumns()

        Try

            ' Set the data binding for the grid account code dropdowns.
            uxGridExpenses.RootTable.Columns(TransactionFields.AccountCode).DropDown.SetDataBinding(AccountCodeBindingSource, String.Empty)
            ' Both grid dropdowns bind to the same AccountCodeBindingSource. The empty data member
            ' binds to the source itself rather than to a named member.
            uxGridIncome.RootTable.Columns(TransactionFields.AccountCode).DropDown.SetDataBinding(AccountCodeBindingSource, String.Empty)

            ' Set up the grid.
            Dim grid As Janus.Windows.GridEX.GridEX = uxGridExpenses
            Dim column As GridEXColumn
            ' Removes any existing sort keys from the expense grid; the income grid is cleared the
            ' same way below.
            grid.RootTable.SortKeys.Clear()

            ' Set the number format on the money columns.
            Dim moneyColumns As New Collection
            ' A VB Collection holds the column keys as Object; the For Each below reads each one
            ' back as a String key.
            moneyColumns.Add(TransactionFields.Amount)
            moneyColumns.Add(TransactionFields.GstAmount)
            moneyColumns.Add(TransactionFields.CapitalPurchase)
            moneyColumns.Add(TransactionFields.CapitalPurchaseGst)

            For Each columnKey As String In moneyColumns
                column = grid.RootTable.Columns(columnKey)
                column.FormatString = BusinessSettings.FormatString_Money
                column.FormatMode = Janus.Windows.GridEX.FormatMode.UseIFormattable
                column.RightMargin = 7
                ' Amount gets no footer total, while GstAmount, CapitalPurchase and
                ' CapitalPurchaseGst are summed, so the expense footer never shows a total for
                ' Amount.
                If column.Key = TransactionFields.Amount Then
                    column.AggregateFunction = AggregateFunction.None
                Else
                    column.AggregateFunction = AggregateFunction.Sum
                End If
                column.TotalFormatString = BusinessSettings.FormatString_Money
                column.TotalFormatMode = Janus.Windows.GridEX.FormatMode.UseIFormattable
            Next

            ' Reduce the column caption wrapping for long column names in the expense grid.
            For Each column In grid.RootTable.Columns
                ' InStr is 1-based and returns 0 when there is no match, so "> 1" needs a tilde
                ' that is not the first character. For example, "Capital~Purchase" gives 8 and
                ' becomes "Capital Purchase". A caption starting with "~", and any hidden column,
                ' is left unchanged. Replace swaps every tilde, not only the first.
                If column.Visible AndAlso
                        InStr(column.Caption, "~") > 1 Then
                    column.Caption = column.Caption.Replace("~", " ")
                End If
            Next

            ' Set up the grid.
            grid = uxGridIncome
            grid.RootTable.SortKeys.Clear()

            ' Set the number format on the money columns.
            moneyColumns.Clear()
            ' The income grid formats only WithholdingTax and CapitalPurchaseGst, and both are
            ' always summed; there is no Amount exception here.
            moneyColumns.Add(TransactionFields.WithholdingTax)
            moneyColumns.Add(TransactionFields.CapitalPurchaseGst)

            For Each columnKey As String In moneyColumns
                column = grid.RootTable.Columns(columnKey)
                column.FormatString = BusinessSettings.FormatString_Money
                column.FormatMode = Janus.Windows.GridEX.FormatMode.UseIFormattable
                column.RightMargin = 7
                column.AggregateFunction = AggregateFunction.Sum
                column.TotalFormatString = BusinessSettings.FormatString_Money
                column.TotalFormatMode = Janus.Windows.GridEX.FormatMode.UseIFormattable
            Next

            ' Reduce the column caption wrapping for long column names in the income grid.
            For Each column In grid.RootTable.Columns
                If column.Visible AndAlso
                        InStr(column.Caption, "~") > 1 Then
                    column.Caption = column.Caption.Replace("~", " ")
                End If
            Next

            ' Highlight the gst amount when it has a value.
            column = uxGridExpenses.RootTable.Columns(TransactionFields.GstAmount)
            ' The condition matches every GstAmount cell that is not DBNull, zero included. Only
            ' the ForeColor of the grid's named format style is copied onto it.
            Dim formatCondition As New GridEXFormatCondition(column, ConditionOperator.NotEqual, DBNull.Value)
            formatCondition.FormatStyle.ForeColor = uxGridExpenses.FormatStyles(BusinessSettings.TransactionCssNonZeroGst).ForeColor
            uxGridExpenses.RootTable.FormatConditions.Add(formatCondition)

        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its original stack trace.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Only double-clicks on the income grid reach this handler, which opens the current
    ''' transaction through EditTransaction with the Idle state.
    ''' </summary>
    Private Sub HandleRowAction( _
        ByVal sender As System.Object, _
        ByVal e As Janus.Windows.GridEX.RowActionEventArgs) _
            Handles uxGridIncome.RowDoubleClick

        EditTransaction(BusinessEditingState.Idle)

    End Sub

    ''' <summary>
    ''' Creates a new database. The embedded default database resource is written to the chosen
    ''' path, and the copy is then validated and made the active data source. An empty path, or a
    ''' failed resource write, leaves the current database in place.
    ''' </summary>
    Private Sub OnDataFileNewClick( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
            Handles FileNewMenuItem.Click

        Dim wizard As New FenlaBexDataMdbControl
        Dim dataMdbFile As String
        dataMdbFile = wizard.SaveFile( _
            FileType.DatabaseFile, _
            "", _
            "Create a New FenlaBex Database", _
            "", _
            AppSettings.DefaultFileOpenFolder, _
            True)

        If dataMdbFile.Length > 0 Then
            If ResourceHelper.WriteEmbeddedResourceFile(AppSettings.DefaultMdbFileName, dataMdbFile) Then

                ' The file has just been written from the embedded resource, so conversion and
                ' every prompt are switched off before validation.
                wizard.ConvertIfEarlierVersion = False
                wizard.PromptForConversion = False
                wizard.PromptOpenAnotherDatabaseOnError = False
                Me.Cursor = Cursors.WaitCursor
                If wizard.ValidateDataMdb(dataMdbFile) Then
                    ' Set the new data source for StrataFrame.
                    AppSettings.DataMdbFilePath = dataMdbFile
                    ' The entry under the empty key is removed before the new one is added, so
                    ' exactly one data source carries that key. AppSettings.DataMdbFilePath is
                    ' assigned before AppSettings.DataConnectionString is read; the Open and Save
                    ' As handlers follow the same order.
                    DataLayer.DataSources.Remove("")
                    DataLayer.DataSources.Add(New AccessDataSourceItem("", AppSettings.DataConnectionString))
                    ' _loading is set only around the LoadData call and cleared again
                    ' afterwards.
                    _loading = True
                    Me.Cursor = Cursors.WaitCursor
                    LoadData()
                    _loading = False
                End If
                ' Reached whether or not validation passed, so the wait cursor set above is always
                ' cleared on this path.
                Me.Cursor = Cursors.Default
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens an existing database. Conversion and prompts are on, so validation may upgrade an
    ''' older file and offer to open another on error.
    ''' </summary>
    Private Sub OnDataFileOpenClick( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
            Handles FileOpenMenuItem.Click

        Dim wizard As New FenlaBexDataMdbControl
        Dim dataMdbFile As String
        dataMdbFile = wizard.OpenFile(FileType.DatabaseFile, "", "", "")

        If dataMdbFile.Length > 0 Then
            wizard.ConvertIfEarlierVersion = True
            wizard.PromptForConversion = True
            wizard.PromptOpenAnotherDatabaseOnError = True
            Me.Cursor = Cursors.WaitCursor
            If wizard.ValidateDataMdb(dataMdbFile) Then
                ' Set the new data source for StrataFrame.
                AppSettings.DataMdbFilePath = wizard.SourceMdbPath
                DataLayer.DataSources.Remove("")
                DataLayer.DataSources.Add(New AccessDataSourceItem("", AppSettings.DataConnectionString))
                ' For a converted file, AfterConvertedIsConnected runs after the new data source
                ' is registered and before LoadData, and the upgrade message appears only after
                ' the load finishes.
                If wizard.Converted Then
                    wizard.AfterConvertedIsConnected()
                    _loading = True
                    LoadData()
                    _loading = False
                    MessageForm.ShowMessageByKey("DataMdbUpgracted")
                Else
                    _loading = True
                    LoadData()
                    _loading = False
                End If
            End If
        End If

        ' Outside every If, so the cursor is reset even when the dialog returned no path or
        ' validation failed.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies the open database to a new path, overwriting any existing file there, and then
    ''' switches the application to the copy. The original file is only read.
    ''' </summary>
    Private Sub OnDataFileSaveAsClick( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
            Handles FileSaveAsMenuItem.Click

        Dim wizard As New FenlaBexDataMdbControl
        Dim dataMdbFile As String
        dataMdbFile = wizard.SaveFile( _
            FileType.DatabaseFile, _
            "", _
            "Save a Copy of the FenlaBex Database As", _
            "", _
            AppSettings.DefaultFileOpenFolder, _
            True)

        ' Compares with ignoreCase True, so "Books.mdb" and "BOOKS.MDB" count as the same file and
        ' the copy is refused.
        If String.Compare(dataMdbFile, AppSettings.DataMdbFilePath, True) = 0 Then
            ShowMessageByKey("Cannot overwrite the currently open database.")
            Return
        End If

        If dataMdbFile.Length > 0 Then

            Me.Cursor = Cursors.WaitCursor
            File.Copy(AppSettings.DataMdbFilePath, dataMdbFile, True)
            ' Validation and the data source switch happen only if the copied file is found on
            ' disk.
            If File.Exists(dataMdbFile) Then
                wizard.ConvertIfEarlierVersion = False
                wizard.PromptForConversion = False
                wizard.PromptOpenAnotherDatabaseOnError = False
                Me.Cursor = Cursors.WaitCursor
                If wizard.ValidateDataMdb(dataMdbFile) Then
                    ' Set the new data source for StrataFrame.
                    AppSettings.DataMdbFilePath = dataMdbFile
                    DataLayer.DataSources.Remove("")
                    DataLayer.DataSources.Add(New AccessDataSourceItem("", AppSettings.DataConnectionString))
                    _loading = True
                    LoadData()
                    _loading = False
                End If
            End If
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub OnRestoreDataClick( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
            Handles FileRestoreMenuItem.Click

        RestoreData()

    End Sub

    Private Sub OnBackupDataClick( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
            Handles FileBackupMenuItem.Click

        BackupData(False)

    End Sub

    Private Sub OnExitClick( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
            Handles FileExitMenuItem.Click

        Me.Close()

    End Sub

    Private Sub OnAboutClick( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
            Handles HelpAboutMenuItem.Click

        ' The Using block disposes the dialog after it closes. This dialog is the only one here
        ' shown with the main form as owner.
        Using dialog As New AboutBox
            dialog.ShowDialog(Me)
        End Using

    End Sub

    Private Sub OnCalculationSheetClick(sender As System.Object, e As System.EventArgs) Handles ToolsGstCalculationSheetMenuItem.Click
        Using dialog As New GstCalculationSheet
            dialog.ShowDialog()
        End Using

    End Sub

    Private Sub OnAccountCodesMaintenanceClick(sender As System.Object, e As System.EventArgs) Handles CodesAccountsMenuItem.Click
        Using dialog As New MaintenanceGridAccountCodes
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub OnTaxCodeMaintenanceClick(sender As System.Object, e As System.EventArgs) Handles CodesTaxMenuItem.Click
        Using dialog As New MaintenanceGridTaxCode
            dialog.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Snapshots the selection mode before the settings dialog, so the restart message appears only
    ''' when the dialog changed it. The title is refreshed in every case.
    ''' </summary>
    Private Sub OnSettingsClick(sender As System.Object, e As System.EventArgs) Handles ToolsSettingsMenuItem.Click
        Dim selectionMode As DatabaseSelectionMode = AppSettings.DatabaseSelectionMode
        Using dialog As New SettingsMaintenance
            dialog.ShowDialog()
        End Using

        If selectionMode <> AppSettings.DatabaseSelectionMode Then
            MessageForm.ShowMessageByKey("ApplicationRestartRequired")
        End If

        UpdateFormTitle()
    End Sub

    ''' <summary>
    ''' Runs on the report designer menu item's click, rebuilding the reports menu entries and then
    ''' repainting the menu.
    ''' </summary>
    Private Sub OnReportsMenuRefresh(sender As System.Object, e As System.EventArgs) Handles ToolsReportDesignerMenuItem.Click
        LoadReportsMenu()
        ReportsThemedLinkMenu.Refresh()
    End Sub

    Private Sub OnHelpLicenseClick(sender As System.Object, e As System.EventArgs) Handles HelpLicenseMenuItem.Click
        AppMain.CheckLicense(False)
    End Sub

    ''' <summary>
    ''' The three help handlers differ only in the HelpNavigator passed, each with an empty keyword.
    ''' </summary>
    Private Sub OnHelpContentsClick(sender As System.Object, e As System.EventArgs) Handles HelpContentsMenuItem.Click
        Common.ShowHelp(HelpNavigator.TableOfContents, "")
    End Sub

    Private Sub OnHelpIndexClick(sender As System.Object, e As System.EventArgs) Handles HelpIndexMenuItem.Click
        Common.ShowHelp(HelpNavigator.Index, "")
    End Sub

    Private Sub OnHelpSearchClick(sender As System.Object, e As System.EventArgs) Handles HelpSearchMenuItem.Click
        Common.ShowHelp(HelpNavigator.Find, "")
    End Sub

#End Region

#Region "Search Dialog Events"

    Private Sub OnFindTransactionClick(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click
        NavigateToSelectedTransaction()
    End Sub

    ''' <summary>
    ''' Acts only when the dialog returns OK and the search found at least one row, and it uses the
    ''' RecordType of the current TransactionSearchBO1 row. Expense and income codes map to their
    ''' business object and tab. Any other code leaves business as Nothing, so nothing happens. The
    ''' tab is selected only when NavigateToPrimaryKey finds the ID; otherwise a message names the
    ''' record code.
    ''' </summary>
    Private Sub NavigateToSelectedTransaction()
        If BrowseDialog1.ShowDialog = DialogResult.OK Then
            If TransactionSearchBO1.Count > 0 Then
                Dim business As BusinessLayer = Nothing
                Dim page As Janus.Windows.UI.Tab.UITabPage = Nothing
                Dim recordType As String = TransactionSearchBO1.RecordType
                Select Case recordType
                    Case BusinessSettings.RecordCodeExpense
                        business = ExpenseBO
                        page = uxTabPageExpense
                    Case BusinessSettings.RecordCodeIncome
                        business = IncomeBO
                        page = uxTabPageIncome
                End Select
                If business IsNot Nothing Then
                    If business.NavigateToPrimaryKey(TransactionSearchBO1.TransactionID) Then
                        page.Selected = True
                    Else
                        ShowMessageByKey("Unable to locate the selected transaction in " & recordType & " Records.")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before each query. Previous results are cleared and _dataLoaded is reset, then each
    ''' RecordType condition has its first value rewritten. For example, a value of
    ''' SearchTransactionRecordType.Expense becomes BusinessSettings.RecordCodeExpense, so the query
    ''' compares against the stored code. Other fields and other values are not touched.
    ''' </summary>
    Private Sub OnTransactionSearchBeforeExecuted( _
        ByVal sender As Object, _
        ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialogBeforeSearchExecutedEventArgs) _
            Handles BrowseDialog1.BeforeSearchExecuted

        ' Convert the record type to the record type code.
        TransactionSearchBO1.Clear()
        _dataLoaded = False
        For Each statement As WhereStatement In e.QueryInfo.WhereStatements
            If statement.Fields(0) = TransactionFields.RecordType Then
                Select Case statement.Values(0)
                    Case SearchTransactionRecordType.Expense
                        statement.Values(0) = BusinessSettings.RecordCodeExpense
                    Case SearchTransactionRecordType.Income
                        statement.Values(0) = BusinessSettings.RecordCodeIncome
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only the AccountCode list gets parameters. The slots match the Requery call in
    ''' OnSearchValueChanged, with 0 in the first slot where Requery passes the selected record
    ''' type.
    ''' </summary>
    Private Sub OnAccountCodeListPopulating( _
        ByVal objectKey As String, _
        ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) _
            Handles BrowseDialog1.ComboListPopulating

        If objectKey.Equals(TransactionFields.AccountCode, StringComparison.OrdinalIgnoreCase) Then
            e.Parameters(0).Value = 0
            e.Parameters(1).Value = CodesShortDescriptionSorting
            e.Parameters(2).Value = False
        End If

    End Sub

    Private Sub SetPeriodSearchDefaults( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
            Handles BrowseDialog1.InitializeSearchFields

        ' The month field starts from SelectionBO.PeriodStart and the year field from
        ' SelectionBO.PeriodEnd, both passed as strings.
        BrowseDialog1.SearchFields(TransactionFields.SelectionMonth).InitialValue = SelectionBO.PeriodStart.ToString
        BrowseDialog1.SearchFields(TransactionFields.SelectionYear).InitialValue = SelectionBO.PeriodEnd.ToString

    End Sub

    Private Sub OnSearchValueChanged( _
        ByVal sender As Object, _
        ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialogSearchValueChangedEventArgs) _
            Handles BrowseDialog1.SearchValueChanged

        ' Only a change to the RecordType field refreshes the account code list. SelectedIndex 0
        ' (the first entry) and -1 (nothing selected) leave the list as it was.
        If e.SourceSearchField.Key.Equals( _
                TransactionFields.RecordType, _
                StringComparison.OrdinalIgnoreCase) Then
            Dim recordType As Integer = 0
            With CType(e.SourceControl, ComboBox)
                If .SelectedIndex > 0 Then
                    recordType = CInt(.SelectedValue)
                    With CType(e.AllVisibleSearchControls(TransactionFields.AccountCode), ComboBox)
                        .Requery(recordType, CodesShortDescriptionSorting, False)
                    End With
                End If
            End With

        End If

    End Sub

    Private Sub OnBrowseDialogSearching( _
        ByVal sender As Object, _
        ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialogSearchingEventArgs) _
            Handles BrowseDialog1.Searching

    End Sub

    Private Sub OnRowPopulating( _
        ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.RowPopulatingEventArgs) _
            Handles BrowseDialog1.RowPopulating

    End Sub


    ''' <summary>
    ''' Works only on a MultiColumnCombo that reports NotInList and is bound through a
    ''' BusinessBindingSource. The combo value is put back to the business object's current row
    ''' value, and the function returns True. Every other case returns False without changes.
    ''' </summary>
    Private Function TrySetNotInListValue( _
                ByVal comboObject As Object, _
                ByVal sourceBinding As Object, _
                Optional ByVal lookupColumnName As String = "", _
                Optional ByVal showNotInList As Boolean = True, _
                Optional ByVal notInListMessage As String = "") _
                As Boolean


        Dim result As Boolean = False

        If TypeOf comboObject Is MultiColumnCombo Then
            Dim multiCombo As MultiColumnCombo = CType(comboObject, MultiColumnCombo)
            ' The passed lookupColumnName is always replaced by the combo's ValueMember, so the
            ' row column read is always the value member.
            lookupColumnName = multiCombo.ValueMember

            If multiCombo.NotInList AndAlso sourceBinding IsNot Nothing AndAlso TypeOf sourceBinding Is BusinessBindingSource Then
                Dim currentRow As DataRow = CType(sourceBinding, BusinessBindingSource).BusinessObject.CurrentRow
                multiCombo.Value = currentRow(lookupColumnName)
                If showNotInList Then
                    Dim messageBoxTitle As String = Localization.RetrieveMessage("MessageBoxTitle").Text
                    ' An empty message falls back to the localized MessageNotInCode text; the
                    ' title always comes from MessageBoxTitle.
                    If notInListMessage.Length = 0 Then
                        notInListMessage = Localization.RetrieveMessage("MessageNotInCode").Text
                    End If
                    MsgBox(notInListMessage, MsgBoxStyle.Exclamation, messageBoxTitle)
                End If
                result = True
            End If
        End If

        Return result

    End Function

    ''' <summary>
    ''' Hides all five period controls first, then shows the pair for Month or Quarter, or the
    ''' single year display for Year. Any other selection value leaves all five hidden.
    ''' </summary>
    Private Sub UpdatePeriodControlVisibility()

        uxPeriodMonth.Visible = False
        uxPeriodMonthYear.Visible = False
        uxPeriodQuarter.Visible = False
        uxPeriodQuarterYear.Visible = False
        uxPeriodYearDisplay.Visible = False

        Select Case uxPeriodSelectionGroup.Value
            Case SelectionType.Month
                uxPeriodMonth.Visible = True
                uxPeriodMonthYear.Visible = True
            Case SelectionType.Quarter
                uxPeriodQuarter.Visible = True
                uxPeriodQuarterYear.Visible = True
            Case SelectionType.Year
                uxPeriodYearDisplay.Visible = True
        End Select

    End Sub

#End Region

End Class
End Namespace
