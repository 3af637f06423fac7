Imports FenlaBex.Base
Imports FenlaBex.Business
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' The expense and income tabs of the main form as a user works them: the lists, the Add, Edit
    ''' and Delete buttons with their edit dialogs, and finding a transaction. The selected period
    ''' of a new data file is July 2026.
    ''' </summary>
    Public Class TransactionTests
        Implements IDisposable

        ''' <summary>
        ''' Field initializers run before the constructor, so the data file and data sources are
        ''' ready when MainForm is built. xUnit makes a new instance for each test, so each test has
        ''' its own data file.
        ''' </summary>
        Private ReadOnly _session As New ProgramSession()
        Private ReadOnly _main As MainForm
        Private ReadOnly _buttons As MainFormButtons
        Private ReadOnly _expenses As TransactionBO
        Private ReadOnly _income As TransactionBO

        Public Sub New()
            _main = New MainForm()
            ' The button bar and the business objects behind the expense and income lists are
            ' reached by name through reflection.
            _buttons = ProgramSession.Member(Of MainFormButtons)(_main, "MainFormButtons1")
            _expenses = ProgramSession.Member(Of TransactionBO)(_main, "ExpenseBO")
            _income = ProgramSession.Member(Of TransactionBO)(_main, "IncomeBO")
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            BrowseDialog.TestResponder = Nothing
            ' Prompts raised while the forms close during disposal are answered Ignore; the
            ' session's Dispose then clears the responder.
            MessageForm.TestResponder = Function(key As String) MessageFunctionType.Ignore
            _session.Dispose()
        End Sub

#Region " Helpers "
        ''' <summary>
        ''' Saves a transaction straight through a new business object, without the screens, asserts
        ''' that the save worked and returns the new ID. The tests pass dates in the selected period
        ''' so the rows appear in the lists.
        ''' </summary>
        Private Shared Function AddTransaction(ByVal recordType As String, ByVal day As Date, ByVal accountCode As String, ByVal taxType As String, _
                                               ByVal total As Decimal, ByVal description As String, Optional ByVal parentID As Integer? = Nothing) As Integer
            Using bo As New TransactionBO
                bo.Add()
                bo.RecordType = recordType
                bo.TransactionDate = day
                bo.AccountCode = accountCode
                bo.TaxType = taxType
                bo.Total = total
                bo.Description = description
                bo.ParentTransactionID = parentID
                Assert.Equal(MicroFour.StrataFrame.Data.SaveUndoResult.Success, bo.Save())
                Return bo.TransactionID
            End Using
        End Function

        Private Shared Function Count(ByVal where As String) As Integer
            ' The condition is put into the SQL as given; "1 = 1" counts every row.
            Return CInt(ProgramSession.Execute(AppSettings.DataMdbFilePath, "SELECT COUNT(*) FROM Transactions WHERE " & where))
        End Function

        ''' <summary>Opens the main form on the tab page with this name.</summary>
        Private Sub ShowTab(ByVal pageName As String)
            _session.Open(_main)
            ' The tab is chosen on the tab control by page name; DoEvents lets the change be
            ' handled before the test reads the form.
            ProgramSession.Member(Of Janus.Windows.UI.Tab.UITab)(_main, "uxTabMain").SelectedTab = ProgramSession.Member(Of Janus.Windows.UI.Tab.UITabPage)(_main, pageName)
            Application.DoEvents()
        End Sub

        ''' <summary>
        ''' Runs the click that opens an edit dialog and does the work in the dialog once it is
        ''' shown; a failure in the work is thrown here, after the dialog has closed.
        ''' </summary>
        Private Shared Sub EditDialog(Of T As TransactionEditBase)(ByVal click As Action, ByVal work As Action(Of T))
            ' An exception thrown in the tick handler would not reach the test, so it is kept here
            ' and thrown after the click returns.
            Dim failure As Exception = Nothing
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each form As Form In Application.OpenForms
                        ' Waits until mbFirstLoad is false, so the work does not start before the
                        ' dialog's first load has run.
                        If TypeOf form Is T AndAlso form.Visible AndAlso Not ProgramSession.Member(Of Boolean)(form, "mbFirstLoad") Then
                            timer.Stop()
                            Try
                                work(CType(form, T))
                            Catch ex As Exception
                                failure = ex
                            End Try
                            ' Closed if the work left it open, so the click that showed it can
                            ' return.
                            If form.Visible Then form.Close()
                            Return
                        End If
                    Next
                End Sub
            timer.Start()
            Try
                click()
            Finally
                timer.Dispose()
            End Try
            ' The exception from the work is kept as the inner exception.
            If failure IsNot Nothing Then Throw New InvalidOperationException("The work in the dialog failed.", failure)
        End Sub

        Private Shared Function TransactionOf(ByVal dialog As TransactionEditBase) As TransactionBO
            Return ProgramSession.Member(Of TransactionBO)(dialog, "TransactionBO1")
        End Function

        ''' <summary>Types into a control of the dialog and leaves it, as a user does.</summary>
        Private Shared Sub TypeInto(ByVal dialog As Form, ByVal controlName As String, ByVal text As String)
            ' ValidateChildren raises the validation that leaving the box would, so the value
            ' reaches the dialog's business object before the next step reads it.
            ProgramSession.Member(Of Control)(dialog, controlName).Text = text
            dialog.ValidateChildren()
        End Sub

        Private Shared Sub ChooseAccount(ByVal dialog As Form, ByVal accountCode As String)
            ProgramSession.Member(Of ComboBox)(dialog, "uxAccount").SelectedValue = accountCode
            dialog.ValidateChildren()
        End Sub

        Private Shared Sub Save(ByVal dialog As Form)
            ProgramSession.Member(Of Button)(dialog, "uxSaveButton").PerformClick()
        End Sub

        ''' <summary>The key the delete confirmation is shown by (the program passes its text).</summary>
        Private Shared ReadOnly DeleteConfirmation As String = MessageLoader.GetMessageTextByKey("TransactionSingleDeleteConfirm")
