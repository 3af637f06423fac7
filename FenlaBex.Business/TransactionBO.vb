Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace FenlaBex.Business

    ''' <summary>
    ''' Expense and income transactions. The tax is worked out from the rate of the tax code;
    ''' a split transaction (account code BusinessSettings.SplitTransactionCode) has split items,
    ''' the rows that name it in ParentTransactionID.
    ''' </summary>
    Public Class TransactionBO
        Inherits FenlaBexBusinessObject

#Region " Enums "
        ''' <summary>
        ''' Purchase and Sale are other names of Expense and Income: the main form's grid methods
        ''' take them for the transactions the edit dialogs name Expense and Income.
        ''' </summary>
        Public Enum FenlaBexTransactionTypes As Integer
            Expense = 0
            Income = 1
            Tax = 2
            ''' <summary>
            ''' Purchase and Sale take the same values as Expense and Income (0 and 1), so a Select
            ''' Case on this type matches Case Purchase and Case Expense alike, and the record code
            ''' found for either name is the same.
            ''' </summary>
            Purchase = Expense
            Sale = Income
            ImportedPurchase = 5
        End Enum
#End Region

#Region " Constructors "
        Public Sub New()
            MyBase.New()
            ' The handler is attached only here; the container constructor reaches it through
            ' Me.New, so every instance gives its table the list columns when the parent form
            ' loads.
            AddHandler Me.ParentFormLoading, AddressOf LoadSchema
        End Sub

        Public Sub New(ByVal container As IContainer)
            ' Me.New rather than MyBase.New(container) is used so the handler above is attached;
            ' the object is then added to the container by hand, and a Nothing container is simply
            ' skipped.
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub
#End Region

#Region " Table "
        ''' <summary>
        ''' The transaction columns plus the account's description and the capital amounts the lists
        ''' show (these are not saved).
        ''' </summary>
        Private Const SelectList As String = "SELECT t.*, a.Description AS AccountDescription, " & _
            "CASE WHEN t.Capital <> 0 THEN t.Total END AS CapitalPurchase, " & _
            "CASE WHEN t.Capital <> 0 THEN t.Tax END AS CapitalPurchaseGst " & _
            "FROM Transactions t LEFT JOIN Accounts a ON a.AccountCode = t.AccountCode"

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "Transactions"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "TransactionID"
            End Get
        End Property

        ''' <summary>
        ''' Gives the table the columns of the lists before the form that holds this object copies
        ''' rows of a list in.
        ''' </summary>
        Private Sub LoadSchema()
            ' "WHERE 1 = 0" returns no rows but the full column set of SelectList. The Contains
            ' check makes this run only while the table lacks the list columns, so a table that
            ' already holds list rows is not refilled with the empty result.
            If Not Me.CurrentDataTable.Columns.Contains("AccountDescription") Then FillDataTable(SelectList & " WHERE 1 = 0")
        End Sub
#End Region

