' Business objects over the data file's code tables: tax years, tax year periods, account codes
' with their split codes, tax codes and traders. Each class names its table and key field, loads
' rows with single SQL queries through FillDataTable, and reads fields through the FieldValues
' helpers, so a null field reads as 0, "" or False instead of throwing. New rows get their values
' in OnSetDefaultValues, and CheckRulesOnCurrentRow adds a broken rule for each check that fails.
' AccountBO also brings a converted data file into shape: AddSplitCodes puts the split code into
' SplitCodes and then Accounts, and SetExpenseBussinessPercent fills in missing business shares.
Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace FenlaBex.Business

    ''' <summary>
    ''' Tax years (2027 is the year from 1 July 2026 to 30 June 2027).
    ''' </summary>
    Public Class TaxYearBO
        Inherits FenlaBexBusinessObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "TaxYear"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "TaxYear"
            End Get
        End Property

        ''' <summary>
        ''' Fills every tax year.
        ''' </summary>
        Public Sub FillAll()
            FillDataTable("SELECT TaxYear, TaxYearDesc FROM TaxYear ORDER BY TaxYear")
        End Sub

        ''' <summary>
        ''' The tax year list: every tax year as text, then "0", the entry that lets a new year be
        ''' typed in.
        ''' </summary>
        Public Sub GetAllData()
            ' The extra row has TaxYear 0, display text '0' and SortGroup 1. Ordering by SortGroup
            ' first puts the real years (group 0) in ascending order and the new-year row last,
            ' even though TaxYear 0 alone would sort first. For example, years 2026 and 2027 list
            ' as 2026, 2027, 0.
            FillDataTable("SELECT TaxYear, TaxYearDesc, CAST(TaxYear AS TEXT) AS TaxYearDisplayWithStarString, 0 AS SortGroup FROM TaxYear " & _
                          "UNION ALL SELECT 0, 'New tax year', '0', 1 ORDER BY SortGroup, TaxYear")
        End Sub

        Public Property TaxYear() As Integer
            Get
                ' A null year reads as 0, the same value as the "New tax year" entry.
                Return ToInteger(Me.Item("TaxYear"))
            End Get
            Set(ByVal value As Integer)
                Me.Item("TaxYear") = value
            End Set
        End Property

        Public Property TaxYearDesc() As String
            Get
                Return ToText(Me.Item("TaxYearDesc"))
            End Get
            Set(ByVal value As String)
                Me.Item("TaxYearDesc") = value
            End Set
        End Property

        <Browsable(False)> _
        Public ReadOnly Property TaxYearDisplayWithStarString() As String
            Get
                ' Built from TaxYear rather than read from the query column, so the new-year entry
                ' shows "0", matching the '0' the query returns for it.
                Return Me.TaxYear.ToString()
            End Get
        End Property

        Protected Overrides Sub CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
            ' Both bounds are inclusive, so 2027 passes while 27 fails. A year of 0 also fails,
            ' which covers the new-year entry and a null field.
            If Me.TaxYear < 1900 OrElse Me.TaxYear > 9999 Then AddBrokenRule("TaxYear", "The tax year must be a four digit year.")
        End Sub
    End Class

    ''' <summary>
    ''' Periods of a tax year: the months, the quarters and the whole year.
    ''' </summary>
    Public Class PeriodBO
        Inherits FenlaBexBusinessObject

        ''' <summary>
        ''' These integer values are what the Period table's PeriodType column holds, and GetAllData
        ''' filters on them.
        ''' </summary>
        Public Enum FenlaBexPeriodTypes As Integer
            Month = 0
            Quarter = 1
            Year = 2
        End Enum

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "Period"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "PeriodID"
            End Get
        End Property

        ''' <summary>
        ''' Fills the periods of one type in tax year order (July first).
        ''' </summary>
        Public Sub GetAllData(ByVal periodType As FenlaBexPeriodTypes)
            ' The period type fills the single ? placeholder. Rows come in SortOrder order, not by
            ' StartMonth.
            FillDataTable("SELECT * FROM Period WHERE PeriodType = ? ORDER BY SortOrder", periodType)
        End Sub

        Public ReadOnly Property PeriodID() As Integer
            Get
                Return ToInteger(Me.Item("PeriodID"))
            End Get
        End Property

        Public ReadOnly Property PeriodType() As FenlaBexPeriodTypes
            Get
                ' A null column reads as 0, which is Month. An integer outside 0 to 2 becomes an
                ' enum value that has no name.
                Return CType(ToInteger(Me.Item("PeriodType")), FenlaBexPeriodTypes)
            End Get
        End Property

        Public ReadOnly Property PeriodMonthString() As String
            Get
                Return ToText(Me.Item("PeriodMonthString"))
            End Get
        End Property

        ''' <summary>
        ''' Calendar month the period starts in.
        ''' </summary>
        Public ReadOnly Property StartMonth() As Integer
            Get
                ' Reads 0 when the field is null.
                Return ToInteger(Me.Item("StartMonth"))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Account codes. Split codes (table SplitCodes) are account codes too.
    ''' </summary>
    Public Class AccountBO
        Inherits FenlaBexBusinessObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "Accounts"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "AccountCode"
            End Get
        End Property

        ''' <summary>
        ''' Fills every account code, the split codes only when asked.
        ''' </summary>
        Public Sub FillAll(Optional ByVal includeSplitCodes As Boolean = True)
            ' When split codes are excluded, the subquery drops every account code that also
            ' appears in SplitCodes.
            FillDataTable("SELECT * FROM Accounts" & If(includeSplitCodes, "", " WHERE AccountCode NOT IN (SELECT SplitCode FROM SplitCodes)") & " ORDER BY AccountCode")
        End Sub

        ''' <summary>
        ''' Fills the account codes of an account group (0 for every group), sorted by "AccountCode"
        ''' or else by description; the split codes only when asked.
        ''' </summary>
        Public Sub FillByRecordType(ByVal accountGroup As Integer, ByVal sortOrder As String, ByVal includeSplitCodes As Boolean)
            ' The group is passed twice because each ? is bound by position. The "? = 0" test
            ' makes group 0 return every group. Only a case-insensitive match on "AccountCode"
            ' sorts by code; any other value, empty included, sorts by Description with
            ' AccountCode breaking ties. For example, (0, "Description", False) gives every group,
            ' without split codes, ordered by description.
            FillDataTable("SELECT * FROM Accounts WHERE (? = 0 OR AccountGroup = ?)" & _
                          If(includeSplitCodes, "", " AND AccountCode NOT IN (SELECT SplitCode FROM SplitCodes)") & _
                          " ORDER BY " & If(String.Compare(sortOrder, "AccountCode", True) = 0, "AccountCode", "Description, AccountCode"), _
                          accountGroup, accountGroup)
        End Sub

        ''' <summary>
        ''' Puts the split codes into the account codes (a converted data file may lack them).
        ''' </summary>
        Public Sub AddSplitCodes()
            ' INSERT ... SELECT ... WHERE NOT EXISTS adds the SPLIT row only when it is absent, so
            ' repeated calls leave one row. The fifth argument repeats the code for the NOT EXISTS
            ' test. The row is an expense in account group 1.
            ExecuteNonQuery("INSERT INTO SplitCodes (SplitCode, Description, AccountGroup, RecordType) SELECT ?, ?, ?, ? " & _
                            "WHERE NOT EXISTS (SELECT 1 FROM SplitCodes WHERE SplitCode = ?)", _
                            BusinessSettings.SplitTransactionCode, "Split transaction", 1, BusinessSettings.RecordCodeExpense, BusinessSettings.SplitTransactionCode)
            ' Runs after the first insert so that a newly added SPLIT row is copied in the same
            ' call. It copies every split code missing from Accounts, each with a business share
            ' of 1 (full).
            ExecuteNonQuery("INSERT INTO Accounts (AccountCode, Description, AccountGroup, RecordType, BusinessPercent) " & _
                            "SELECT SplitCode, Description, AccountGroup, RecordType, 1 FROM SplitCodes WHERE SplitCode NOT IN (SELECT AccountCode FROM Accounts)")
        End Sub

        ''' <summary>
        ''' Gives account codes and expenses without a business share a full one (a converted data
        ''' file has none), and their amounts the expense fields.
        ''' </summary>
        Public Sub SetExpenseBussinessPercent()
            ' Only null shares change; a stored 0 stays 0.
            ExecuteNonQuery("UPDATE Accounts SET BusinessPercent = 1 WHERE BusinessPercent IS NULL")
            ' Only expense rows with a null share are touched. They are treated as fully business:
            ' Total, Tax and Net go into both the inclusive/net fields and the business fields,
            ' and the private fields become 0. For example, Total 110, Tax 10 and Net 100 give
            ' BusinessGross 110, BusinessTaxAmt 10, BusinessNet 100 and private amounts of 0.
            ExecuteNonQuery("UPDATE Transactions SET BusinessPercent = 1, InclTaxAmt = Total, TaxAmt = Tax, TotalNet = Net, " & _
                            "BusinessGross = Total, BusinessTaxAmt = Tax, BusinessNet = Net, PrivateGross = 0, PrivateTaxAmt = 0, PrivateNet = 0 " & _
                            "WHERE RecordType = ? AND BusinessPercent IS NULL", BusinessSettings.RecordCodeExpense)
        End Sub

        Protected Overrides Sub OnSetDefaultValues()
            ' These defaults (expense, 100% business) already satisfy the record type and share
            ' rules below.
            Me.RecordType = BusinessSettings.RecordCodeExpense
            Me.BusinessPercent = 1D
        End Sub

        Protected Overrides Sub CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
            ' ToText turns a null into "", so Trim cannot fail here.
            If Me.AccountCode.Trim().Length = 0 Then AddBrokenRule("AccountCode", "The account code is required.")
            If Me.Description.Trim().Length = 0 Then AddBrokenRule("Description", "The description is required.")
            If Me.RecordType <> BusinessSettings.RecordCodeExpense AndAlso Me.RecordType <> BusinessSettings.RecordCodeIncome Then
                AddBrokenRule("RecordType", "The record type must be E (expense) or I (income).")
            End If
            ' Both ends are allowed: 0 and 1 pass, while 1.5 or -0.1 fail.
            If Me.BusinessPercent < 0D OrElse Me.BusinessPercent > 1D Then AddBrokenRule("BusinessPercent", "The business share must be between 0% and 100%.")
        End Sub

        Public Property AccountCode() As String
            Get
                Return ToText(Me.Item("AccountCode"))
            End Get
            Set(ByVal value As String)
                Me.Item("AccountCode") = value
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

        Public Property AccountGroup() As Integer
            Get
                Return ToInteger(Me.Item("AccountGroup"))
            End Get
            Set(ByVal value As Integer)
                Me.Item("AccountGroup") = value
            End Set
        End Property

        ''' <summary>
        ''' E expense, I income.
        ''' </summary>
        Public Property RecordType() As String
            Get
                Return ToText(Me.Item("RecordType"))
            End Get
            Set(ByVal value As String)
                Me.Item("RecordType") = value
            End Set
        End Property

        ''' <summary>
        ''' Business share of an expense on this account, as a fraction.
        ''' </summary>
        Public Property BusinessPercent() As Decimal
            Get
                ' A null share reads as 0, meaning no business share at all, not a full one.
                Return ToDecimal(Me.Item("BusinessPercent"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("BusinessPercent") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Tax codes, the rows of the Cost Centre grid. GstClass places a transaction on the GST
    ''' calculation sheet: GST taxable, FRE GST-free, EXP export, INP input-taxed.
    ''' </summary>
    Public Class TaxCodeBO
        Inherits FenlaBexBusinessObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "TaxCodes"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "TaxID"
            End Get
        End Property

        Public Sub FillAll()
            FillDataTable("SELECT * FROM TaxCodes ORDER BY TaxCode")
        End Sub

        Protected Overrides Sub OnSetDefaultValues()
            ' The next id is one above the largest id among the saved rows and the rows in memory,
            ' so several unsaved new rows still get distinct ids. An empty table gives MAX of
            ' null, which ToInteger reads as 0. For example, a saved maximum of 5 plus an unsaved
            ' row with 6 gives the new row 7.
            Dim lastID As Integer = ToInteger(ExecuteScalar("SELECT MAX(TaxID) FROM TaxCodes"))
            For Each row As DataRow In Me.CurrentDataTable.Rows
                ' Deleted rows are skipped because reading a field of a deleted row's current
                ' version throws. A row whose TaxID is still null counts as 0.
                If row.RowState <> DataRowState.Deleted Then lastID = Math.Max(lastID, ToInteger(row("TaxID")))
            Next
            Me.Item("TaxID") = lastID + 1
            ' The defaults of a 10% rate and the GST class pass the rules below.
            Me.TaxPercent = 0.1D
            Me.GstClass = "GST"
        End Sub

        Protected Overrides Sub CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
            If Me.TaxCode.Trim().Length = 0 Then AddBrokenRule("TaxCode", "The tax code is required.")
            ' Array.IndexOf uses exact, case-sensitive equality, so "gst" or " GST" is rejected.
            If Array.IndexOf(New String() {"GST", "FRE", "EXP", "INP"}, Me.GstClass) < 0 Then
                AddBrokenRule("GstClass", "The GST class must be GST, FRE, EXP or INP.")
            End If
            ' The rate may be 0 (for GST-free codes), but 1, a 100% rate, fails.
            If Me.TaxPercent < 0D OrElse Me.TaxPercent >= 1D Then AddBrokenRule("TaxPercent", "The rate must be a fraction from 0 to below 1 (0.1 for 10%).")
        End Sub

        ''' <summary>
        ''' Read-only: the id is set only through Item in OnSetDefaultValues.
        ''' </summary>
        Public ReadOnly Property TaxID() As Integer
            Get
                Return ToInteger(Me.Item("TaxID"))
            End Get
        End Property

        Public Property TaxCode() As String
            Get
                Return ToText(Me.Item("TaxCode"))
            End Get
            Set(ByVal value As String)
                Me.Item("TaxCode") = value
            End Set
        End Property

        Public Property ShortName() As String
            Get
                Return ToText(Me.Item("ShortName"))
            End Get
            Set(ByVal value As String)
                Me.Item("ShortName") = value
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

        ''' <summary>
        ''' The rate as a fraction (0.1 for 10%).
        ''' </summary>
        Public Property TaxPercent() As Decimal
            Get
                Return ToDecimal(Me.Item("TaxPercent"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("TaxPercent") = value
            End Set
        End Property

        Public Property GstClass() As String
            Get
                Return ToText(Me.Item("GstClass"))
            End Get
            Set(ByVal value As String)
                Me.Item("GstClass") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Traders (suppliers and customers).
    ''' </summary>
    Public Class StoreTraderBO
        Inherits FenlaBexBusinessObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "StoreTraders"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "StoreTraderKey"
            End Get
        End Property

        Public Sub GetAllData()
            ' Traders come in Description order, not key order.
            FillDataTable("SELECT * FROM StoreTraders ORDER BY Description")
        End Sub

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
    End Class

End Namespace
