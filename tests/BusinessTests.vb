Imports System.IO
Imports System.Reflection
Imports FenlaBex.Base
Imports FenlaBex.Business
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' The business objects through the screens that use them: period selection, expenses, split
    ''' transactions, the GST calculation sheet and lodged periods. Each test works on a data file
    ''' of its own, written from the program's blank template.
    ''' </summary>
    Public Class BusinessTests
        Implements IDisposable

        Private ReadOnly _dataFile As String
        Private ReadOnly _oldSingle As Boolean
        Private ReadOnly _oldPath As String
        Private ReadOnly _forms As New List(Of Form)

        Public Sub New()
            _oldSingle = AppSettings.SingleDatabase
            _oldPath = BaseSettings.Default.DataMdbFilePath
            _dataFile = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
            ResourceHelper.WriteEmbeddedResourceFile(AppSettings.DefaultMdbFileName, _dataFile)
            AppSettings.SingleDatabase = False
            AppSettings.DataMdbFilePath = _dataFile
            DataLayer.DataSources.Add(New AccessDataSourceItem("", AppSettings.DataConnectionString))
            UserSettings.LoadAllSettings()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            MessageForm.TestResponder = Nothing
            For Each f As Form In _forms
                f.Dispose()
            Next
            DataLayer.DataSources.Remove("")
            AppSettings.SingleDatabase = _oldSingle
            AppSettings.DataMdbFilePath = _oldPath
            If File.Exists(_dataFile) Then File.Delete(_dataFile)
        End Sub

#Region " Helpers "
        ''' <summary>
        ''' Saves a transaction. The selected period (July 2026 in a new data file) is widened to the
        ''' tax year for the save, as the rules keep a transaction in the selected period.
        ''' </summary>
        Private Shared Function AddTransaction(ByVal recordType As String, ByVal day As Date, ByVal accountCode As String, ByVal taxType As String, _
                                               ByVal total As Decimal, Optional ByVal capital As Boolean = False, Optional ByVal parentID As Integer? = Nothing) As Integer
            Dim periodEnd As Object = Scalar("SELECT PeriodEnd FROM Selection")
            Scalar("UPDATE Selection SET PeriodEnd = ?", #6/30/2027#)
            Using bo As New TransactionBO
                bo.Add()
                bo.RecordType = recordType
                bo.TransactionDate = day
                bo.AccountCode = accountCode
                bo.TaxType = taxType
                bo.Total = total
                bo.Capital = capital
                bo.ParentTransactionID = parentID
                Assert.Equal(SaveUndoResult.Success, bo.Save())
                Scalar("UPDATE Selection SET PeriodEnd = ?", periodEnd)
                Return bo.TransactionID
            End Using
        End Function

        Private Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using connection As New Jet.OleDb.OleDbConnection(AppSettings.DataConnectionString)
                connection.Open()
                Using command As New Jet.OleDb.OleDbCommand(sql, connection)
                    For Each value As Object In values
                        command.Parameters.AddWithValue("p", value)
                    Next
                    Return command.ExecuteScalar()
                End Using
            End Using
        End Function

        Private Shared Function CountTransactions(ByVal where As String) As Integer
            Return CInt(Scalar("SELECT COUNT(*) FROM Transactions WHERE " & where))
        End Function

        Private Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.FlattenHierarchy
            Dim type As Type = owner.GetType()
            While type IsNot Nothing
                Dim p As PropertyInfo = type.GetProperty(name, flags Or BindingFlags.DeclaredOnly)
                If p IsNot Nothing Then Return CType(p.GetValue(owner, Nothing), T)
                Dim f As FieldInfo = type.GetField(name, flags Or BindingFlags.DeclaredOnly)
                If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
                type = type.BaseType
            End While
            Throw New MissingMemberException(owner.GetType().Name, name)
        End Function

        Private Shared Sub Invoke(ByVal owner As Object, ByVal name As String, ByVal ParamArray args() As Object)
            owner.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(owner, args)
        End Sub

        Private Function Open(Of T As Form)(ByVal form As T) As T
            _forms.Add(form)
            form.Show()
            Application.DoEvents()
            Return form
        End Function

        Private Function OpenMainForm() As MainForm
            Return Open(New MainForm())
        End Function

        Private Shared Sub SelectTab(ByVal main As MainForm, ByVal pageName As String)
            Dim tab As Janus.Windows.UI.Tab.UITab = Member(Of Janus.Windows.UI.Tab.UITab)(main, "uxTabMain")
            tab.SelectedTab = Member(Of Janus.Windows.UI.Tab.UITabPage)(main, pageName)
            Application.DoEvents()
        End Sub

        Private Function OpenExpenseDialog(ByVal main As MainForm) As TransactionEditExpenseStd
            SelectTab(main, "uxTabPageExpense")
            Return Open(New TransactionEditExpenseStd(BusinessEditingState.Adding, TransactionBO.FenlaBexTransactionTypes.Expense, main))
        End Function
#End Region

        <Fact>
        Public Sub PeriodSelectionFiltersTheLists()
            AddTransaction("E", #7/10/2026#, "5000", "GST", 110D)
            AddTransaction("E", #8/10/2026#, "5100", "GST", 220D)
            AddTransaction("I", #8/20/2026#, "4000", "GST", 330D)

            Dim main As MainForm = OpenMainForm()
            Dim expenses As TransactionBO = Member(Of TransactionBO)(main, "ExpenseBO")
            Dim income As TransactionBO = Member(Of TransactionBO)(main, "IncomeBO")
            Dim selection As SelectionBO = Member(Of SelectionBO)(main, "SelectionBO")
            Assert.Equal(#7/1/2026#, selection.PeriodStart.Value)
            Assert.Equal(1, expenses.Count)
            Assert.Equal(110D, expenses.Total)
            Assert.Equal(0, income.Count)

            ' Another month: the main window saves the selection and fills both lists again.
            selection.PeriodMonthString = "August"
            Assert.False(selection.IsDirty)
            Assert.Equal(#8/31/2026#, selection.PeriodEnd.Value)
            Assert.Equal(1, expenses.Count)
            Assert.Equal(220D, expenses.Total)
            Assert.Equal(1, income.Count)

            ' The quarter July to September holds both expenses.
            selection.ShowAdjustedPeriodFlag = SelectionType.Quarter
            Assert.Equal("Jul - Sep", selection.PeriodQuarterString)
            Assert.Equal(2, expenses.Count)

            ' The date filter starts the lists later in the period.
            selection.StartDateFullMonth = #8/1/2026#
            Assert.Equal(SaveUndoResult.Success, selection.Save())
            Assert.Equal(1, expenses.Count)

            ' The saved selection is what a new window starts with.
            Using saved As New SelectionBO
                saved.FillAll()
                Assert.Equal(1, saved.ShowAdjustedPeriodFlag)
                Assert.Equal(#9/30/2026#, saved.PeriodEnd.Value)
            End Using
        End Sub

        <Fact>
        Public Sub NewExpenseGetsItsGstAndAppearsInTheExpenseList()
            Dim main As MainForm = OpenMainForm()
            Dim dialog As TransactionEditExpenseStd = OpenExpenseDialog(main)
            Dim bo As TransactionBO = Member(Of TransactionBO)(dialog, "TransactionBO1")
            Assert.Equal(BusinessEditingState.Adding, bo.EditingState)

            ' The defaults: the data file's default tax code (GST 10%) and expense account group.
            Assert.Equal(BusinessSettings.RecordCodeExpense, bo.RecordType)
            Assert.Equal("GST", bo.TaxType)
            Assert.Equal(0.1D, bo.TaxPercent)
            Assert.Equal(1, bo.AccountGroup)

            bo.TransactionDate = #7/15/2026#
            bo.AccountCode = "5200"
            bo.Description = "Paper"
            bo.InclTaxAmt = 110D
            Assert.Equal(10D, bo.TaxAmt)
            Assert.Equal(100D, bo.TotalNet)
            bo.BusinessPercent = 0.5D
            Assert.Equal(5D, bo.BusinessTaxAmt)
            Assert.Equal(50D, bo.PrivateNet)

            Member(Of Button)(dialog, "uxSaveButton").PerformClick()
            Assert.Equal(DialogResult.OK, dialog.DialogResult)

            Dim expenses As TransactionBO = Member(Of TransactionBO)(main, "ExpenseBO")
            Assert.True(expenses.NavigateToPrimaryKey(bo.TransactionID))
            Assert.Equal(10D, expenses.Tax)
            Assert.Equal(110D, expenses.Total)
            Assert.Equal("Office supplies", expenses.Item("AccountDescription"))
            Assert.Equal(1, CountTransactions("Tax = 10 AND TaxCode = 1 AND Total = 110"))

            ' A list filled again from the data file shows it too.
            Invoke(main, "RefreshExpenses")
            Assert.Equal(1, expenses.Count)
            Assert.Equal(10D, expenses.Tax)
        End Sub

        <Fact>
        Public Sub ExpenseRulesRefuseADateOutsideThePeriodAndNoAccount()
            Using bo As New TransactionBO
                bo.Add()
                bo.RecordType = BusinessSettings.RecordCodeExpense
                bo.TaxType = "FRE"
                bo.TransactionDate = #9/1/2026#
                Assert.False(bo.CheckRulesOnRow())
                Assert.Contains("outside the selected period", bo.BrokenRules.GetMessages("TransactionDate"))
                Assert.NotEqual("", bo.BrokenRules.GetMessages("AccountCode"))
                Assert.Equal(SaveUndoResult.FailedBrokenRules, bo.Save())
                bo.TransactionDate = #7/31/2026#
                bo.AccountCode = "5300"
                Assert.True(bo.CheckRulesOnRow())
            End Using
        End Sub

        <Fact>
        Public Sub SplitExpenseIsDeletedWithItsItems()
            Dim parentID As Integer = AddTransaction("E", #7/5/2026#, BusinessSettings.SplitTransactionCode, "GST", 330D)
            Dim firstItem As Integer = AddTransaction("E", #7/5/2026#, "5000", "GST", 110D, parentID:=parentID)
            AddTransaction("E", #7/5/2026#, "5100", "GST", 220D, parentID:=firstItem)
            AddTransaction("E", #7/6/2026#, "5000", "GST", 55D)

            Dim main As MainForm = OpenMainForm()
            SelectTab(main, "uxTabPageExpense")
            Dim expenses As TransactionBO = Member(Of TransactionBO)(main, "ExpenseBO")
            Assert.Equal(4, expenses.Count)

            ' A split item alone is not deleted.
            MessageForm.TestResponder = Function(key) MessageFunctionType.OK
            Assert.True(expenses.NavigateToPrimaryKey(firstItem))
            Assert.True(expenses.IsSplitItem)
            Invoke(main, "DeleteCurrentTransaction")
            Assert.Equal(4, CountTransactions("1 = 1"))

            ' The split transaction goes with its items (and theirs).
            Assert.True(expenses.NavigateToPrimaryKey(parentID))
            Assert.True(expenses.IsSplit)
            Assert.True(expenses.HasChildren)
            Invoke(main, "DeleteCurrentTransaction")
            Assert.Equal(1, CountTransactions("1 = 1"))
            Assert.Equal(1, expenses.Count)
            Assert.Equal(55D, expenses.Total)
        End Sub

        <Fact>
        Public Sub CalculationSheetWorksOutTheGstFields()
            ' Sales: taxable 1100, export 500, GST-free 200, input-taxed 300.
            AddTransaction("I", #7/1/2026#, "4000", "GST", 1100D)
            AddTransaction("I", #7/2/2026#, "4000", "EXP", 500D)
            AddTransaction("I", #7/3/2026#, "4100", "FRE", 200D)
            AddTransaction("I", #7/4/2026#, "4100", "INP", 300D)
            ' Purchases: capital 2200, other 1100, GST-free 100, for input-taxed sales 50; a split
            ' transaction counts through its items; August is another period.
            AddTransaction("E", #7/5/2026#, "6000", "GST", 2200D, capital:=True)
            Dim parentID As Integer = AddTransaction("E", #7/6/2026#, BusinessSettings.SplitTransactionCode, "GST", 1100D)
            AddTransaction("E", #7/6/2026#, "5000", "GST", 600D, parentID:=parentID)
            AddTransaction("E", #7/6/2026#, "5100", "GST", 500D, parentID:=parentID)
            AddTransaction("E", #7/7/2026#, "5300", "FRE", 100D)
            AddTransaction("E", #7/8/2026#, "5000", "INP", 50D)
            AddTransaction("E", #8/8/2026#, "5000", "GST", 999D)

            Dim sheet As GstCalculationSheet = Open(New GstCalculationSheet())
            Dim statement As ActivityStatementBO = Member(Of ActivityStatementBO)(sheet, "ActivityStatementBO1")
            Assert.Equal(1, statement.Count)
            Member(Of CalculationSheetButtons)(sheet, "CalculationSheetButtons1").uxButtonRefresh.PerformClick()

            Dim expected As Decimal() = {0D, 2100D, 500D, 200D, 300D, 1000D, 1100D, 0D, 1100D, 100D, _
                                         2200D, 1250D, 3450D, 50D, 100D, 0D, 150D, 3300D, 0D, 3300D, 300D}
            For i As Integer = 1 To 20
                Assert.Equal(expected(i), CDec(statement.Item("G" & i)))
            Next
            Assert.Equal(100D, statement.Field1A)
            Assert.Equal(300D, statement.Field1B)
            Assert.Equal(-200D, statement.PaymentOrRefundAmount)

            ' The typed adjustments carry through.
            statement.G7 = 110D
            statement.G15 = 330D
            statement.G18 = -220D
            Assert.Equal(1210D, statement.G8)
            Assert.Equal(110D, statement.G9)
            Assert.Equal(480D, statement.G16)
            Assert.Equal(2970D, statement.G17)
            Assert.Equal(2750D, statement.G19)
            Assert.Equal(250D, statement.G20)
            Assert.Equal(110D, statement.Field1A)
            Assert.Equal(250D, statement.Field1B)
            Assert.Equal(-140D, statement.PaymentOrRefundAmount)

            Member(Of CalculationSheetButtons)(sheet, "CalculationSheetButtons1").uxButtonOk.PerformClick()
            Using saved As New ActivityStatementBO
                saved.FillForCurrentPeriod()
                Assert.Equal(1, saved.Count)
                Assert.Equal(250D, saved.G20)
                Assert.Equal(#7/1/2026#, saved.PeriodStart.Value)
            End Using
        End Sub

        <Fact>
        Public Sub DateInALodgedPeriodIsRefusedUnlessConfirmed()
            Using statement As New ActivityStatementBO
                statement.FillForCurrentPeriod()
                statement.Add()
                statement.PeriodStart = #7/1/2026#
                statement.PeriodEnd = #7/31/2026#
                statement.Lodged = True
                Assert.Equal(SaveUndoResult.Success, statement.Save())
            End Using

            Dim main As MainForm = OpenMainForm()
            Dim dialog As TransactionEditExpenseStd = OpenExpenseDialog(main)
            Dim bo As TransactionBO = Member(Of TransactionBO)(dialog, "TransactionBO1")
            bo.TransactionDate = #7/20/2026#
            bo.AccountCode = "5000"
            bo.InclTaxAmt = 44D

            ' Declined: nothing is saved and the dialog stays open.
            MessageForm.TestResponder = Function(key) MessageFunctionType.Cancel
            Member(Of Button)(dialog, "uxSaveButton").PerformClick()
            Assert.Contains(GTS.Library.BusinessMessages.BUS_MSG_3237, MessageForm.ShownKeys)
            Assert.Equal(0, CountTransactions("1 = 1"))
            Assert.True(bo.IsDirty)

            ' Confirmed: saved.
            MessageForm.TestResponder = Function(key) MessageFunctionType.Info_OKCancel_Yes
            Member(Of Button)(dialog, "uxSaveButton").PerformClick()
            Assert.Equal(1, CountTransactions("Total = 44 AND Tax = 4"))

            ' The next month is not lodged.
            Using lodged As New ActivityStatementBO
                lodged.FillLodgedByDate(#7/31/2026#)
                Assert.True(lodged.Lodged)
                lodged.FillLodgedByDate(#8/1/2026#)
                Assert.False(lodged.Lodged)
            End Using
        End Sub

    End Class

End Namespace