#End Region

        <Fact>
        Public Sub ExpenseListFormatsTheMoneyTotalsTheGstAndMarksSplitRows()
            ' Row 0 is expected to be the split parent, row 1 its item and row 2 the phone bill.
            ' GST is one eleventh of the total: 1234.50 / 11 gives 112.23 and the 330.00 item
            ' gives 30.00. The split row shows no GST, so the total row reads 112.23 + 30.00 =
            ' 142.23.
            Dim parentID As Integer = AddTransaction("E", #7/5/2026#, BusinessSettings.SplitTransactionCode, "FRE", 330D, "Split")
            AddTransaction("E", #7/5/2026#, "5000", "GST", 330D, "Item", parentID)
            AddTransaction("E", #7/12/2026#, "5100", "GST", 1234.5D, "Phone")
            ShowTab("uxTabPageExpense")

            Dim grid As Janus.Windows.GridEX.GridEX = _main.uxGridExpenses
            Assert.Equal(3, grid.RowCount)
            Dim split As Janus.Windows.GridEX.GridEXRow = grid.GetRow(0)
            Assert.StartsWith(AppSettings.SplitIndicator, split.Cells("TRXACT_NET_AMT").Text)
            Assert.Equal("", split.Cells("TRXACT_PURCH_GST_AMT").Text)
            Assert.Equal("1,234.50", grid.GetRow(2).Cells("TRXACT_TOT_AMT").Text)
            Assert.Equal("112.23", grid.GetRow(2).Cells("TRXACT_PURCH_GST_AMT").Text)
            Assert.Equal("142.23", grid.GetTotalRow().Cells("TRXACT_PURCH_GST_AMT").Text)
            Assert.Equal(#7/12/2026#, CDate(grid.GetRow(2).Cells(TransactionFields.DateOfTransaction).Text))
            Assert.Equal("", grid.GetTotalRow().Cells(TransactionFields.DateOfTransaction).Text)
            ' The first format condition is expected to draw its rows in blue.
            Assert.Equal(Drawing.Color.Blue, grid.RootTable.FormatConditions(0).FormatStyle.ForeColor)
        End Sub

        <Fact>
        Public Sub ExpenseTotalsSumTheComputedCapitalColumns()
            ' Capital GST is one eleventh of each total: 1100 gives 100 and 550 gives 50. The
            ' capital columns therefore total 1650.00 and 150.00.
            For Each total As Decimal In {1100D, 550D}
                Dim id As Integer = AddTransaction("E", #7/5/2026#, "5000", "GST", total, "Desk")
                ' Capital and BusinessPercent are set with SQL because AddTransaction does not set
                ' them.
                ProgramSession.Execute(AppSettings.DataMdbFilePath, "UPDATE Transactions SET Capital = 1, BusinessPercent = 1 WHERE TransactionID = ?", id)
            Next
            ShowTab("uxTabPageExpense")

            Dim totals As Janus.Windows.GridEX.GridEXRow = _main.uxGridExpenses.GetTotalRow()
            ' Joined into one string so a failure shows both values.
            Assert.Equal("1,650.00 150.00", totals.Cells("TRXACT_CAP_AMT").Text & " " & totals.Cells("TRXACT_CAP_GST_AMT").Text)
        End Sub

        <Fact>
        Public Sub ExpenseHeadersTotalsAndRowsLineUpAfterARefillWhileHidden()
            AddTransaction("E", #7/5/2026#, "5000", "GST", 110D, "Desk")
            ShowTab("uxTabPageExpense")
            ' The quarter choice refills the lists while the expense tab is hidden, and the tab is
            ' then shown again.
            ShowTab("uxTabPagePeriod")
            _main.uxPeriodQuarterChoice.PerformClick()
            ShowTab("uxTabPageExpense")
            Application.DoEvents()

            ' The total row above the records carries the column headers.
            Dim widths = From view As DataGridView In _main.uxGridExpenses.Controls.OfType(Of DataGridView)()
                         Select String.Join(",", From c As DataGridViewColumn In view.Columns Where c.Visible Select c.Width)
            ' Compares the first and last DataGridView inside the expense grid by the widths of
            ' their visible columns, joined with commas.
            Assert.Equal(widths.First(), widths.Last())
        End Sub

        <Fact>
        Public Sub AddButtonSavesANewExpenseWithItsGstAndSelectsIt()
            AddTransaction("E", #7/10/2026#, "5000", "GST", 110D, "Pens")
            ShowTab("uxTabPageExpense")
            Dim defaults As String = Nothing
            Dim taxShown As String = Nothing
            Dim added As Integer
            EditDialog(Of TransactionEditExpenseStd)(AddressOf _buttons.uxButtonAdd.PerformClick,
                Sub(dialog)
                    Dim bo As TransactionBO = TransactionOf(dialog)
                    ' Read before anything is typed, to capture the values a new expense starts
                    ' with.
                    defaults = bo.RecordType & " " & bo.TaxType & " " & bo.AccountGroup & " " & ProgramSession.Member(Of GradientFormHeader)(dialog, "FormHeader").Title
                    ChooseAccount(dialog, "5200")
                    ' 110 including GST gives GST of 110 / 11 = 10.00 and a net of 100. At 50%
                    ' business use, the business GST is 5 and the private net is 50, as the count
                    ' below checks.
                    TypeInto(dialog, "uxInclTaxAmtText", "110")
                    TypeInto(dialog, "uxBusinessPercentText", "50")
                    taxShown = ProgramSession.Member(Of Control)(dialog, "uxTaxAmtText").Text & " " & ProgramSession.Member(Of Control)(dialog, "uxBusinessPercentText").Text
                    Save(dialog)
                    ' Read after the save, once the new row has its ID.
                    added = bo.TransactionID
                End Sub)

            Assert.Equal("E GST 1 Expense Transaction", defaults)
            Assert.Equal("10.00 50.00%", taxShown)
            Assert.Equal(added, _main.CurrentTransactionId)
            ' The list's business object is expected to stand on the new row, so its GST is 10.
            Assert.Equal(10D, _expenses.Tax)
            Assert.Equal("Office supplies", _expenses.Item("AccountDescription"))
            Assert.Equal(1, Count("TransactionID = " & added & " AND Total = 110 AND Tax = 10 AND BusinessTaxAmt = 5 AND PrivateNet = 50"))
        End Sub

        <Fact>
        Public Sub EachAddStartsWithNoAccountChosen()
            ShowTab("uxTabPageExpense")
            Dim shown As New List(Of String)
            ' Two adds in a row with different accounts. Both dialogs must open with an empty
            ' account box, and the second save must keep its own account, so only one row has
            ' 5000.
            For Each accountCode As String In {"5200", "5000"}
                EditDialog(Of TransactionEditExpenseStd)(AddressOf _buttons.uxButtonAdd.PerformClick,
                    Sub(dialog)
                        shown.Add(ProgramSession.Member(Of ComboBox)(dialog, "uxAccount").Text)
                        ChooseAccount(dialog, accountCode)
                        TypeInto(dialog, "uxInclTaxAmtText", "110")
                        Save(dialog)
                    End Sub)
            Next

            Assert.Equal({"", ""}, shown)
            Assert.Equal(1, Count("AccountCode = '5000'"))
        End Sub

        <Fact>
        Public Sub EditAndDeleteButtonsWorkOnTheSelectedExpense()
            Dim pens As Integer = AddTransaction("E", #7/10/2026#, "5000", "GST", 110D, "Pens")
            Dim phone As Integer = AddTransaction("E", #7/12/2026#, "5100", "GST", 1234.5D, "Phone")
            ShowTab("uxTabPageExpense")
            ' Positioning the list's business object on the phone bill decides which expense Edit
            ' opens and Delete removes.
            Assert.True(_expenses.NavigateToPrimaryKey(phone))
            Dim shown As Integer
            EditDialog(Of TransactionEditExpenseStd)(AddressOf _buttons.uxButtonEdit.PerformClick,
                Sub(dialog)
                    shown = TransactionOf(dialog).TransactionID
                    ' 220 including GST gives GST of 220 / 11 = 20.
                    TypeInto(dialog, "uxInclTaxAmtText", "220")
                    Save(dialog)
                End Sub)
            Assert.Equal(phone, shown)
            Assert.Equal(20D, _expenses.Tax)
            Assert.Equal(1, Count("TransactionID = " & phone & " AND Total = 220 AND Tax = 20"))

            ' Delete asks first: Cancel keeps the expense, OK deletes it.
            _session.Answers(DeleteConfirmation) = MessageFunctionType.Cancel
            _buttons.uxButtonDelete.PerformClick()
            ' Cancel leaves both expenses in the data file.
            Assert.Equal(2, Count("1 = 1"))
            _session.Answers(DeleteConfirmation) = MessageFunctionType.OK
            _buttons.uxButtonDelete.PerformClick()
            Assert.Equal(0, Count("TransactionID = " & phone))
            ' The list is left with Pens, and its business object stands on it.
            Assert.Equal(1, _expenses.Count)
            Assert.Equal(pens, _expenses.TransactionID)
        End Sub

        <Fact>
        Public Sub DeleteInTheEditDialogDeletesTheTransactionShownThere()
            ' The data file holds a split parent with its item, then Pens, and the list is put on
            ' Pens.
            Dim parentID As Integer = AddTransaction("E", #7/5/2026#, BusinessSettings.SplitTransactionCode, "FRE", 330D, "Split")
            AddTransaction("E", #7/5/2026#, "5000", "GST", 330D, "Item", parentID)
            Dim pens As Integer = AddTransaction("E", #7/10/2026#, "5000", "GST", 110D, "Pens")
            ShowTab("uxTabPageExpense")
            Assert.True(_expenses.NavigateToPrimaryKey(pens))
            Dim shownAfter As Integer
            EditDialog(Of TransactionEditExpenseStd)(AddressOf _buttons.uxButtonEdit.PerformClick,
                Sub(dialog)
                    ' NavigateFirst moves the dialog off Pens to the first record, the split
                    ' parent, so the delete removes that record and not the list's row.
                    dialog.NavigateFirst()
                    ' No answer is set for this prompt, so it is answered OK and the delete goes
                    ' ahead.
                    ProgramSession.Member(Of ToolStrip)(dialog, "ToolStrip").Items("tsbDelete").PerformClick()
                    shownAfter = TransactionOf(dialog).TransactionID
                End Sub)

            ' The split transaction shown went with its item; the dialog and the list keep Pens.
            Assert.Equal(pens, shownAfter)
            ' One row is left, so deleting the split parent also removed its item.
            Assert.Equal(1, Count("1 = 1"))
            Assert.Equal(1, _expenses.Count)
        End Sub

        <Fact>
        Public Sub IncomeIsAddedEditedAndDeletedOnTheIncomeTab()
            ' The added income of 220 including GST gives GST of 20; the edit of the sale to 1100
            ' gives 100.
            Dim sale As Integer = AddTransaction("I", #7/12/2026#, "4000", "GST", 550D, "Sale")
            ShowTab("uxTabPageIncome")
            Dim added As Integer
            EditDialog(Of TransactionEditIncome)(AddressOf _buttons.uxButtonAdd.PerformClick,
                Sub(dialog)
                    ChooseAccount(dialog, "4000")
                    TypeInto(dialog, "uxAmtCollectedText", "220")
                    Save(dialog)
                    added = TransactionOf(dialog).TransactionID
                End Sub)
            Assert.Equal(2, _income.Count)
            ' Row 0 is expected to carry the sale's date.
            Assert.Equal(#7/12/2026#, CDate(_main.uxGridIncome.GetRow(0).Cells(TransactionFields.DateOfTransaction).Text))
            Assert.Equal(added, _main.CurrentTransactionId)
            Assert.Equal(1, Count("TransactionID = " & added & " AND RecordType = 'I' AND Total = 220 AND Tax = 20"))

            Assert.True(_income.NavigateToPrimaryKey(sale))
            EditDialog(Of TransactionEditIncome)(AddressOf _buttons.uxButtonEdit.PerformClick,
                Sub(dialog)
                    TypeInto(dialog, "uxAmtCollectedText", "1100")
                    Save(dialog)
                End Sub)
            Assert.Equal(1, Count("TransactionID = " & sale & " AND Total = 1100 AND Tax = 100"))

            ' No answer is set, so the delete prompt gets OK.
            _buttons.uxButtonDelete.PerformClick()
            Assert.Equal(0, Count("TransactionID = " & sale))
            Assert.Equal(1, _income.Count)
        End Sub

        <Fact>
        Public Sub SearchGoesToTheFoundTransactionOrSaysItIsNotInTheLists()
            AddTransaction("E", #7/10/2026#, "5000", "GST", 110D, "Pens")
            Dim sale As Integer = AddTransaction("I", #7/12/2026#, "4000", "GST", 550D, "Sale")
            ' Inserted with SQL, dated outside the period the lists hold and with only the listed
            ' columns; the date is passed as a parameter.
            ProgramSession.Execute(AppSettings.DataMdbFilePath, "INSERT INTO Transactions (RecordType, TransactionDate, AccountCode, Description, Total) VALUES ('E', ?, '5000', 'Later', 99)", #9/1/2026#)
            ShowTab("uxTabPageExpense")
            Dim description As String = "Sale"
            BrowseDialog.TestResponder =
                Function(form As BrowseDialogForm)
                    ' Both date limits are cleared so the search also finds rows outside the
                    ' period.
                    form.SetSearchValue("DateFrom", Nothing)
                    form.SetSearchValue("DateTo", Nothing)
                    form.SetSearchValue("Description", description)
                    ' Any count other than exactly one result cancels the dialog; a single result
                    ' is selected and accepted.
                    If form.Search() <> 1 Then Return DialogResult.Cancel
                    form.SelectResult(0)
                    Return DialogResult.OK
                End Function

            ProgramSession.Member(Of ToolStripMenuItem)(_main, "SearchToolStripMenuItem").PerformClick()
            ' Finding an income row moves the main form to the income tab and onto the sale.
            Assert.Same(_main.uxTabPageIncome, _main.uxTabMain.SelectedTab)
            Assert.Equal(sale, _main.CurrentTransactionId)

            ' An expense of September is found, but the lists hold July only.
            description = "Later"
            ' The responder reads description each time it runs, so this search looks for Later;
            ' it is started from the income tab's search button.
            _main.uxSearchIncome.PerformClick()
            ' The message is looked up by its text, which is the key it is shown by.
            Assert.True(ProgramSession.Shown("Unable to locate the selected transaction in E Records."))
            ' The failed search leaves the income tab selected.
            Assert.Same(_main.uxTabPageIncome, _main.uxTabMain.SelectedTab)
        End Sub

    End Class

End Namespace
