Imports MicroFour.StrataFrame.Data

Namespace FenlaBex.Business

    ''' <summary>
    ''' Settings of the business layer: record codes, formats and the split code.
    ''' </summary>
    Public NotInheritable Class BusinessSettings
        Private Sub New()
        End Sub

        ''' <summary>Record code of an expense (purchase) transaction.</summary>
        Public Const RecordCodeExpense As String = "E"
        ''' <summary>Record code of an income (sale) transaction.</summary>
        Public Const RecordCodeIncome As String = "I"
        ''' <summary>Record code of a tax transaction.</summary>
        Public Const RecordCodeTax As String = "T"

        ''' <summary>Account code that makes a transaction a split transaction.</summary>
        Public Const SplitTransactionCode As String = "SPLIT"

        ''' <summary>Format of money amounts in the lists.</summary>
        Public Const FormatString_Money As String = "#,##0.00"

        ''' <summary>Name of the grid format style of a transaction that carries GST.</summary>
        Public Const TransactionCssNonZeroGst As String = "NonZeroGst"

        Private Shared _databaseType As DatabaseTypes = DatabaseTypes.Access

        ''' <summary>
        ''' Kind of database the data file is.
        ''' </summary>
        Public Shared Property DatabaseType() As DatabaseTypes
            Get
                Return _databaseType
            End Get
            Set(ByVal value As DatabaseTypes)
                _databaseType = value
            End Set
        End Property

        ''' <summary>
        ''' The record code kept in the data file for a transaction type.
        ''' </summary>
        Public Shared Function GetRecordCodeFromTransactionType(ByVal transactionType As TransactionBO.FenlaBexTransactionTypes) As String
            Select Case transactionType
                Case TransactionBO.FenlaBexTransactionTypes.Income, TransactionBO.FenlaBexTransactionTypes.Sale
                    Return RecordCodeIncome
                Case TransactionBO.FenlaBexTransactionTypes.Tax
                    Return RecordCodeTax
                Case Else
                    Return RecordCodeExpense
            End Select
        End Function

    End Class

    ''' <summary>
    ''' Keys of the transaction grid columns and of the search fields.
    ''' </summary>
    Public NotInheritable Class TransactionFields
        Private Sub New()
        End Sub

        Public Const AccountCode As String = "AccountCode"
        ''' <summary>Search field of the record code (RecordCodeExpense or RecordCodeIncome).</summary>
        Public Const RecordType As String = "RecordType"
        Public Const DateOfTransaction As String = "TRXACT_DATE"
        ''' <summary>Gross amount (tax included).</summary>
        Public Const Amount As String = "TRXACT_TOT_AMT"
        ''' <summary>GST of an expense.</summary>
        Public Const GstAmount As String = "TRXACT_PURCH_GST_AMT"
        Public Const CapitalPurchase As String = "TRXACT_CAP_AMT"
        Public Const CapitalPurchaseGst As String = "TRXACT_CAP_GST_AMT"
        ''' <summary>GST of income.</summary>
        Public Const WithholdingTax As String = "TRXACT_SALE_GST_AMT"
        ''' <summary>Search field of the first date of the search.</summary>
        Public Const SelectionMonth As String = "DateFrom"
        ''' <summary>Search field of the last date of the search.</summary>
        Public Const SelectionYear As String = "DateTo"
    End Class

    ''' <summary>
    ''' Values the screens pass to the business objects' list methods.
    ''' </summary>
    Public Module BusinessModule

        ''' <summary>Sort order of account lists: by account code.</summary>
        Public Const CodesShortDescriptionSorting As String = "AccountCode"

    End Module

    ''' <summary>
    ''' Reads of field values that may be null.
    ''' </summary>
    Friend Module FieldValues

        Friend Function ToDecimal(ByVal value As Object) As Decimal
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return 0D
            Return Convert.ToDecimal(value, Globalization.CultureInfo.InvariantCulture)
        End Function

        Friend Function ToInteger(ByVal value As Object) As Integer
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return 0
            Return Convert.ToInt32(value, Globalization.CultureInfo.InvariantCulture)
        End Function

        Friend Function ToText(ByVal value As Object) As String
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return ""
            Return value.ToString()
        End Function

        Friend Function ToBoolean(ByVal value As Object) As Boolean
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return False
            Return Convert.ToBoolean(value, Globalization.CultureInfo.InvariantCulture)
        End Function

        Friend Function ToDate(ByVal value As Object) As Date?
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return Nothing
            Return Convert.ToDateTime(value, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Sets a column of a row when the row has it and the value differs.
        ''' </summary>
        Friend Sub SetField(ByVal row As DataRow, ByVal column As String, ByVal value As Object)
            If Not row.Table.Columns.Contains(column) Then Return
            If value Is Nothing Then value = DBNull.Value
            If Not Object.Equals(row(column), value) Then row(column) = value
        End Sub

    End Module

End Namespace

Namespace FenlaBex

    ''' <summary>
    ''' Names the screens share with the business layer (in the program's namespace, where the main
    ''' window looks for them).
    ''' </summary>
    Public NotInheritable Class BusinessConstants
        Private Sub New()
        End Sub

        ''' <summary>Key of the grid column that holds a transaction's id.</summary>
        Public Const IdRowDisplayName As String = "TRXACT_PK"
        ''' <summary>Embedded resource (of the program) describing the reports menu.</summary>
        Public Const ReportConfigurationResource As String = "ReportMenu.xml"
        ''' <summary>Embedded resource (of the program) describing the setup reports menu.</summary>
        Public Const SetupConfigurationResource As String = "SetupMenu.xml"
    End Class

End Namespace
