Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace FenlaBex.Business

    ''' <summary>
    ''' GST calculation sheets, one a period: the worksheet fields G1..G20, the GST on sales (1A)
    ''' and on purchases (1B) and the amount to pay (refunded when below zero). A lodged sheet locks
    ''' its period.
    ''' </summary>
    Public Class ActivityStatementBO
        Inherits FenlaBexBusinessObject

        ''' <summary>The fields typed in rather than worked out.</summary>
        Private Shared ReadOnly TypedFields As String() = {"G7", "G15", "G18"}

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "ActivityStatements"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "ActivityStatementID"
            End Get
        End Property

#Region " Fill Methods "
        ''' <summary>
        ''' Fills the sheet of the selected period (none when it has not been saved yet).
        ''' </summary>
        Public Sub FillForCurrentPeriod()
            Dim periodStart, periodEnd As Date
            Dim filterFrom As Date? = Nothing
            If Not GetSelectedPeriod(periodStart, periodEnd, filterFrom) Then
                FillDataTable("SELECT * FROM ActivityStatements WHERE 1 = 0")
                Return
            End If
            FillDataTable("SELECT * FROM ActivityStatements WHERE date(PeriodStart) = date(?) AND date(PeriodEnd) = date(?) ORDER BY ActivityStatementID", periodStart, periodEnd)
        End Sub

        ''' <summary>
        ''' Fills the lodged sheets whose period holds the date.
        ''' </summary>
        Public Sub FillLodgedByDate(ByVal transactionDate As Date)
            FillDataTable("SELECT * FROM ActivityStatements WHERE Lodged <> 0 AND date(PeriodStart) <= date(?) AND date(PeriodEnd) >= date(?) ORDER BY ActivityStatementID", _
                          transactionDate.Date, transactionDate.Date)
        End Sub
#End Region

