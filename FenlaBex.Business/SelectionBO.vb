Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace FenlaBex.Business

    ''' <summary>
    ''' The period selection of the main window, one row kept in the data file: the tax year ("*"
    ''' for every tax year), the period type (ShowAdjustedPeriodFlag: 0 month, 1 quarter, 2 whole
    ''' year), the month or quarter, and from them the first and last date of the period.
    ''' </summary>
    Public Class SelectionBO
        Inherits FenlaBexBusinessObject

        ''' <summary>
        ''' Raised when a change of the selection moved the first or last date of the period.
        ''' </summary>
        Public Event PeriodEndChanged As EventHandler

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "Selection"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "SelectionID"
            End Get
        End Property

#Region " Fill Methods "
        ''' <summary>
        ''' Fills the selection row; a data file without one gets it (saved with the next Save).
        ''' </summary>
        Public Sub FillAll()
            FillDataTable("SELECT * FROM Selection ORDER BY SelectionID")
            If Me.Count = 0 Then Me.NewRow()
        End Sub
#End Region

#Region " Period "
        Protected Overrides Sub OnSetDefaultValues()
            If Not Me.PrimaryKeyIsAutoIncremented Then Me.Item("SelectionID") = 1
            Dim lastYear As Object = ExecuteScalar("SELECT MAX(TaxYear) FROM TaxYear")
            Me.TaxYearDisplayWithStarString = If(Convert.IsDBNull(lastYear) OrElse lastYear Is Nothing, "*", CStr(ToInteger(lastYear)))
            Me.ShowAdjustedPeriodFlag = 0
        End Sub

        Protected Overrides Sub OnFieldChanged(ByVal row As DataRow, ByVal fieldName As String)
            Select Case fieldName
                Case "TaxYearDisplayWithStarString", "ShowAdjustedPeriodFlag", "PeriodMonthString", "PeriodQuarterString"
                    Dim oldStart As Date? = ToDate(row("PeriodStart"))
                    Dim oldEnd As Date? = ToDate(row("PeriodEnd"))
                    UpdatePeriod(row)
                    If Not Nullable.Equals(oldStart, ToDate(row("PeriodStart"))) OrElse Not Nullable.Equals(oldEnd, ToDate(row("PeriodEnd"))) Then
                        ' The change is ended first, so handlers find the row changed (and may save it).
                        row.EndEdit()
                        RaiseEvent PeriodEndChanged(Me, EventArgs.Empty)
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' Works out the first and last date of the selected period (tax years run from July to
        ''' June, tax year 2027 ending on 30 June 2027) and sets the date filter to the whole period.
        ''' </summary>
        Private Sub UpdatePeriod(ByVal row As DataRow)
            Dim yearText As String = ToText(row("TaxYearDisplayWithStarString")).Trim()
            Dim periodType As Integer = ToInteger(row("ShowAdjustedPeriodFlag"))
            Dim taxYear As Integer
            Dim periodStart, periodEnd As Date
            Dim periodYear As String
            If Integer.TryParse(yearText, taxYear) AndAlso taxYear > 1 Then
                Dim startMonth As Integer = 7
                Dim months As Integer = 12
                Select Case periodType
                    Case PeriodBO.FenlaBexPeriodTypes.Month
                        If ToText(row("PeriodMonthString")).Length = 0 Then SetField(row, "PeriodMonthString", FirstPeriodName(PeriodBO.FenlaBexPeriodTypes.Month))
                        startMonth = StartMonthOf(ToText(row("PeriodMonthString")), PeriodBO.FenlaBexPeriodTypes.Month)
                        months = 1
                    Case PeriodBO.FenlaBexPeriodTypes.Quarter
                        If ToText(row("PeriodQuarterString")).Length = 0 Then SetField(row, "PeriodQuarterString", FirstPeriodName(PeriodBO.FenlaBexPeriodTypes.Quarter))
                        startMonth = StartMonthOf(ToText(row("PeriodQuarterString")), PeriodBO.FenlaBexPeriodTypes.Quarter)
                        months = 3
                End Select
                periodStart = New Date(If(startMonth >= 7, taxYear - 1, taxYear), startMonth, 1)
                periodEnd = periodStart.AddMonths(months).AddDays(-1)
                If months = 12 Then
                    periodYear = String.Format("{0:d-MMM-yyyy} to {1:d-MMM-yyyy}", periodStart, periodEnd)
                Else
                    periodYear = periodStart.Year.ToString()
                End If
            Else
                ' Every tax year in the data file.
                Dim years As DataTable = GetDataTable("SELECT MIN(TaxYear) AS FirstYear, MAX(TaxYear) AS LastYear FROM TaxYear")
                Dim firstYear As Integer = ToInteger(years.Rows(0)("FirstYear"))
                Dim lastYear As Integer = ToInteger(years.Rows(0)("LastYear"))
                If firstYear < 2 Then
                    firstYear = Date.Today.Year
                    lastYear = firstYear
                End If
                periodStart = New Date(firstYear - 1, 7, 1)
                periodEnd = New Date(lastYear, 6, 30)
                periodYear = "All tax years"
            End If
            SetField(row, "PeriodStart", periodStart)
            SetField(row, "PeriodEnd", periodEnd)
            SetField(row, "PeriodYear", periodYear)
            SetField(row, "StartDateFullMonth", periodStart)
            SetField(row, "EndDateFullMonth", periodEnd)
        End Sub

        Private Function StartMonthOf(ByVal periodName As String, ByVal periodType As PeriodBO.FenlaBexPeriodTypes) As Integer
            Dim month As Integer = ToInteger(ExecuteScalar("SELECT StartMonth FROM Period WHERE PeriodType = ? AND PeriodMonthString = ?", periodType, periodName))
            Return If(month >= 1 AndAlso month <= 12, month, 7)
        End Function

        Private Function FirstPeriodName(ByVal periodType As PeriodBO.FenlaBexPeriodTypes) As String
            Return ToText(ExecuteScalar("SELECT PeriodMonthString FROM Period WHERE PeriodType = ? ORDER BY SortOrder", periodType))
        End Function
#End Region

#Region " Field Properties "
        Public Property SelectionID() As Integer
            Get
                Return ToInteger(Me.Item("SelectionID"))
            End Get
            Set(ByVal value As Integer)
                Me.Item("SelectionID") = value
            End Set
        End Property

        ''' <summary>
        ''' The selected tax year as text, "*" for every tax year.
        ''' </summary>
        Public Property TaxYearDisplayWithStarString() As String
            Get
                Return ToText(Me.Item("TaxYearDisplayWithStarString"))
            End Get
            Set(ByVal value As String)
                Me.Item("TaxYearDisplayWithStarString") = value
            End Set
        End Property

        ''' <summary>
        ''' The period type: 0 month, 1 quarter, 2 whole year (the SelectionType values).
        ''' </summary>
        Public Property ShowAdjustedPeriodFlag() As Integer
            Get
                Return ToInteger(Me.Item("ShowAdjustedPeriodFlag"))
            End Get
            Set(ByVal value As Integer)
                Me.Item("ShowAdjustedPeriodFlag") = value
            End Set
        End Property

        ''' <summary>
        ''' The period type of the selection, as kept with a GST calculation sheet.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property PeriodOption() As Integer
            Get
                Return Me.ShowAdjustedPeriodFlag
            End Get
        End Property

        Public Property PeriodMonthString() As String
            Get
                Return ToText(Me.Item("PeriodMonthString"))
            End Get
            Set(ByVal value As String)
                Me.Item("PeriodMonthString") = value
            End Set
        End Property

        Public Property PeriodQuarterString() As String
            Get
                Return ToText(Me.Item("PeriodQuarterString"))
            End Get
            Set(ByVal value As String)
                Me.Item("PeriodQuarterString") = value
            End Set
        End Property

        Public ReadOnly Property PeriodStart() As Date?
            Get
                Return ToDate(Me.Item("PeriodStart"))
            End Get
        End Property

        Public ReadOnly Property PeriodEnd() As Date?
            Get
                Return ToDate(Me.Item("PeriodEnd"))
            End Get
        End Property

        ''' <summary>
        ''' The year shown beside the period: the calendar year of a month or quarter, the dates of
        ''' a whole tax year.
        ''' </summary>
        Public ReadOnly Property PeriodYear() As String
            Get
                Return ToText(Me.Item("PeriodYear"))
            End Get
        End Property

        ''' <summary>
        ''' The period as "1-Jul-2026 to 31-Jul-2026".
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property PeriodYearDisplay() As String
            Get
                If Not Me.PeriodStart.HasValue OrElse Not Me.PeriodEnd.HasValue Then Return ""
                Return String.Format("{0:d-MMM-yyyy} to {1:d-MMM-yyyy}", Me.PeriodStart.Value, Me.PeriodEnd.Value)
            End Get
        End Property

        ''' <summary>
        ''' First date of the transaction lists' date filter.
        ''' </summary>
        Public Property StartDateFullMonth() As Date?
            Get
                Return ToDate(Me.Item("StartDateFullMonth"))
            End Get
            Set(ByVal value As Date?)
                Me.Item("StartDateFullMonth") = If(value.HasValue, CObj(value.Value), Nothing)
            End Set
        End Property

        ''' <summary>
        ''' Last date of the transaction lists' date filter.
        ''' </summary>
        Public Property EndDateFullMonth() As Date?
            Get
                Return ToDate(Me.Item("EndDateFullMonth"))
            End Get
            Set(ByVal value As Date?)
                Me.Item("EndDateFullMonth") = If(value.HasValue, CObj(value.Value), Nothing)
            End Set
        End Property

        Public Property LastBackupDate() As Date?
            Get
                Return ToDate(Me.Item("LastBackupDate"))
            End Get
            Set(ByVal value As Date?)
                Me.Item("LastBackupDate") = If(value.HasValue, CObj(value.Value), Nothing)
            End Set
        End Property

        Public Property LastBackupFilePath() As String
            Get
                Return ToText(Me.Item("LastBackupFilePath"))
            End Get
            Set(ByVal value As String)
                Me.Item("LastBackupFilePath") = value
            End Set
        End Property
#End Region

    End Class

End Namespace
