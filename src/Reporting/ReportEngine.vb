Imports FenlaBex.Base
Imports FenlaBex.Business
Imports MicroFour.StrataFrame.Messaging

Namespace FenlaBex.Reporting

''' <summary>
''' How a report is shown.
''' </summary>
Public Enum PrintModes As Integer
    ''' <summary>
    ''' RunReport only singles out Design and PrintOnly, so PrintToPreview, PreviewOnly and Preview
    ''' all open the same preview window.
    ''' </summary>
    PrintToPreview = 0
    PreviewOnly = 1
    PrintOnly = 2
    Preview = 3
    ''' <summary>
    ''' Design only shows a message in RunReport; no report is built for it.
    ''' </summary>
    Design = 4
End Enum

''' <summary>
''' The reports; the values are the ReportCode of the reports menu (ReportMenu.xml).
''' </summary>
Public Enum FenlaBexReports As Integer
    ''' <summary>
    ''' BuildReport maps each value to its builder, so a new value needs its own Case there or
    ''' BuildReport throws ArgumentException.
    ''' </summary>
    ExpenseListing = 1
    IncomeListing = 2
    StatementOfActivity = 3
End Enum

''' <summary>
''' Builds a report from the business objects for the selected period and shows it in a print
''' preview window or sends it to the printer.
''' </summary>
Public NotInheritable Class ReportEngine

    ''' <summary>
    ''' Groups thousands and keeps two decimals, e.g. 1234.5 prints as "1,234.50" and -12 as
    ''' "-12.00" under an English culture.
    ''' </summary>
    Private Const AmountFormat As String = "#,##0.00"

    ''' <summary>
    ''' Only shared members, so no instance is ever needed.
    ''' </summary>
    Private Sub New()
    End Sub

