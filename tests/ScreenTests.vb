Imports FenlaBex.Base
Imports FenlaBex.Business
Imports FenlaBex.Reporting
Imports Janus.Windows.GridEX
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' The reports tab, the code maintenance grids, the GST calculation sheet and the screens no
    ''' menu opens, worked as a user works them. The selected period of a new data file is July 2026.
    ''' </summary>
    Public Class ScreenTests
        Implements IDisposable

        ''' <summary>
        ''' The session is made by the field initializer, which runs before the constructor body, so
        ''' the constructor can already open the main form on it.
        ''' </summary>
        Private ReadOnly _session As New ProgramSession()
        Private ReadOnly _main As MainForm

        Public Sub New()
            _main = _session.Open(New MainForm())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Before the session is disposed, every message is answered Ignore, so any prompt
            ' shown while the forms close still gets an answer.
            MessageForm.TestResponder = Function(key As String) MessageFunctionType.Ignore
            _session.Dispose()
        End Sub

#Region " Helpers "

        ''' <summary>
        ''' Runs sql on the open data file, filling each ? from values in order. The listing test
        ''' passes account code, description and parent id for its three placeholders.
        ''' </summary>
        Private Function Data(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Return ProgramSession.Execute(AppSettings.DataMdbFilePath, sql, values)
        End Function

        ''' <summary>
        ''' Runs the action (a click that shows a modal form) and works the first form of type T
        ''' that opens; an exception of the work is thrown here, after the form has closed (unsaved
        ''' changes left by a failed work are dropped).
        ''' </summary>
        Private Sub WorkDialog(Of T As Form)(ByVal action As Action, ByVal work As Action(Of T))
            ' An exception from work is caught inside the tick, kept here and thrown again only
            ' after action has returned.
            Dim failure As Exception = Nothing
            ' The dialog that action shows is modal, so the test's own code waits. This timer's
            ' ticks run inside the modal loop every 100 ms and find the form.
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim found As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                    ' Ticks before the first form of type T is open and visible do nothing.
                    If found Is Nothing OrElse Not found.Visible Then Return
                    ' The timer stops before work runs. work may open further modal forms, such as
                    ' a preview from the calculation sheet, whose loops would tick this timer
                    ' again.
                    timer.Stop()
                    Try
                        work(found)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    ' If work left the form open, for example by failing before OK, the auto-save
                    ' question is answered No and the form is closed. This lets action return and
                    ' drops the unsaved changes.
                    If Not found.IsDisposed AndAlso found.Visible Then
                        _session.Answers("AutoSaveChanges") = MessageFunctionType.No
                        found.Close()
                    End If
                End Sub
            timer.Start()
            Try
                action()
            Finally
                ' The timer is disposed even when action throws.
                timer.Dispose()
            End Try
            ' The new exception keeps the message, and the caught one becomes its inner exception.
            If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        End Sub

        ''' <summary>Title and page count of the report preview that the action shows.</summary>
        Private Function PreviewOf(ByVal action As Action) As String
            Dim shown As String = Nothing
            ' The result reads title, " / ", page count, for example "Print Preview - Expense
            ' Listing / 1".
            WorkDialog(Of ReportPreviewForm)(action, Sub(preview) shown = preview.Text & " / " & preview.PageCount.ToString())
            Return shown
        End Function

        Private Shared Sub Settle()
            ' The loop pumps the message queue five times with 20 ms pauses, about 100 ms in all,
            ' so queued layout, binding and focus messages are handled before the next step.
            For i As Integer = 1 To 5
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Next
        End Sub

        Private Shared Function GridView(ByVal grid As GridEX) As DataGridView
            Settle()
            ' The grid's rows are read from the first DataGridView among its child controls.
            ' Settle runs first so that child exists.
            Return grid.Controls.OfType(Of DataGridView)().First()
        End Function

        Private Shared Function VisibleColumns(ByVal view As DataGridView) As List(Of Integer)
            ' Indexes of the visible columns in display order. They map the position of each typed
            ' text to a real column index.
            Return (From c As DataGridViewColumn In view.Columns Where c.Visible Select c.Index).ToList()
        End Function

        ''' <summary>Types into the cells of a row as a user does, one visible column after another.</summary>
        Private Shared Sub TypeRow(ByVal view As DataGridView, ByVal rowIndex As Integer, ByVal ParamArray texts() As String)
            Dim columns As List(Of Integer) = VisibleColumns(view)
            For i As Integer = 0 To texts.Length - 1
                ' The i-th text goes to the i-th visible column, and Nothing skips a column. For
                ' example, TypeRow(view, r, Nothing, "General") changes only the second visible
                ' column.
                If texts(i) Is Nothing Then Continue For
                view.CurrentCell = view.Rows(rowIndex).Cells(columns(i))
                ' BeginEdit(True) selects the whole cell, so the new text replaces the old value.
                ' EndEdit then commits it.
                view.BeginEdit(True)
                view.EditingControl.Text = texts(i)
                view.EndEdit()
            Next
        End Sub

        ''' <summary>Enters a record on the new-record line and moves to the first row, which adds it.</summary>
        Private Shared Sub AddRow(ByVal grid As GridEX, ByVal ParamArray texts() As String)
            Dim view As DataGridView = GridView(grid)
            ' The last row is the new-record line.
            TypeRow(view, view.Rows.Count - 1, texts)
            ' Moving to the first row leaves the new-record line, and that is what makes the grid
            ' add the record.
            view.CurrentCell = view.Rows(0).Cells(VisibleColumns(view)(0))
            Settle()
        End Sub

        Private Shared Sub DeleteRow(ByVal grid As GridEX, ByVal rowIndex As Integer)
            Dim view As DataGridView = GridView(grid)
            view.CurrentCell = view.Rows(rowIndex).Cells(VisibleColumns(view)(0))
            ' The Delete key reaches the grid through OnKeyDown called by name, as a key press
            ' would. The tests set the LEAVECONFIRM answer before each delete.
            ProgramSession.Invoke(view, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Settle()
        End Sub

        Private Shared Function RowIndexOf(ByVal grid As GridEX, ByVal text As String) As Integer
            Dim view As DataGridView = GridView(grid)
            For Each row As DataGridViewRow In view.Rows
                ' Returns the first row with a cell whose text equals text exactly, or -1 if there
                ' is none.
                If row.Cells.Cast(Of DataGridViewCell)().Any(Function(c) Convert.ToString(c.Value) = text) Then Return row.Index
            Next
            Return -1
        End Function

        Private Sub ClickMenu(ByVal name As String)
            ProgramSession.Member(Of ToolStripMenuItem)(_main, name).PerformClick()
        End Sub

#End Region

        <Fact>
        Public Sub ReportsMenuMovesWithTheKeysShowsHelpAndPreviewsTheChosenReport()
            ' One expense in the selected period gives the expense listing one page.
            ProgramSession.Execute(AppSettings.DataMdbFilePath, "INSERT INTO Transactions (RecordType, TransactionDate, AccountCode, Description, TaxCode, TaxType, Total, Tax, Net) VALUES ('E', '2026-07-05 00:00:00', '5200', 'Paper', 1, 'GST', 110, 10, 100)")
            ProgramSession.Member(Of Janus.Windows.UI.Tab.UITab)(_main, "uxTabMain").SelectedTab = ProgramSession.Member(Of Janus.Windows.UI.Tab.UITabPage)(_main, "uxTabPageReport")
            Settle()
            Dim menu As ThemedLinkMenu = ProgramSession.Member(Of ThemedLinkMenu)(_main, "ReportsThemedLinkMenu")
            Dim group As ThemedGroupBox = ProgramSession.Member(Of ThemedGroupBox)(_main, "ThemedGroupBox1")
            Dim help As Control = ProgramSession.Member(Of Control)(_main, "uxMenuHelp")
            ' The menu must start at or below the group's title height.
            Assert.True(menu.Top >= group.TitleHeight, "The menu covers the group's title.")

            ' Down from the tab header enters the menu; each further Down moves one report on.
            ProgramSession.Invoke(_main, "OnPreviewKeyDownNavigate", Nothing, New PreviewKeyDownEventArgs(Keys.Down))
            ' Each Down moves one report on, and the help text then begins with that report's
            ' description.
            For Each expected As String In {"Every expense", "Every income", "The GST calculation sheet"}
                ProgramSession.Invoke(_main, "ReportsMenuPreviewKeyDown", menu, New PreviewKeyDownEventArgs(Keys.Down))
                Assert.StartsWith(expected, help.Text)
            Next
            ProgramSession.Invoke(_main, "ReportsMenuPreviewKeyDown", menu, New PreviewKeyDownEventArgs(Keys.Up))
            Assert.StartsWith("Every income", help.Text)
            ' Up again: back on the expense listing, which Preview shows.
            ProgramSession.Invoke(_main, "ReportsMenuPreviewKeyDown", menu, New PreviewKeyDownEventArgs(Keys.Up))

            Dim buttons As MainFormButtons = ProgramSession.Member(Of MainFormButtons)(_main, "MainFormButtons1")
            Assert.Equal("Print Preview - Expense Listing / 1", PreviewOf(Sub() buttons.uxButtonPreview.PerformClick()))
            ' Without a printer, Print reports the error.
            If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
                buttons.uxButtonPrint.PerformClick()
                Assert.True(ProgramSession.Shown(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(ErrorCodes.Default)))
            End If

            ' A report whose sub-group differs from its group is found through its menu item's key.
            Dim map As DataTable = ProgramSession.Member(Of DataSet)(_main, "_dataSet").Tables(1)
            ' Table 1 of the form's data set maps menu keys to reports. The SOA row gets sub-group
            ' "3", then a menu item is built from that row, and the lookup by the item's Key must
            ' return that "3".
            Dim statement As DataRow = map.Select("Key = 'SOA'")(0)
            statement("Sub") = "3"
            Dim rows As New DataView(map)
            Dim item As ThemedLinkMenuItem = CType(ProgramSession.Invoke(_main, "CreateMenuItem", rows(map.Rows.IndexOf(statement))), ThemedLinkMenuItem)
            Assert.Equal("3", ProgramSession.Invoke(_main, "LookupReportValue", "ReportCode", item.Key))
        End Sub

        <Fact>
        Public Sub ListingsCountPlainTransactionsAndIndentOnlySplitItems()
            ' The Add dialog stores a plain transaction with ParentTransactionID 0.
            Const insert As String = "INSERT INTO Transactions (RecordType, TransactionDate, AccountCode, Description, TaxCode, TaxType, Total, Tax, Net, ParentTransactionID) VALUES ('E', '2026-07-05 00:00:00', ?, ?, 1, 'GST', 110, 10, 100, ?)"
            ' Three plain expenses are stored, each with a total of 110.
            For Each description As String In {"Paper", "Ink", "Pens"}
                Data(insert, "5200", description, 0)
            Next
            Data(insert, BusinessSettings.SplitTransactionCode, "Split", 0)
            ' The child's parent is the largest TransactionID, which is the split just inserted.
            Data(insert, "5000", "Item", Data("SELECT MAX(TransactionID) FROM Transactions"))

            Dim listing As ReportDocument = ReportEngine.BuildReport(FenlaBexReports.ExpenseListing)
            ' Three plain expenses plus the split parent make 4. The child is not counted. The
            ' total column is 4 × 110 = 440.00.
            Assert.Equal("4 transactions", listing.Note)
            ' Only the split's child has a description column starting with a space.
            Assert.Equal({"Item"}, From row In listing.Rows Where row(1).StartsWith(" ") Select row(2))
            Assert.Equal("440.00", listing.Totals(6))
        End Sub

        <Fact>
        Public Sub AccountCodesAreAddedEditedAndDeletedInTheGrid()
            ' The first delete is answered Cancel, so the row must stay. The answer becomes OK
            ' before the second delete.
            _session.Answers("LEAVECONFIRM") = MessageFunctionType.Cancel
            Dim keptOnCancel As Boolean
            WorkDialog(Of MaintenanceGridAccountCodes)(
                Sub() ClickMenu("CodesAccountsMenuItem"),
                Sub(dialog)
                    Dim grid As GridEX = dialog.uxGrid
                    ' The values are code, description, group, record type and business percent,
                    ' in visible column order.
                    AddRow(grid, "7000", "Rent", "1", "E", "1")
                    AddRow(grid, "7100", "Power", "1", "E", "0.5")
                    ' Nothing skips the code column, so only the description of General expenses
                    ' changes to General.
                    TypeRow(GridView(grid), RowIndexOf(grid, "General expenses"), Nothing, "General")
                    DeleteRow(grid, RowIndexOf(grid, "Bank fees"))
                    keptOnCancel = RowIndexOf(grid, "Bank fees") >= 0
                    _session.Answers("LEAVECONFIRM") = MessageFunctionType.OK
                    DeleteRow(grid, RowIndexOf(grid, "Bank fees"))
                    dialog.MaintenanceGridButtons1.OkButton.PerformClick()
                End Sub)

            Assert.True(keptOnCancel)
            Assert.Equal(0.5, CDbl(Data("SELECT BusinessPercent FROM Accounts WHERE AccountCode = '7100' AND Description = 'Power'")))
            Assert.Equal("Rent", Data("SELECT Description FROM Accounts WHERE AccountCode = '7000'"))
            ' General expenses was account 5000. Bank fees, account 5300, is gone after the
            ' confirmed delete.
            Assert.Equal("General", Data("SELECT Description FROM Accounts WHERE AccountCode = '5000'"))
            Assert.Equal(0, CInt(Data("SELECT COUNT(*) FROM Accounts WHERE AccountCode = '5300'")))
        End Sub

        <Fact>
        Public Sub NewAccountCodeLineShowsTheNewRowObjectAndKeepsItsDefaults()
            Dim shown As String = Nothing
            WorkDialog(Of MaintenanceGridAccountCodes)(
                Sub() ClickMenu("CodesAccountsMenuItem"),
                Sub(dialog)
                    Dim grid As GridEX = dialog.uxGrid
                    AddRow(grid, "5600", "Rent")
                    Dim view As DataGridView = GridView(grid)
                    view.CurrentCell = view.Rows(view.Rows.Count - 1).Cells(VisibleColumns(view)(0))
                    view.BeginEdit(True)
                    ' The cells of the new-record line in edit are joined with "|". Empty code and
                    ' description, group 0, type E and 100.00% percent give "||0|E|100.00%".
                    shown = String.Join("|", From c As DataGridViewCell In view.CurrentRow.Cells Select c.Value)
                    ' CancelEdit leaves the line without adding a record.
                    view.CancelEdit()
                    ' Nothing for the group keeps that default.
                    AddRow(grid, "5700", "Water", Nothing, "I", "0.5")
                    dialog.MaintenanceGridButtons1.OkButton.PerformClick()
                End Sub)

            Assert.Equal("||0|E|100.00%", shown)
            ' Only code and description were typed for 5600, so it keeps the defaults E and 1.0.
            Assert.Equal("Rent E 1.0", Data("SELECT Description || ' ' || RecordType || ' ' || BusinessPercent FROM Accounts WHERE AccountCode = '5600'"))
            Assert.Equal("Water I 0.5", Data("SELECT Description || ' ' || RecordType || ' ' || BusinessPercent FROM Accounts WHERE AccountCode = '5700'"))
        End Sub

        <Fact>
        Public Sub TaxCodesAddedTogetherGetTheirOwnIdsAndAMoveToAnotherRowStaysThere()
            Dim movedTo As String = Nothing
            WorkDialog(Of MaintenanceGridTaxCode)(
                Sub() ClickMenu("CodesTaxMenuItem"),
                Sub(dialog)
                    Dim grid As GridEX = dialog.uxGrid
                    Dim view As DataGridView = GridView(grid)
                    ' The tax code is typed on the new-record line but not yet left.
                    TypeRow(view, view.Rows.Count - 1, "LUX", "Luxury", "Luxury car", "0.33", "GST")
                    ' Leaving the new record for another row adds it and keeps that row current.
                    view.CurrentCell = view.Rows(RowIndexOf(grid, "FRE")).Cells(VisibleColumns(view)(1))
                    Settle()
                    movedTo = Convert.ToString(grid.CurrentRow.Cells("TaxCode").Value) & "/" & view.CurrentCell.ColumnIndex.ToString()
                    AddRow(grid, "HLF", "Half", "Half rate", "0.05", "GST")
                    dialog.MaintenanceGridButtons1.OkButton.PerformClick()
                End Sub)

            ' The FRE row stays current, and the second visible column has column index 2.
            Assert.Equal("FRE/2", movedTo)
            ' LUX gets 5 and HLF gets 6, each its own id in the order added.
            Assert.Equal(5L, Data("SELECT TaxID FROM TaxCodes WHERE TaxCode = 'LUX'"))
            Assert.Equal(6L, Data("SELECT TaxID FROM TaxCodes WHERE TaxCode = 'HLF'"))
        End Sub

        <Fact>
        Public Sub CalculationSheetRefreshesUndoesPrintsAndLodges()
            ' The income has a total of 550, which becomes G1 after the refresh.
            ProgramSession.Execute(AppSettings.DataMdbFilePath, "INSERT INTO Transactions (RecordType, TransactionDate, AccountCode, Description, TaxCode, TaxType, Total, Tax, Net) VALUES ('I', '2026-07-20 00:00:00', '4000', 'Job', 1, 'GST', 550, 50, 500)")
            ' An expense whose tax code has since been deleted in the tax code grid
            ProgramSession.Execute(AppSettings.DataMdbFilePath, "INSERT INTO Transactions (RecordType, TransactionDate, AccountCode, Description, TaxCode, TaxType, Total, Tax, Net) VALUES ('E', '2026-07-21 00:00:00', '5300', 'Fees', 9, 'OLD', 20, 0, 20)")
            ' Both the save-before-printing and the lodge prompts are answered Yes.
            _session.Answers(MessageKeys.QuestionMessages.SaveBeforePrinting) = MessageFunctionType.Yes
            _session.Answers(MessageKeys.QuestionMessages.LodgeGSTReturn) = MessageFunctionType.Yes
            Dim preview As String = Nothing
            ' Values are read inside the dialogs and asserted only after WorkDialog returns.
            Dim g1, g11, g7AfterUndo As Decimal, g7Locked, refreshLocked, refreshedNo As Boolean
            WorkDialog(Of GstCalculationSheet)(
                Sub() ClickMenu("ToolsGstCalculationSheetMenuItem"),
                Sub(sheet)
                    Dim statement As ActivityStatementBO = ProgramSession.Member(Of ActivityStatementBO)(sheet, "ActivityStatementBO1")
                    Dim buttons As CalculationSheetButtons = ProgramSession.Member(Of CalculationSheetButtons)(sheet, "CalculationSheetButtons1")
                    ' Refresh recalculates the statement from the period's transactions. The fees
                    ' expense with tax code 9 still counts, giving G11 of 20.
                    buttons.uxButtonRefresh.PerformClick()
                    refreshedNo = ProgramSession.Member(Of CheckBox)(sheet, "uxNoCheckBox").Checked
                    g1 = statement.G1
                    g11 = statement.G11
                    ' OK saves the refreshed statement.
                    buttons.uxButtonOk.PerformClick()
                End Sub)

            WorkDialog(Of GstCalculationSheet)(
                Sub() ClickMenu("ToolsGstCalculationSheetMenuItem"),
                Sub(sheet)
                    Dim statement As ActivityStatementBO = ProgramSession.Member(Of ActivityStatementBO)(sheet, "ActivityStatementBO1")
                    Dim buttons As CalculationSheetButtons = ProgramSession.Member(Of CalculationSheetButtons)(sheet, "CalculationSheetButtons1")
                    Dim g7 As Textbox = ProgramSession.Member(Of Textbox)(sheet, "uxG07")
                    statement.G7 = 5D
                    ' Undo after setting G7 to 5 brings back the saved 0.
                    buttons.uxButtonUndo.PerformClick()
                    g7AfterUndo = statement.G7
                    statement.G7 = 11D
                    preview = PreviewOf(Sub() buttons.uxButtonPrint.PerformClick())
                    Dim lodged As CheckBox = ProgramSession.Member(Of CheckBox)(sheet, "uxLodged")
                    lodged.Checked = True
                    ' Setting Checked does not call the sheet's handler, so OnLodgedClicked is
                    ' called by name.
                    ProgramSession.Invoke(sheet, "OnLodgedClicked", lodged, EventArgs.Empty)
                    g7Locked = Not g7.Enabled
                    refreshLocked = Not buttons.uxButtonRefresh.Enabled
                    ' After Cancel the file holds G7 11 and Lodged 1, so the saves answered Yes
                    ' had already written them.
                    buttons.uxButtonCancel.PerformClick()
                End Sub)

            Assert.Equal(550D, g1)
            ' The refreshed amounts set the Yes / No boxes.
            Assert.True(refreshedNo)
            Assert.Equal(20D, g11)
            Assert.Equal(0D, g7AfterUndo)
            Assert.Equal("Print Preview - Statement of Activity / 1", preview)
            Assert.True(g7Locked AndAlso refreshLocked)
            Assert.Equal(11.0, CDbl(Data("SELECT G7 FROM ActivityStatements")))
            Assert.Equal(1L, Convert.ToInt64(Data("SELECT Lodged FROM ActivityStatements")))
        End Sub

        <Fact>
        Public Sub ScreensOpenedDirectlyWork()
            ' The transaction filter starts with empty dates and reports a From date when it is left.
            Dim reported As String = Nothing
            ' The filter is placed on a plain form opened through the session, so its controls get
            ' handles.
            Dim filter As New TransactionFilter()
            ' The sender of FilterValidated is the child control that was validated, and its name
            ' is recorded.
            AddHandler filter.FilterValidated, Sub(sender, e) reported = CType(sender, Control).Name
            Dim host As Form = _session.Open(New Form())
            host.Controls.Add(filter)
            Settle()
            Assert.True(filter.uxFilterFrom.IsHandleCreated)
            ' A Text of Nothing is how the date box starts empty.
            Assert.Null(filter.uxFilterFrom.Text)
            filter.uxFilterFrom.Text = "5/07/2026"
            ' Setting Text does not validate, so OnValidated is called by name.
            ProgramSession.Invoke(filter.uxFilterFrom, "OnValidated", EventArgs.Empty)
            Assert.Equal("uxFilterFrom", reported)

            ' The licence form stops its Load when the licence is refused; under the program's
            ' handling of such an exception the form stays open with no licence details.
            Dim thrown As Exception = Nothing
            ' The exception thrown from the form's Load is caught through
            ' Application.ThreadException, so the test can inspect it.
            Dim handler As Threading.ThreadExceptionEventHandler = Sub(sender, e) thrown = e.Exception
            AddHandler Application.ThreadException, handler
            Try
                Dim license As LicenseForm = _session.Open(New LicenseForm())
                Settle()
                Assert.True(license.Visible)
                ' IsType checks for exactly Exception, not a subclass.
                Assert.IsType(Of Exception)(thrown)
                Assert.Equal("", ProgramSession.Member(Of Control)(license, "uxMachineCode").Text)
            Finally
                ' The handler is removed so it cannot catch exceptions in later tests.
                RemoveHandler Application.ThreadException, handler
            End Try
        End Sub

    End Class

End Namespace