#Region " Calculation "
        ''' <summary>
        ''' Works out the worksheet of the current sheet from the transactions of its period (split
        ''' transactions count through their items). The typed fields G7, G15 and G18 are kept.
        ''' </summary>
        Public Sub FillGstValuesForCurrentPeriod()
            If Me.Count = 0 Then Return
            Dim periodStart, periodEnd As Date
            Dim filterFrom As Date? = Nothing
            If Me.PeriodStart.HasValue AndAlso Me.PeriodEnd.HasValue Then
                periodStart = Me.PeriodStart.Value
                periodEnd = Me.PeriodEnd.Value
            ElseIf Not GetSelectedPeriod(periodStart, periodEnd, filterFrom) Then
                Return
            End If

            Dim sums(20) As Decimal
            Dim rows As DataTable = GetDataTable("SELECT t.RecordType, t.Total, t.Capital, t.ExportFlag, c.GstClass FROM Transactions t " & _
                "LEFT JOIN TaxCodes c ON c.TaxID = t.TaxCode " & _
                "WHERE date(t.TransactionDate) >= date(?) AND date(t.TransactionDate) <= date(?) " & _
                "AND NOT EXISTS (SELECT 1 FROM Transactions k WHERE k.ParentTransactionID = t.TransactionID)", periodStart.Date, periodEnd.Date)
            For Each row As DataRow In rows.Rows
                Dim amount As Decimal = ToDecimal(row("Total"))
                Dim gstClass As String = ToText(row("GstClass")).ToUpperInvariant()
                Select Case ToText(row("RecordType"))
                    Case BusinessSettings.RecordCodeIncome
                        sums(1) += amount
                        If ToBoolean(row("ExportFlag")) OrElse gstClass = "EXP" Then
                            sums(2) += amount
                        ElseIf gstClass = "FRE" Then
                            sums(3) += amount
                        ElseIf gstClass = "INP" Then
                            sums(4) += amount
                        End If
                    Case BusinessSettings.RecordCodeExpense
                        If ToBoolean(row("Capital")) Then
                            sums(10) += amount
                        Else
                            sums(11) += amount
                        End If
                        If gstClass = "INP" Then
                            sums(13) += amount
                        ElseIf gstClass = "FRE" OrElse gstClass = "EXP" Then
                            sums(14) += amount
                        End If
                End Select
            Next

            Dim current As DataRow = Me.CurrentRow
            For Each field As Integer In New Integer() {1, 2, 3, 4, 10, 11, 13, 14}
                SetField(current, "G" & field, sums(field))
            Next
            Calculate(current)
        End Sub

        Protected Overrides Sub OnFieldChanged(ByVal row As DataRow, ByVal fieldName As String)
            If Array.IndexOf(TypedFields, fieldName) >= 0 Then Calculate(row)
        End Sub

        ''' <summary>
        ''' The worked out fields: G5 = G2+G3+G4, G6 = G1-G5, G8 = G6+G7, G9 = G8/11, G12 = G10+G11,
        ''' G16 = G13+G14+G15, G17 = G12-G16, G19 = G17+G18, G20 = G19/11, 1A = G9, 1B = G20.
        ''' </summary>
        Private Shared Sub Calculate(ByVal row As DataRow)
            Dim g(20) As Decimal
            For i As Integer = 1 To 20
                g(i) = ToDecimal(row("G" & i))
            Next
            g(5) = g(2) + g(3) + g(4)
            g(6) = g(1) - g(5)
            g(8) = g(6) + g(7)
            g(9) = Math.Round(g(8) / 11D, 2, MidpointRounding.AwayFromZero)
            g(12) = g(10) + g(11)
            g(16) = g(13) + g(14) + g(15)
            g(17) = g(12) - g(16)
            g(19) = g(17) + g(18)
            g(20) = Math.Round(g(19) / 11D, 2, MidpointRounding.AwayFromZero)
            For Each i As Integer In New Integer() {5, 6, 8, 9, 12, 16, 17, 19, 20}
                SetField(row, "G" & i, g(i))
            Next
            SetField(row, "Field1A", g(9))
            SetField(row, "Field1B", g(20))
            SetField(row, "PaymentOrRefundAmount", g(9) - g(20))
        End Sub

        Protected Overrides Sub OnSetDefaultValues()
            For i As Integer = 1 To 20
                Me.Item("G" & i) = 0D
            Next
            Me.Item("Field1A") = 0D
            Me.Item("Field1B") = 0D
            Me.Item("PaymentOrRefundAmount") = 0D
            Me.Lodged = False
        End Sub
#End Region

#Region " Field Properties "
        Public Property PeriodStart() As Date?
            Get
                Return ToDate(Me.Item("PeriodStart"))
            End Get
            Set(ByVal value As Date?)
                Me.Item("PeriodStart") = If(value.HasValue, CObj(value.Value), Nothing)
            End Set
        End Property

        Public Property PeriodEnd() As Date?
            Get
                Return ToDate(Me.Item("PeriodEnd"))
            End Get
            Set(ByVal value As Date?)
                Me.Item("PeriodEnd") = If(value.HasValue, CObj(value.Value), Nothing)
            End Set
        End Property

        ''' <summary>
        ''' The period type of the selection the sheet was made for (0 month, 1 quarter, 2 year).
        ''' </summary>
        Public Property PeriodOption() As Integer
            Get
                Return ToInteger(Me.Item("PeriodOption"))
            End Get
            Set(ByVal value As Integer)
                Me.Item("PeriodOption") = value
            End Set
        End Property

        ''' <summary>
        ''' True once the sheet is lodged as the GST return of its period.
        ''' </summary>
        Public Property Lodged() As Boolean
            Get
                Return ToBoolean(Me.Item("Lodged"))
            End Get
            Set(ByVal value As Boolean)
                Me.Item("Lodged") = value
            End Set
        End Property

        ''' <summary>G1 total sales (GST included).</summary>
        Public ReadOnly Property G1() As Decimal
            Get
                Return ToDecimal(Me.Item("G1"))
            End Get
        End Property

        ''' <summary>G2 export sales.</summary>
        Public ReadOnly Property G2() As Decimal
            Get
                Return ToDecimal(Me.Item("G2"))
            End Get
        End Property

        ''' <summary>G3 other GST-free sales.</summary>
        Public ReadOnly Property G3() As Decimal
            Get
                Return ToDecimal(Me.Item("G3"))
            End Get
        End Property

        ''' <summary>G4 input-taxed sales.</summary>
        Public ReadOnly Property G4() As Decimal
            Get
                Return ToDecimal(Me.Item("G4"))
            End Get
        End Property

        Public ReadOnly Property G5() As Decimal
            Get
                Return ToDecimal(Me.Item("G5"))
            End Get
        End Property

        Public ReadOnly Property G6() As Decimal
            Get
                Return ToDecimal(Me.Item("G6"))
            End Get
        End Property

        ''' <summary>G7 adjustments to sales (typed).</summary>
        Public Property G7() As Decimal
            Get
                Return ToDecimal(Me.Item("G7"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("G7") = value
            End Set
        End Property

        Public ReadOnly Property G8() As Decimal
            Get
                Return ToDecimal(Me.Item("G8"))
            End Get
        End Property

        ''' <summary>G9 GST on sales.</summary>
        Public ReadOnly Property G9() As Decimal
            Get
                Return ToDecimal(Me.Item("G9"))
            End Get
        End Property

        ''' <summary>G10 capital purchases.</summary>
        Public ReadOnly Property G10() As Decimal
            Get
                Return ToDecimal(Me.Item("G10"))
            End Get
        End Property

        ''' <summary>G11 non-capital purchases.</summary>
        Public ReadOnly Property G11() As Decimal
            Get
                Return ToDecimal(Me.Item("G11"))
            End Get
        End Property

        Public ReadOnly Property G12() As Decimal
            Get
                Return ToDecimal(Me.Item("G12"))
            End Get
        End Property

        ''' <summary>G13 purchases for making input-taxed sales.</summary>
        Public ReadOnly Property G13() As Decimal
            Get
                Return ToDecimal(Me.Item("G13"))
            End Get
        End Property

        ''' <summary>G14 purchases without GST in the price.</summary>
        Public ReadOnly Property G14() As Decimal
            Get
                Return ToDecimal(Me.Item("G14"))
            End Get
        End Property

        ''' <summary>G15 private use or not income tax deductible (typed).</summary>
        Public Property G15() As Decimal
            Get
                Return ToDecimal(Me.Item("G15"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("G15") = value
            End Set
        End Property

        Public ReadOnly Property G16() As Decimal
            Get
                Return ToDecimal(Me.Item("G16"))
            End Get
        End Property

        Public ReadOnly Property G17() As Decimal
            Get
                Return ToDecimal(Me.Item("G17"))
            End Get
        End Property

        ''' <summary>G18 adjustments to purchases (typed).</summary>
        Public Property G18() As Decimal
            Get
                Return ToDecimal(Me.Item("G18"))
            End Get
            Set(ByVal value As Decimal)
                Me.Item("G18") = value
            End Set
        End Property

        Public ReadOnly Property G19() As Decimal
            Get
                Return ToDecimal(Me.Item("G19"))
            End Get
        End Property

        ''' <summary>G20 GST on purchases.</summary>
        Public ReadOnly Property G20() As Decimal
            Get
                Return ToDecimal(Me.Item("G20"))
            End Get
        End Property

        ''' <summary>1A GST on sales (G9).</summary>
        Public ReadOnly Property Field1A() As Decimal
            Get
                Return ToDecimal(Me.Item("Field1A"))
            End Get
        End Property

        ''' <summary>1B GST on purchases (G20).</summary>
        Public ReadOnly Property Field1B() As Decimal
            Get
                Return ToDecimal(Me.Item("Field1B"))
            End Get
        End Property

        ''' <summary>1A - 1B: to pay when above zero, refunded when below.</summary>
        Public ReadOnly Property PaymentOrRefundAmount() As Decimal
            Get
                Return ToDecimal(Me.Item("PaymentOrRefundAmount"))
            End Get
        End Property
#End Region

    End Class

End Namespace