#Region " Fill Methods "
        ''' <summary>
        ''' Fills the transactions of the type dated in the selected period, within the first and
        ''' last date of the selection's date filter.
        ''' </summary>
        Public Sub FillByTypeIncludingSelection(ByVal transactionType As FenlaBexTransactionTypes, ByVal orderBy As String)
            Dim periodStart, periodEnd As Date
            Dim filterFrom, filterTo As Date?
            ' When no selection period can be read, the range is widened to every date, and the
            ' filter dates below can only narrow it.
            If Not GetSelectedPeriod(periodStart, periodEnd, filterFrom, filterTo) Then
                periodStart = Date.MinValue
                periodEnd = Date.MaxValue.Date
            End If
            ' The filter narrows the period only from inside it. Example: period 1-Jul-2026 to
            ' 30-Jun-2027, filter from 1-Oct-2026 gives a start of 1-Oct-2026; a filter from
            ' 1-Jan-2026 or 1-Aug-2027 is ignored.
            If filterFrom.HasValue AndAlso filterFrom.Value.Date > periodStart AndAlso filterFrom.Value.Date <= periodEnd Then
                periodStart = filterFrom.Value.Date
            End If
            ' The end is checked against the start already narrowed above, so a filter end before
            ' the filter start is ignored and the range never ends before it begins.
            If filterTo.HasValue AndAlso filterTo.Value.Date < periodEnd AndAlso filterTo.Value.Date >= periodStart Then
                periodEnd = filterTo.Value.Date
            End If
            ' date() on both sides compares calendar days, so a transaction stored with a time of
            ' day on the last date of the range is still included. The record code comes from
            ' BusinessSettings for the enum value.
            FillDataTable(SelectList & " WHERE t.RecordType = ? AND date(t.TransactionDate) >= date(?) AND date(t.TransactionDate) <= date(?) ORDER BY " & OrderByText(orderBy), _
                          BusinessSettings.GetRecordCodeFromTransactionType(transactionType), periodStart, periodEnd)
        End Sub

        ''' <summary>
        ''' Fills every transaction of the type.
        ''' </summary>
        Public Sub FillByRecordType(ByVal transactionType As FenlaBexTransactionTypes, ByVal orderBy As String)
            ' Unlike FillByTypeIncludingSelection, no date limit is applied: every transaction of
            ' the record type is returned.
            FillDataTable(SelectList & " WHERE t.RecordType = ? ORDER BY " & OrderByText(orderBy), _
                          BusinessSettings.GetRecordCodeFromTransactionType(transactionType))
        End Sub

        ''' <summary>
        ''' Fills the split items of a split transaction.
        ''' </summary>
        Public Sub FillByParent(ByVal parentTransactionID As Integer)
            ' Only the direct items of the parent are returned; items of those items are not,
            ' while DeleteChildren walks every level.
            FillDataTable(SelectList & " WHERE t.ParentTransactionID = ? ORDER BY t.TransactionID", parentTransactionID)
        End Sub

        ''' <summary>
        ''' The descriptions used so far (the search dialog's description list).
        ''' </summary>
        Public Sub GetData_BrowseDescriptionList()
            ' Null and empty descriptions are left out, and DISTINCT gives each remaining text
            ' once.
            FillDataTable("SELECT DISTINCT Description FROM Transactions WHERE Description IS NOT NULL AND Description <> '' ORDER BY Description")
        End Sub

        Private Shared Function OrderByText(ByVal orderBy As String) As String
            ' With no order given, rows sort by date and then by id, so transactions on the same
            ' day keep a fixed order between fills.
            If String.IsNullOrEmpty(orderBy) Then Return "t.TransactionDate, t.TransactionID"
            Return orderBy
        End Function
#End Region

#Region " Split Transactions "
        ''' <summary>
        ''' True when the current transaction is a split transaction.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property IsSplit() As Boolean
            Get
                ' The comparison ignores letter case, so an account code that differs from the
                ' split code only in case still marks a split transaction.
                Return String.Compare(Me.AccountCode, BusinessSettings.SplitTransactionCode, True) = 0
            End Get
        End Property

        ''' <summary>
        ''' True when the current transaction is an item of a split transaction.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property IsSplitItem() As Boolean
            Get
                ' Any nonzero parent id makes the row an item; the parent's own account code is
                ' not checked here.
                Return ToInteger(Me.Item("ParentTransactionID")) <> 0
            End Get
        End Property

        ''' <summary>
        ''' True when saved split items name the current transaction.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property HasChildren() As Boolean
            Get
                ' With no current row, or a row without a positive id, there is nothing the data
                ' file can name as a parent, so no query is run.
                If Me.Count = 0 OrElse Me.TransactionID <= 0 Then Return False
                ' Only saved rows are counted; items added in memory and not yet saved do not make
                ' this True.
                Return ToInteger(ExecuteScalar("SELECT COUNT(*) FROM Transactions WHERE ParentTransactionID = ?", Me.TransactionID)) > 0
            End Get
        End Property

        ''' <summary>
        ''' Deletes the split items of the current transaction (and theirs) from the data file. The
        ''' rows held here are left as they are until the next fill.
        ''' </summary>
        Public Function DeleteChildren() As Integer
            ' Returns 0 without touching the data file when there is no current row or it has no
            ' positive id. The current transaction itself is never deleted, only rows below it.
            If Me.Count = 0 OrElse Me.TransactionID <= 0 Then Return 0
            Dim deleted As Integer = 0
            Dim parents As New List(Of Integer) From {Me.TransactionID}
            While parents.Count > 0
                Dim parentID As Integer = parents(0)
                parents.RemoveAt(0)
                ' The item ids are read before their rows are deleted, so their own items can
                ' still be found on a later pass.
                For Each child As DataRow In GetDataTable("SELECT TransactionID FROM Transactions WHERE ParentTransactionID = ?", parentID).Rows
                    parents.Add(ToInteger(child("TransactionID")))
                Next
                ' Example: transaction 10 has items 11 and 12, and 12 has item 13. Pass 10 queues
                ' 11 and 12 and deletes 2 rows; pass 11 deletes none; pass 12 queues 13 and
                ' deletes 1; pass 13 deletes none. The result is 3.
                deleted += ExecuteNonQuery("DELETE FROM Transactions WHERE ParentTransactionID = ?", parentID)
            End While
            Return deleted
        End Function
#End Region

#Region " Defaults, Rules and Calculation "
        Protected Overrides Sub OnSetDefaultValues()
            Dim periodStart, periodEnd As Date
            Dim filterFrom As Date? = Nothing
            Dim transactionDate As Date = Date.Today
            ' A new transaction is dated today when today lies in the selected period, otherwise
            ' on the period's first day. Example: today 15-Mar-2027 with July 2026 selected gives
            ' 1-Jul-2026, so the date rule below holds from the start.
            If GetSelectedPeriod(periodStart, periodEnd, filterFrom) AndAlso (transactionDate < periodStart OrElse transactionDate > periodEnd) Then
                transactionDate = periodStart
            End If
            Me.TransactionDate = transactionDate
            ' The business share is a fraction, so 1 books the whole amount as business.
            Me.BusinessPercent = 1D
            Me.Capital = False
            Me.ExportFlag = False
            Me.Total = 0D
        End Sub

        Protected Overrides Sub CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
            If Not Me.TransactionDate.HasValue Then
                AddBrokenRule("TransactionDate", "The date is required.")
            Else
                Dim periodStart, periodEnd As Date
                Dim filterFrom As Date? = Nothing
                ' The period check runs only when a selection period can be read, and compares
                ' days without time. Example: period 1-Jul-2026 to 31-Jul-2026 and date 1-Aug-2026
                ' break the rule with both dates in the message.
                If GetSelectedPeriod(periodStart, periodEnd, filterFrom) AndAlso _
                   (Me.TransactionDate.Value.Date < periodStart OrElse Me.TransactionDate.Value.Date > periodEnd) Then
                    AddBrokenRule("TransactionDate", String.Format("The date is outside the selected period ({0:d-MMM-yyyy} to {1:d-MMM-yyyy}).", periodStart, periodEnd))
                End If
            End If
            ' Trim makes a code of spaces only count as missing.
            If Me.AccountCode.Trim().Length = 0 Then
                AddBrokenRule("AccountCode", "An account is required.")
            End If
            ' ApplyTaxCode clears TaxType when a code is not found, so an unknown tax code ends
            ' here as a broken rule.
            If Me.TaxType.Trim().Length = 0 Then
                AddBrokenRule("TaxType", "A tax code is required.")
            End If
        End Sub

        ''' <summary>
        ''' Keeps the tax code fields, the account description and the amounts in step with what
        ''' was entered: the gross amount (Total or InclTaxAmt), the tax code (TaxCode, TaxType or
        ''' TaxTypeName), a typed tax amount (Tax or TaxAmt), the business share and the flags.
        ''' </summary>
        Protected Overrides Sub OnFieldChanged(ByVal row As DataRow, ByVal fieldName As String)
            ' Each of the three tax code columns leads to the same lookup by a different key;
            ' ApplyTaxCode then fills the other two and the rate, and recomputes the tax.
            Select Case fieldName
                Case "TaxCode"
                    ApplyTaxCode(row, "TaxID", row(fieldName))
                Case "TaxType"
                    ApplyTaxCode(row, "TaxCode", row(fieldName))
                Case "TaxTypeName"
                    ApplyTaxCode(row, "ShortName", row(fieldName))
                Case "Total"
                    ' Total and InclTaxAmt are kept equal, and a new gross amount replaces any
                    ' typed tax with the tax worked out at the code's rate.
                    SetField(row, "InclTaxAmt", row(fieldName))
                    CalculateTax(row)
                Case "InclTaxAmt"
                    SetField(row, "Total", row(fieldName))
                    CalculateTax(row)
                Case "Tax", "TaxAmt"
                    Dim tax As Object = row(fieldName)
                    ' A typed tax is kept, and copied to both Tax and TaxAmt, unless the code has
                    ' no rate or the transaction is an export. Example: 5.00 typed on a code with
                    ' a rate of 0 is stored as 0.
                    If ToDecimal(row("TaxPercent")) = 0D OrElse ToBoolean(row("ExportFlag")) Then tax = 0D
                    SetField(row, "Tax", tax)
                    SetField(row, "TaxAmt", tax)
                Case "ExportFlag"
                    ' Clearing the export flag brings back the tax at the code's rate, overwriting
                    ' a typed tax.
                    CalculateTax(row)
                Case "AccountCode"
                    Dim account As DataTable = GetDataTable("SELECT Description, BusinessPercent FROM Accounts WHERE AccountCode = ?", row(fieldName))
                    If account.Rows.Count > 0 Then
                        SetField(row, "AccountDescription", account.Rows(0)("Description"))
                        ' The account's business share is copied only when the account has one;
                        ' otherwise the share already on the row stays.
                        If Not Convert.IsDBNull(account.Rows(0)("BusinessPercent")) Then SetField(row, "BusinessPercent", account.Rows(0)("BusinessPercent"))
                    Else
                        ' An unknown account code clears the description but leaves the business
                        ' share as it was.
                        SetField(row, "AccountDescription", Nothing)
                    End If
                ' These two fields need no step of their own; they fall through to the part
                ' amounts below.
                Case "BusinessPercent", "Capital"
                Case Else
                    ' Fields not listed return here, so only the listed changes recompute the part
                    ' amounts.
                    Return
            End Select
            ' Every handled change ends here, so net, business, private and capital amounts follow
            ' the gross, tax and share as they stand after the step above.
            CalculateParts(row)
        End Sub

        ''' <summary>
        ''' Finds the tax code by one of its columns and copies its id, code, name and rate.
        ''' </summary>
        Private Sub ApplyTaxCode(ByVal row As DataRow, ByVal keyColumn As String, ByVal value As Object)
            Dim found As DataTable = Nothing
            ' A null, DBNull or blank value runs no query and falls to the branch that clears the
            ' code. keyColumn is only ever one of the three fixed names passed from
            ' OnFieldChanged.
            If value IsNot Nothing AndAlso Not Convert.IsDBNull(value) AndAlso value.ToString().Trim().Length > 0 Then
                found = GetDataTable("SELECT TaxID, TaxCode, ShortName, TaxPercent FROM TaxCodes WHERE " & keyColumn & " = ?", value)
            End If
            If found IsNot Nothing AndAlso found.Rows.Count > 0 Then
                ' The query has no ORDER BY, so when several codes share the key value the first
                ' row returned is used.
                Dim code As DataRow = found.Rows(0)
                SetField(row, "TaxCode", code("TaxID"))
                SetField(row, "TaxType", code("TaxCode"))
                SetField(row, "TaxTypeName", code("ShortName"))
                SetField(row, "TaxPercent", code("TaxPercent"))
                ' The rate is kept as a fraction in TaxPercent and in percent here: 0.1 gives 10.
                SetField(row, "TaxPercentageAmount", ToDecimal(code("TaxPercent")) * 100D)
            Else
                ' TaxCode, the TaxID, is left as it was; the cleared TaxType is what
                ' CheckRulesOnCurrentRow reports.
                SetField(row, "TaxType", Nothing)
                SetField(row, "TaxTypeName", Nothing)
                SetField(row, "TaxPercent", 0D)
                SetField(row, "TaxPercentageAmount", 0D)
            End If
            ' The tax is recomputed in both branches, so a cleared code leaves a tax of 0.
            CalculateTax(row)
        End Sub

        ''' <summary>
        ''' The tax included in the gross amount at the tax code's rate (none on an export).
        ''' </summary>
        Private Shared Sub CalculateTax(ByVal row As DataRow)
            Dim rate As Decimal = ToDecimal(row("TaxPercent"))
            If ToBoolean(row("ExportFlag")) Then rate = 0D
            ' Tax is the part of a tax-inclusive amount: gross × rate / (1 + rate). Example:
            ' 110.00 at 0.1 gives 10.00; 100.00 gives 9.0909, rounded to 9.09. Halves round away
            ' from zero, also for a negative gross.
            Dim tax As Decimal = Math.Round(ToDecimal(row("Total")) * rate / (1D + rate), 2, MidpointRounding.AwayFromZero)
            SetField(row, "Tax", tax)
            SetField(row, "TaxAmt", tax)
        End Sub

        ''' <summary>
        ''' Net amounts and the business and private shares of the gross and tax amounts.
        ''' </summary>
        Private Shared Sub CalculateParts(ByVal row As DataRow)
            Dim gross As Decimal = ToDecimal(row("Total"))
            Dim tax As Decimal = ToDecimal(row("Tax"))
            ' A missing share counts as 1, so the whole amount is business.
            Dim share As Decimal = If(Convert.IsDBNull(row("BusinessPercent")), 1D, ToDecimal(row("BusinessPercent")))
            Dim businessGross As Decimal = Math.Round(gross * share, 2, MidpointRounding.AwayFromZero)
            Dim businessTax As Decimal = Math.Round(tax * share, 2, MidpointRounding.AwayFromZero)
            ' Net and TotalNet hold the same value, gross less tax.
            SetField(row, "Net", gross - tax)
            SetField(row, "TotalNet", gross - tax)
            SetField(row, "BusinessGross", businessGross)
            SetField(row, "BusinessTaxAmt", businessTax)
            SetField(row, "BusinessNet", businessGross - businessTax)
            ' The private parts are the remainders of the rounded business parts, so business plus
            ' private always add up to the gross and the tax exactly. Example: gross 110.00, tax
            ' 10.00, share 0.6 give business 66.00, 6.00, 60.00 and private 44.00, 4.00, 40.00;
            ' gross 10.01 at 0.5 gives 5.01 business and 5.00 private.
            SetField(row, "PrivateGross", gross - businessGross)
            SetField(row, "PrivateTaxAmt", tax - businessTax)
            SetField(row, "PrivateNet", (gross - businessGross) - (tax - businessTax))
            Dim capital As Boolean = ToBoolean(row("Capital"))
            ' Like the CASE columns of SelectList, the capital amounts are null unless Capital is
            ' set, so filled and edited rows show the same values.
            SetField(row, "CapitalPurchase", If(capital, CObj(gross), Nothing))
            SetField(row, "CapitalPurchaseGst", If(capital, CObj(tax), Nothing))
        End Sub
#End Region

#Region " Field Properties "
        <Browsable(False)> _
        Public ReadOnly Property TransactionID() As Integer
            Get
                ' Read-only here; the id comes from the data file.
                Return ToInteger(Me.Item("TransactionID"))
            End Get
        End Property

        Public Property ParentTransactionID() As Integer?
            Get
                Dim value As Object = Me.Item("ParentTransactionID")
                ' Unlike IsSplitItem, this tells a missing parent (Nothing) apart from a stored
                ' number.
                If value Is Nothing OrElse Convert.IsDBNull(value) Then Return Nothing
                Return ToInteger(value)
            End Get
            Set(ByVal value As Integer?)
                Me.Item("ParentTransactionID") = If(value.HasValue, CObj(value.Value), Nothing)
            End Set
        End Property

        Public Property RecordType() As String
            Get
                ' The fill methods select on this column with the code BusinessSettings gives for
                ' a transaction type.
                Return ToText(Me.Item("RecordType"))
            End Get
            Set(ByVal value As String)
                Me.Item("RecordType") = value
            End Set
        End Property

        Public Property TransactionDate() As Date?
            Get
                Return ToDate(Me.Item("TransactionDate"))
            End Get
            Set(ByVal value As Date?)
                Me.Item("TransactionDate") = If(value.HasValue, CObj(value.Value), Nothing)
            End Set
        End Property

        Public Property AccountGroup() As Integer
            Get
                Return ToInteger(Me.Item("AccountGroup"))
            End Get
            Set(ByVal value As Integer)
                Me.Item("AccountGroup") = value
            End Set
        End Property

        Public Property AccountCode() As String
            Get
                Return ToText(Me.Item("AccountCode"))
            End Get
            Set(ByVal value As String)
                Me.Item("AccountCode") = value
            End Set
        End Property

        Public Property StoreTraderKey() As String
            Get
                Return ToText(Me.Item("StoreTraderKey"))
            End Get
            Set(ByVal value As String)
                Me.Item("StoreTraderKey") = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return ToText(Me.Item("Description"))
            End Get
            Set(ByVal value As String)
                Me.Item("Description") = value
            End Set
        End Property

        Public Property Notes() As String
            Get
                Return ToText(Me.Item("Notes"))
            End Get
            Set(ByVal value As String)
                Me.Item("Notes") = value
            End Set
        End Property

        Public Property ChequeNo() As String
            Get
                Return ToText(Me.Item("ChequeNo"))
            End Get
            Set(ByVal value As String)
                Me.Item("ChequeNo") = value
            End Set
        End Property

        ''' <summary>
        ''' The tax code's TaxID.
        ''' </summary>
        Public Property TaxCode() As Integer
            Get
                ' A change of this column is handled in OnFieldChanged, which looks the tax code
                ' up by TaxID and fills the code, name and rate.
                Return ToInteger(Me.Item("TaxCode"))
            End Get
            Set(ByVal value As Integer)
                Me.Item("TaxCode") = value
            End Set
        End Property

        ''' <summary>
        ''' The tax code's code (GST, FRE, ...).
        ''' </summary>
        Public Property TaxType() As String
            Get
                Return ToText(Me.Item("TaxType"))
            End Get
            Set(ByVal value As String)
                Me.Item("TaxType") = value
            End Set
        End Property

        ''' <summary>
        ''' The tax code's short name.
        ''' </summary>
        Public Property TaxTypeName() As String
            Get
                Return ToText(Me.Item("TaxTypeName"))
            End Get
            Set(ByVal value As String)
                Me.Item("TaxTypeName") = value
            End Set
        End Property

        ''' <summary>
        ''' The tax rate as a fraction (0.1 for 10%).
        ''' </summary>
        Public ReadOnly Property TaxPercent() As Decimal
            Get
                ' Set only through ApplyTaxCode from the tax code found; a code not found leaves
                ' 0.
                Return ToDecimal(Me.Item("TaxPercent"))
            End Get
        End Property

        ''' <summary>
        ''' The tax rate in percent (10 for 10%).
        ''' </summary>
        Public ReadOnly Property TaxPercentageAmount() As Decimal
            Get
                Return ToDecimal(Me.Item("TaxPercentageAmount"))
            End Get
        End Property

        ''' <summary>
        ''' Gross amount, tax included.
        ''' </summary>
        Public Property Total() As Decimal
            Get
                ' Setting this copies the value to InclTaxAmt and replaces the tax with the one
                ' worked out at the code's rate.
                Return ToDecimal(Me.Item("Total"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("Total") = value
            End Set
        End Property

        Public Property Tax() As Decimal
            Get
                ' A value set here stays until the gross amount, the tax code or the export flag
                ' changes; on a code with no rate or an export it is stored as 0.
                Return ToDecimal(Me.Item("Tax"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("Tax") = value
            End Set
        End Property

        Public ReadOnly Property Net() As Decimal
            Get
                ' Worked out in CalculateParts as gross less tax; not set directly.
                Return ToDecimal(Me.Item("Net"))
            End Get
        End Property

        ''' <summary>
        ''' Gross amount of an expense (the same as Total).
        ''' </summary>
        Public Property InclTaxAmt() As Decimal
            Get
                Return ToDecimal(Me.Item("InclTaxAmt"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("InclTaxAmt") = value
            End Set
        End Property

        ''' <summary>
        ''' Tax of an expense (the same as Tax).
        ''' </summary>
        Public Property TaxAmt() As Decimal
            Get
                Return ToDecimal(Me.Item("TaxAmt"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("TaxAmt") = value
            End Set
        End Property

        Public ReadOnly Property TotalNet() As Decimal
            Get
                Return ToDecimal(Me.Item("TotalNet"))
            End Get
        End Property

        ''' <summary>
        ''' Business share as a fraction (1 for all of it).
        ''' </summary>
        Public Property BusinessPercent() As Decimal
            Get
                ' A fraction, not a percent: 0.6 books 60% as business, and a value of 60 would
                ' multiply the amounts by 60.
                Return ToDecimal(Me.Item("BusinessPercent"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("BusinessPercent") = value
            End Set
        End Property

        Public ReadOnly Property BusinessGross() As Decimal
            Get
                Return ToDecimal(Me.Item("BusinessGross"))
            End Get
        End Property

        Public ReadOnly Property BusinessTaxAmt() As Decimal
            Get
                Return ToDecimal(Me.Item("BusinessTaxAmt"))
            End Get
        End Property

        Public ReadOnly Property BusinessNet() As Decimal
            Get
                Return ToDecimal(Me.Item("BusinessNet"))
            End Get
        End Property

        Public ReadOnly Property PrivateGross() As Decimal
            Get
                Return ToDecimal(Me.Item("PrivateGross"))
            End Get
        End Property

        Public ReadOnly Property PrivateTaxAmt() As Decimal
            Get
                Return ToDecimal(Me.Item("PrivateTaxAmt"))
            End Get
        End Property

        Public ReadOnly Property PrivateNet() As Decimal
            Get
                Return ToDecimal(Me.Item("PrivateNet"))
            End Get
        End Property

        Public Property Capital() As Boolean
            Get
                ' Changing this only recomputes the part amounts; the capital columns then hold
                ' the gross and tax, or null.
                Return ToBoolean(Me.Item("Capital"))
            End Get
            Set(ByVal value As Boolean)
                Me.Item("Capital") = value
            End Set
        End Property

        Public Property ExportFlag() As Boolean
            Get
                ' While set, the tax rate counts as 0, so both the worked-out and a typed tax are
                ' 0.
                Return ToBoolean(Me.Item("ExportFlag"))
            End Get
            Set(ByVal value As Boolean)
                Me.Item("ExportFlag") = value
            End Set
        End Property
#End Region

    End Class

End Namespace
