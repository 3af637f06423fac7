' Handles navigation on the main form: help topics for its controls, the button bar's add, edit,
' delete, print and exit actions, tab changes and arrow-key moves into a tab, grid refresh and
' positioning, and the tax year combo's free-entry path that can save a new tax year. Help
' keywords are stored on the HelpProvider as the numeric value of a HelpId turned into a string.
' ApplyHelpTopics and UpdateTabHelpTopic write them, and OnHelpRequested reads them back for the
' control that raised the request. The grid-related methods choose expense or income data by
' comparing the selected tab's name, or by the transaction type. The tax year combo goes from
' DropDown to Validating to Validated, and each of these steps resets its style or binding mode.
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports FenlaBex.Base
Imports FenlaBex.Business
Imports FenlaBex.Reporting
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Tab
Imports System.ComponentModel
Imports GTS.Library

Namespace FenlaBex
Partial Public Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    ''' <summary>
    ''' Gives each control a keyword made from its HelpId value: a member whose value is 12 becomes
    ''' the string "12". TopicId makes the help system treat that keyword as a topic number. The tab
    ''' control is left to UpdateTabHelpTopic at the end, because its topic depends on which page is
    ''' showing.
    ''' </summary>
    Private Sub ApplyHelpTopics()
        Me.HelpProviderMain.SetHelpKeyword(Me, CStr(CInt(Base.HelpId.PeriodSelection)))
        Me.HelpProviderMain.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodMonthChoice, CStr(CInt(Base.HelpId.PeriodType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodMonthChoice, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodQuarterChoice, CStr(CInt(Base.HelpId.PeriodType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodQuarterChoice, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodYearChoice, CStr(CInt(Base.HelpId.PeriodType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodYearChoice, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodSelectionGroup, CStr(CInt(Base.HelpId.PeriodType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodSelectionGroup, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodMonth, CStr(CInt(Base.HelpId.PeriodType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodMonth, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodQuarter, CStr(CInt(Base.HelpId.PeriodType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodQuarter, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxCurrentTaxYear, CStr(CInt(Base.HelpId.PeriodType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxCurrentTaxYear, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxFilterToExpense, CStr(CInt(Base.HelpId.TransactionType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxFilterToExpense, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxFilterFromExpense, CStr(CInt(Base.HelpId.TransactionType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxFilterFromExpense, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxFilterToIncome, CStr(CInt(Base.HelpId.TransactionType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxFilterToIncome, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxFilterFromIncome, CStr(CInt(Base.HelpId.TransactionType)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxFilterFromIncome, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.uxGridExpenses, CStr(CInt(Base.HelpId.TransactionGrid)))
        Me.HelpProviderMain.SetHelpNavigator(Me.uxGridExpenses, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.ThemedGroupBox1, CStr(CInt(Base.HelpId.Reports)))
        Me.HelpProviderMain.SetHelpNavigator(Me.ThemedGroupBox1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProviderMain.SetHelpKeyword(Me.ReportsThemedLinkMenu, CStr(CInt(Base.HelpId.Reports)))
        Me.HelpProviderMain.SetHelpNavigator(Me.ReportsThemedLinkMenu, System.Windows.Forms.HelpNavigator.TopicId)
        Me.UpdateTabHelpTopic()
    End Sub

    ''' <summary>
    ''' Reads back the navigator and keyword stored for the sender and hands both to
    ''' Base.Common.ShowHelp. The same handler serves the form, the tab control, the pages and the
    ''' period and filter controls. The sender must be a Control for the casts to succeed.
    ''' </summary>
    Private Sub OnHelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested, uxTabMain.HelpRequested, uxTabPagePeriod.HelpRequested, _
        uxCurrentTaxYear.HelpRequested, uxPeriodMonthChoice.HelpRequested, uxPeriodQuarterChoice.HelpRequested, uxPeriodYearChoice.HelpRequested, _
        uxPeriodMonth.HelpRequested, uxPeriodQuarter.HelpRequested, uxTabPageExpense.HelpRequested, uxTabPageIncome.HelpRequested, uxTabPageReport.HelpRequested, _
        ThemedGroupBox1.HelpRequested, ReportsThemedLinkMenu.HelpRequested, uxFilterFromExpense.HelpRequested, _
        uxFilterToExpense.HelpRequested, uxFilterToIncome.HelpRequested, uxFilterFromIncome.HelpRequested

        Base.Common.ShowHelp(Me.HelpProviderMain.GetHelpNavigator(CType(sender, System.Windows.Forms.Control)), _
            Me.HelpProviderMain.GetHelpKeyword(CType(sender, System.Windows.Forms.Control)))

    End Sub

    ''' <summary>
    ''' Chooses a topic from the selected tab by comparing names. Period maps to PeriodType, Expense
    ''' and Income share TransactionGrid, and Report maps to Reports. It runs at startup and after
    ''' each tab change, so F1 on the tab strip follows the page being shown.
    ''' </summary>
    Private Sub UpdateTabHelpTopic()
        Dim id As FenlaBex.Base.HelpId = CType(0, Base.HelpId)
        Dim helpKeyword As String
        Dim tabName As String

        ' SelectedTab is read without a null check, so a tab must be selected when this runs.
        tabName = Me.uxTabMain.SelectedTab.Name
        If tabName = uxTabPagePeriod.Name Then
            id = HelpId.PeriodType
        ElseIf tabName = Me.uxTabPageExpense.Name OrElse tabName = Me.uxTabPageIncome.Name Then
            id = HelpId.TransactionGrid
        ElseIf tabName = Me.uxTabPageReport.Name Then
            id = HelpId.Reports
        End If

        ' A tab not matched above leaves id at zero, which gives the keyword "0".
        helpKeyword = CStr(CInt(id))
        If helpKeyword.Length > 0 Then
            Me.HelpProviderMain.SetHelpKeyword(Me.uxTabMain, helpKeyword)
            Me.HelpProviderMain.SetHelpNavigator(Me.uxTabMain, System.Windows.Forms.HelpNavigator.TopicId)
        End If

    End Sub

#Region " Button Bar Element Clicked "

    ''' <summary>
    ''' The expense and income search buttons share this handler and the same navigation routine.
    ''' </summary>
    Private Sub OnSearchClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSearchExpenses.Click, uxSearchIncome.Click
        Me.NavigateToSelectedTransaction()
    End Sub

    ''' <summary>
    ''' Adding asks EditTransaction for a new record; the Edit button and a row double-click pass
    ''' Idle instead.
    ''' </summary>
    Private Sub OnAddClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainFormButtons1.AddButtonClicked
        ' Issue a new transaction.
        EditTransaction(BusinessEditingState.Adding)
    End Sub

    ''' <summary>
    ''' Preview and Print pass the same selected report sub-item and differ only in the PrintModes
    ''' value.
    ''' </summary>
    Private Sub OnPrintPreviewClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainFormButtons1.PreviewButtonClicked
        ' Issue a preview print report.
        RunSelectedReport(Me.GetSelectedSubItem(), PrintModes.PreviewOnly)
    End Sub

    Private Sub OnPrintClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainFormButtons1.PrintButtonClicked
        ' Print the selected report.
        RunSelectedReport(Me.GetSelectedSubItem(), PrintModes.PrintOnly)

    End Sub

    Private Sub OnDeleteClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainFormButtons1.DeleteButtonClicked
        Me.DeleteCurrentTransaction()
    End Sub

    ''' <summary>
    ''' Idle is the same state a grid row double-click sends, so both paths edit in the same way.
    ''' </summary>
    Private Sub OnEditClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainFormButtons1.EditButtonClicked
        ' Edit a transaction.

        Me.EditTransaction(BusinessEditingState.Idle)

    End Sub

    Private Sub OnExitClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainFormButtons1.ExitButtonClicked
        Me.Close()
    End Sub

#End Region

    Private Sub OnPeriodTabLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxTabPagePeriod.LostFocus
    End Sub

    ''' <summary>
    ''' PreviousPage is null when no page was selected before, and then the refresh is skipped.
    ''' Otherwise the buttons are updated first, then the new tab is validated, then the tab help
    ''' topic is reset.
    ''' </summary>
    Private Sub OnTabSelectionChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles uxTabMain.SelectedTabChanged
        If Not IsNothing(e.PreviousPage) Then
            Me.UpdateButtonVisibility()
            Me.ValidateActiveTab()
            Me.UpdateTabHelpTopic()
        End If
    End Sub

    ''' <summary>
    ''' The Down arrow on the tab strip moves focus into the selected page. On Report that is the
    ''' link menu, and on Expense or Income it is the grid. Other keys and other tabs are ignored.
    ''' </summary>
    Private Sub OnPreviewKeyDownNavigate(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles uxTabMain.PreviewKeyDown
        If e.KeyCode = Keys.Down Then
            If Me.uxTabMain.SelectedTab.Equals(Me.uxTabPageReport) Then
                Me.ReportsThemedLinkMenu.Focus()
                ' When no report link is active yet, the first menu item is made active and its
                ' first sub-link is marked with the green bullet and a group key. The help label
                ' then shows the text looked up for that sub-link's key, and Refresh repaints the
                ' menu. This needs at least one menu item with at least one sub-link, or the index
                ' 0 accesses fail.
                If Me.ReportsThemedLinkMenu.ActiveItem Is Nothing Then
                    Dim menuItem As ThemedLinkMenuItem = Me.ReportsThemedLinkMenu.ItemCollection(0)
                    menuItem.State = LinkMenuItemState.Hot
                    menuItem.State = LinkMenuItemState.Active
                    menuItem.SubLinks(0).ItemImage = Licensing.CommonIcons.bullet_ball_glass_green
                    menuItem.SubLinks(0).GroupKey = Licensing.ResourceNameTable.ReadPackedString(12496)
                    Me.uxMenuHelp.Text = Me.LookupReportValue(Licensing.ResourceNameTable.ReadPackedString(12513), menuItem.SubLinks(0).Key)
                    Me.Refresh()
                End If
            ElseIf Me.uxTabMain.SelectedTab.Equals(Me.uxTabPageExpense) Then
                Me.uxGridExpenses.Focus()
            ElseIf Me.uxTabMain.SelectedTab.Equals(Me.uxTabPageIncome) Then
                Me.uxGridIncome.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the grid current row with changes to Current transaction bo
    ''' </summary>
    ''' <param name="bo"></param>
    ''' <remarks></remarks>
    Public Sub UpdateGridCurrentRow(ByVal bo As TransactionBO)
        ' Expense
        Select Case Me.uxTabMain.SelectedTab.Name
            ' The copy mode clears ExpenseBO and refills it from bo's default view. On the Period
            ' or Report tab neither business object is touched.
            Case Me.uxTabPageExpense.Name
                Me.ExpenseBO.CopyDataFrom(bo, BusinessCloneDataType.ClearAndFillFromDefaultView)

            ' Income gets the same copy into IncomeBO when its tab is showing.
            Case Me.uxTabPageIncome.Name
                Me.IncomeBO.CopyDataFrom(bo, BusinessCloneDataType.ClearAndFillFromDefaultView)
        End Select
    End Sub

    ''' <summary>
    ''' This reloads the latest data into the gridex for the transaction collection.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshGridCurrentRow()

        ' Expense
        Select Case Me.uxTabMain.SelectedTab.Name
            Case Me.uxTabPageExpense.Name
                ' Reloads expense rows as Purchase records with an empty second argument, while
                ' the income branch reloads Sale records. As in UpdateGridCurrentRow, only the tab
                ' currently shown is reloaded.
                Me.ExpenseBO.FillByRecordType(Business.TransactionBO.FenlaBexTransactionTypes.Purchase, "")

            Case Me.uxTabPageIncome.Name
                Me.IncomeBO.FillByRecordType(Business.TransactionBO.FenlaBexTransactionTypes.Sale, "")
        End Select

    End Sub

    ''' <summary>
    ''' This Navigates the appropriate grid to the row that has the specified primary key.
    ''' </summary>
    ''' <param name="pk"></param>
    ''' <remarks></remarks>
    Public Sub GridNavigateByPrimaryKey(ByVal pk As Integer, ByVal transType As TransactionBO.FenlaBexTransactionTypes)

        ' The grid is chosen by transaction type, not by the selected tab. Purchase and
        ' ImportedPurchase both go to the expense grid and Sale goes to the income grid. Any other
        ' type leaves grid as Nothing, and no search happens.
        Dim grid As GridEX

        Select Case transType
            Case TransactionBO.FenlaBexTransactionTypes.Purchase
                grid = Me.uxGridExpenses

            Case TransactionBO.FenlaBexTransactionTypes.Sale
                grid = Me.uxGridIncome

            Case TransactionBO.FenlaBexTransactionTypes.ImportedPurchase
                grid = Me.uxGridExpenses

            Case Else
                grid = Nothing
        End Select

        If Not IsNothing(grid) Then
            ' Skips Find when the chosen grid has no records.
            If grid.RecordCount > 0 Then
                ' Searches the TRXACT_PK column for a value equal to pk and moves the grid to the
                ' matching row.
                grid.Find(grid.RootTable.Columns("TRXACT_PK"), ConditionOperator.Equal, pk, -1, 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Choosing the entry whose value is 0 opens free entry. The binding waits until validation to
    ''' write back, the combo switches to DropDown so text can be typed, and the selected text is
    ''' cleared. Any other value, or no value, keeps the combo list-only.
    ''' </summary>
    Private Sub OnTaxYearSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCurrentTaxYear.SelectionChangeCommitted
        Dim taxYearCombo As ComboBox = CType(sender, ComboBox)
        If Not IsNothing(taxYearCombo.SelectedValue) Then
            If CType(taxYearCombo.SelectedValue, Integer) = 0 Then
                'reset control to allow user to input alternative value
                uxCurrentTaxYear.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
                taxYearCombo.DropDownStyle = ComboBoxStyle.DropDown
                taxYearCombo.SelectedText = String.Empty
            Else
                uxCurrentTaxYear.DropDownStyle = ComboBoxStyle.DropDownList
            End If
        Else
            taxYearCombo.DropDownStyle = ComboBoxStyle.DropDownList
        End If
    End Sub

    ''' <summary>
    ''' Does work only while the combo is in the DropDown mode set by OnTaxYearSelectionChanged.
    ''' Empty text cancels. Numeric text is accepted when it matches an existing tax year, or when
    ''' it can be saved as a new one. Text that is neither empty nor numeric leaves Cancel as it
    ''' came in.
    ''' </summary>
    Private Sub OnTaxYearValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles uxCurrentTaxYear.Validating
        If uxCurrentTaxYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown Then
            Dim taxYearCombo As ComboBox = CType(sender, ComboBox)
            Dim inputTaxYear As String
            Dim ok As Boolean
            Dim strMessage As String = String.Empty
            Dim displayMessage As Boolean

            ok = True
            displayMessage = True

            inputTaxYear = taxYearCombo.Text

            If String.IsNullOrEmpty(inputTaxYear) Then      'user has cleared the entry
                e.Cancel = True
            ElseIf IsNumeric(inputTaxYear) Then            'user has entered something that can pass as a number
                e.Cancel = True
                ' Each item is a DataRowView, and its ValueMember column is compared as text.
                ' Typing "2019" matches a row whose value is 2019.
                For Each row As DataRowView In taxYearCombo.Items
                    If row(taxYearCombo.ValueMember).ToString = inputTaxYear Then
                        'user has selected a tax year already present in the Tax Year selection list
                        taxYearCombo.Text = inputTaxYear
                        e.Cancel = False
                        Exit For
                    End If
                Next
                If e.Cancel Then
                    'entered year was not already present in the tax year selection list
                    If ok Then
                        'add it to the tax year list if user entered a four digit year within range
                        If IsNumeric(taxYearCombo.Text) And taxYearCombo.Text.Length = 4 Then
                            Dim lngTax As Integer
                            Dim lngMin As Integer
                            Dim newTaxYearBO As Business.TaxYearBO

                            lngTax = CInt(inputTaxYear)
                            ' Projects every tax year record to an integer with GetCurrentTaxYear
                            ' and takes the smallest. At least one tax year record must exist,
                            ' because Min throws on an empty sequence of integers.
                            lngMin = TaxYearBO.GetEnumerable().Cast(Of Object)().Min(New Func(Of Object, Integer)(AddressOf GetCurrentTaxYear))
                            'Issue no. 674 code review change
                            If lngTax > (lngMin - 10) And lngTax < Now.Year + 10 Then
                                ' newTaxYearBO refers to the form's own TaxYearBO, so the new row
                                ' is added to that object.
                                newTaxYearBO = Me.TaxYearBO
                                newTaxYearBO.NewRow()
                                newTaxYearBO.TaxYear = CShort(lngTax)
                                newTaxYearBO.TaxYearDesc = lngTax.ToString
                                newTaxYearBO.Save()
                                'Issue 764 code review change
                                If TaxYearBO.Save() = SaveUndoResult.Success Then
                                    taxYearCombo.Requery(taxYearCombo.PopulationDataSourceSettings.BusinessObjectType, BusinessCloneDataType.ClearAndFillFromDefaultView)
                                    taxYearCombo.Text = inputTaxYear
                                    e.Cancel = False
                                Else
                                    e.Cancel = True
                                End If
                            End If
                        End If
                    Else
                        Dim strCaption As String = Localization.RetrieveMessage(Licensing.ResourceNameTable.ReadPackedString(12888)).Text
                        If displayMessage Then
                            If strMessage.Length = 0 Then
                                strMessage = Localization.RetrieveMessage(Licensing.ResourceNameTable.ReadPackedString(12917)).Text
                            End If
                            MsgBox(strMessage, MsgBoxStyle.Exclamation, strCaption)
                        End If

                    End If

                End If
            End If
            ' A cancelled entry refreshes the bound field on SelectionBO, so the combo shows the
            ' stored value again instead of the rejected text.
            If e.Cancel Then
                Me.SelectionBO.Refresh(taxYearCombo.BindingField)
            End If
        End If
        ' Every path through this handler ends with the combo back in list-only style.
        Me.uxCurrentTaxYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList

    End Sub

    ''' <summary>
    ''' Restores immediate write-back after free entry has finished, so later picks from the list
    ''' update SelectionBO at once.
    ''' </summary>
    Private Sub OnTaxYearValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCurrentTaxYear.Validated
        Me.uxCurrentTaxYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        If Me.uxCurrentTaxYear.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation Then
            Me.uxCurrentTaxYear.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
        End If
    End Sub

    ''' <summary>
    ''' The first list parameter limits the month list to Month periods, so annual periods stay out.
    ''' </summary>
    Private Sub OnPeriodMonthPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles uxPeriodMonth.ListPopulating
        'ISSUE_842 - 4.1.0.0 - to ensure annual periods are not included in the month periods list.
        e.Parameters(0).Value = Business.PeriodBO.FenlaBexPeriodTypes.Month
    End Sub

    ''' <summary>
    ''' Limits the quarter list to Quarter periods in the same way.
    ''' </summary>
    Private Sub OnPeriodQuarterPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles uxPeriodQuarter.ListPopulating
        'ISSUE_842 - 4.1.0.0 - to ensure annual periods are not included in the quarter periods list.
        e.Parameters(0).Value = Business.PeriodBO.FenlaBexPeriodTypes.Quarter
    End Sub

    ''' <summary>
    ''' Ignored while _loading is set. Otherwise the period controls are updated once for each
    ''' checked radio button in the group.
    ''' </summary>
    Private Sub OnPeriodSelectionChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles uxPeriodSelectionGroup.PropertyChanged
        If Not _loading Then
            Dim group As RadioButtonGroup = CType(sender, RadioButtonGroup)
            For Each ctl As RadioButton In group.Controls
                If ctl.Checked Then
                    Me.UpdatePeriodControlVisibility()
                End If
            Next
        End If
    End Sub

    Private Sub OnTaxYearSelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCurrentTaxYear.SelectedValueChanged

        If Not Me._loading Then
        End If
    End Sub

    ''' <summary>
    ''' Formats each row as the expense grid loads it. For a record whose type code equals the split
    ''' code (case-insensitive, with null treated as empty), the net amount cell shows the split
    ''' indicator before the formatted total, and the tax and vendor cells are blanked. Other
    ''' records show the formatted value of the column named by the packed resource. The total row
    ''' copies the displayed text of that same column.
    ''' </summary>
    Private Sub OnExpenseRowLoad(ByVal sender As Object, ByVal e As RowLoadEventArgs) Handles uxGridExpenses.LoadingRow
        Select Case e.Row.RowType
            Case RowType.Record
                ' Handle split transaction code list.

                If String.Compare(GTS.Library.Common.NullSafeString(e.Row.Cells("TRXACT_TYPE_CD").Value, ""), Business.BusinessSettings.SplitTransactionCode, True) = 0 Then
                    ' We are a split transaction.
                    e.Row.Cells("TRXACT_NET_AMT").Text = Base.AppSettings.SplitIndicator & Format(e.Row.Cells("TRXACT_TOT_AMT").Value, Licensing.ResourceNameTable.ReadPackedString(12969))
                    e.Row.Cells("TRXACT_PURCH_TAX_PER").Text = ""
                    e.Row.Cells("TRXACT_PURCH_PST_AMT").Text = ""
                    e.Row.Cells("TRXACT_PURCH_GST_AMT").Text = ""
                    e.Row.Cells("BK_VEN_NAME").Text = ""
                Else
                    e.Row.Cells("TRXACT_NET_AMT").Text = Format(e.Row.Cells(Licensing.ResourceNameTable.ReadPackedString(13098)).Value, Licensing.ResourceNameTable.ReadPackedString(12969))
                End If
            Case RowType.TotalRow
                Dim tr As Janus.Windows.GridEX.GridEXRow = Me.uxGridExpenses.GetTotalRow
                tr.Cells("TRXACT_NET_AMT").Text = tr.Cells(Licensing.ResourceNameTable.ReadPackedString(13098)).Text
        End Select
    End Sub

    ''' <summary>
    ''' Try to put us into an edit mode if double-clicked here.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnGridRowAction(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles uxGridExpenses.RowDoubleClick
        ' A double-click edits the current row through the same Idle path as the Edit button.
        Me.EditTransaction(BusinessEditingState.Idle)
    End Sub
End Class
End Namespace