#Region " Run "

    ''' <summary>
    ''' Runs a report. The preview modes show it in the print preview window, PrintOnly prints it on
    ''' the default printer (a missing printer throws to the caller); Design has no designer here.
    ''' </summary>
    Public Shared Sub RunReport(ByVal report As FenlaBexReports, ByVal mode As PrintModes, ByVal owner As IWin32Window)
        ' Returns before BuildReport, so Design reads no data.
        If mode = PrintModes.Design Then
            MessageForm.ShowMessageByKey("ReportDesignerNotAvailable")
            Return
        End If

        ' The Using disposes the document and its fonts once printing ends or the preview window
        ' has closed.
        Using document As ReportDocument = BuildReport(report)
            If mode = PrintModes.PrintOnly Then
                ' Print runs OnBeginPrint and then OnPrintPage for each page on the default
                ' printer; any exception goes to the caller.
                document.Print()
            Else
                ' ShowDialog blocks until the window closes, so the document stays alive while the
                ' preview draws its pages and while its Print button runs.
                Using preview As New ReportPreviewForm(document)
                    preview.ShowDialog(owner)
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Lays out a report with the current data; unknown codes throw.
    ''' </summary>
    Public Shared Function BuildReport(ByVal report As FenlaBexReports) As ReportDocument
        Select Case report
            Case FenlaBexReports.ExpenseListing
                Return BuildTransactionListing("Expense Listing", TransactionBO.FenlaBexTransactionTypes.Expense)
            Case FenlaBexReports.IncomeListing
                Return BuildTransactionListing("Income Listing", TransactionBO.FenlaBexTransactionTypes.Income)
            Case FenlaBexReports.StatementOfActivity
                Return BuildStatementOfActivity()
            Case Else
                ' The message carries the numeric code, e.g. "Unknown report 7."
                Throw New ArgumentException("Unknown report " & CInt(report).ToString() & ".")
        End Select
    End Function

#End Region

#Region " Reports "

    ''' <summary>
    ''' The transactions of one type in the selected period. Split items are listed under their
    ''' split transaction; the totals count a split transaction through its items only.
    ''' </summary>
    Private Shared Function BuildTransactionListing(ByVal title As String, ByVal transactionType As TransactionBO.FenlaBexTransactionTypes) As ReportDocument
        ' Widths are relative: they add up to 10.5, so Description gets 3.0 / 10.5, about 29% of
        ' the printable width. The last three columns are right-aligned amounts.
        Dim document As ReportDocument = NewDocument(title)
        document.AddColumn("Date", 1.1)
        document.AddColumn("Account", 2.2)
        document.AddColumn("Description", 3.0)
        document.AddColumn("Tax", 0.7)
        document.AddColumn("Net", 1.2, True)
        document.AddColumn("GST", 1.1, True)
        document.AddColumn("Total", 1.2, True)

        Using transactions As New TransactionBO()
            transactions.FillByTypeIncludingSelection(transactionType, "")
            Dim table As DataTable = transactions.CurrentDataTable

            ' Transactions that have split items in the list
            Dim parents As New HashSet(Of String)
            ' A first pass collects every parent that has split items in the table, so the second
            ' pass can leave those parents out of the totals whatever order the rows come in.
            ' Amount turns a null ParentTransactionID into 0, which marks a row that is not an
            ' item.
            For Each row As DataRow In table.Rows
                If Amount(row("ParentTransactionID")) <> 0 Then parents.Add(row("ParentTransactionID").ToString())
            Next

            Dim net, gst, total As Decimal
            Dim count As Integer
            ' Every row is listed, but the count and the totals are worked out by separate rules
            ' below.
            For Each row As DataRow In table.Rows
                Dim isItem As Boolean = Amount(row("ParentTransactionID")) <> 0
                Dim account As String = Text(row("AccountCode"))
                If Text(row("AccountDescription")).Length > 0 Then account &= " " & Text(row("AccountDescription"))
                ' Three leading spaces indent a split item's account under its transaction.
                document.AddRow(DateText(row("TransactionDate")), If(isItem, "   ", "") & account, Text(row("Description")), _
                                Text(row("TaxType")), Money(row("Net")), Money(row("Tax")), Money(row("Total")))
                ' Only rows that are not items count toward the note, so a split with two items
                ' counts as one transaction.
                If Not isItem Then count += 1
                ' Example: a split transaction of 100 with items of 60 and 40 is skipped, while
                ' its items add 60 + 40 = 100, so the amount is counted once. A transaction
                ' without listed items counts itself.
                If Not parents.Contains(row("TransactionID").ToString()) Then
                    net += Amount(row("Net"))
                    gst += Amount(row("Tax"))
                    total += Amount(row("Total"))
                End If
            Next
            ' Seven cells, one per column; the three amount cells line up under Net, GST and
            ' Total.
            document.Totals = New String() {"Totals", "", "", "", net.ToString(AmountFormat), gst.ToString(AmountFormat), total.ToString(AmountFormat)}
            ' Gives "1 transaction" but "0 transactions" and "2 transactions".
            document.Note = count.ToString() & If(count = 1, " transaction", " transactions")
        End Using
        Return document
    End Function

    ''' <summary>
    ''' The GST calculation sheet of the selected period: the saved sheet, or the figures worked out
    ''' from the period's transactions when none has been saved.
    ''' </summary>
    Private Shared Function BuildStatementOfActivity() As ReportDocument
        Dim document As ReportDocument = NewDocument("Statement of Activity")
        document.AddColumn("Field", 0.6)
        document.AddColumn("Description", 5.0)
        document.AddColumn("Amount", 1.4, True)

        ' Both business objects are disposed when the report has been laid out.
        Using statement As New ActivityStatementBO(), selection As New SelectionBO()
            statement.FillForCurrentPeriod()
            ' Any row for the current period counts as a saved calculation sheet.
            Dim saved As Boolean = (statement.Count > 0)
            ' With no saved sheet, a new row takes the selection's period before
            ' FillGstValuesForCurrentPeriod works out the figures.
            If Not saved Then
                selection.FillAll()
                statement.Add()
                statement.PeriodStart = selection.PeriodStart
                statement.PeriodEnd = selection.PeriodEnd
                statement.PeriodOption = selection.PeriodOption
                statement.FillGstValuesForCurrentPeriod()
            End If

            ' Heading rows leave the code and amount cells empty; DrawCells skips empty cells.
            document.AddRow("", "Sales", "")
            AddField(document, "G1", "Total sales", statement.G1)
            AddField(document, "G2", "Export sales", statement.G2)
            AddField(document, "G3", "Other GST-free sales", statement.G3)
            AddField(document, "G4", "Input taxed sales", statement.G4)
            AddField(document, "G5", "Total of G2, G3 and G4", statement.G5)
            AddField(document, "G6", "Total sales subject to GST (G1 minus G5)", statement.G6)
            AddField(document, "G7", "Adjustments", statement.G7)
            AddField(document, "G8", "Total sales subject to GST after adjustments (G6 + G7)", statement.G8)
            AddField(document, "G9", "GST on sales (G8 divided by 11)", statement.G9)
            ' An all-empty row prints as a blank line between sections.
            document.AddRow("", "", "")
            document.AddRow("", "Purchases", "")
            AddField(document, "G10", "Capital purchases", statement.G10)
            AddField(document, "G11", "Non-capital purchases", statement.G11)
            AddField(document, "G12", "Total of G10 and G11", statement.G12)
            AddField(document, "G13", "Purchases for making input taxed sales", statement.G13)
            AddField(document, "G14", "Purchases without GST in the price", statement.G14)
            AddField(document, "G15", "Estimated purchases for private use or not income tax deductible", statement.G15)
            AddField(document, "G16", "Total of G13, G14 and G15", statement.G16)
            AddField(document, "G17", "Total purchases subject to GST (G12 minus G16)", statement.G17)
            AddField(document, "G18", "Adjustments", statement.G18)
            AddField(document, "G19", "Total purchases subject to GST after adjustments (G17 + G18)", statement.G19)
            AddField(document, "G20", "GST on purchases (G19 divided by 11)", statement.G20)
            document.AddRow("", "", "")
            document.AddRow("", "Summary", "")
            AddField(document, "1A", "GST on sales", statement.Field1A)
            AddField(document, "1B", "GST on purchases", statement.Field1B)

            ' The sign picks the wording and Math.Abs prints the amount without a sign: -250.5
            ' gives "Refundable to you (1B minus 1A)" with 250.50. Zero counts as payable.
            Dim amount As Decimal = statement.PaymentOrRefundAmount
            document.Totals = New String() {"9", If(amount < 0, "Refundable to you (1B minus 1A)", "Payable (1A minus 1B)"), Math.Abs(amount).ToString(AmountFormat)}
            ' An unsaved sheet takes precedence in the note, so a worked-out sheet never reads as
            ' lodged or not lodged.
            If Not saved Then
                document.Note = "Worked out from the period's transactions; no calculation sheet has been saved for this period."
            ElseIf statement.Lodged Then
                document.Note = "Lodged."
            Else
                document.Note = "Not lodged."
            End If
        End Using
        Return document
    End Function

#End Region

#Region " Helpers "

    ''' <summary>
    ''' A document titled with the report, the company and the selected period.
    ''' </summary>
    Private Shared Function NewDocument(ByVal title As String) As ReportDocument
        Dim document As New ReportDocument()
        ' DocumentName also titles the preview window and names the print job.
        document.DocumentName = title
        document.Title = title
        Using selection As New SelectionBO()
            selection.FillAll()
            Dim company As String = UserSettings.CompanyName
            ' With no selection row the period is empty.
            Dim period As String = If(selection.Count > 0, selection.PeriodYearDisplay, "")
            ' Two non-empty parts are joined with a gap, e.g. company "X" and period "P" give "X
            ' Period: P". Otherwise a lone company prints alone, a lone period as "Period: P", and
            ' neither as an empty subtitle.
            If company.Length > 0 AndAlso period.Length > 0 Then
                document.SubTitle = company & "    Period: " & period
            Else
                document.SubTitle = company & If(period.Length > 0, "Period: " & period, "")
            End If
        End Using
        Return document
    End Function

    ''' <summary>
    ''' Every field prints as code, description and the value in AmountFormat.
    ''' </summary>
    Private Shared Sub AddField(ByVal document As ReportDocument, ByVal code As String, ByVal description As String, ByVal value As Decimal)
        document.AddRow(code, description, value.ToString(AmountFormat))
    End Sub

    ''' <summary>
    ''' Null and DBNull become an empty cell instead of throwing.
    ''' </summary>
    Private Shared Function Text(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return value.ToString()
    End Function

    ''' <summary>
    ''' Null and DBNull count as 0, which also lets a missing ParentTransactionID mean the row is
    ''' not a split item.
    ''' </summary>
    Private Shared Function Amount(ByVal value As Object) As Decimal
        If value Is Nothing OrElse IsDBNull(value) Then Return 0D
        Return Convert.ToDecimal(value)
    End Function

    ''' <summary>
    ''' Unlike Amount, a missing value gives an empty cell rather than "0.00", so blank amounts stay
    ''' blank in the listing.
    ''' </summary>
    Private Shared Function Money(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Amount(value).ToString(AmountFormat)
    End Function

    ''' <summary>
    ''' Dates print day first, e.g. 3 July 2021 as "03/07/2021"; a missing date leaves the cell
    ''' empty.
    ''' </summary>
    Private Shared Function DateText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Convert.ToDateTime(value).ToString("dd/MM/yyyy")
    End Function

#End Region

End Class
End Namespace
