Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools

Namespace FenlaBex.Business

    ''' <summary>
    ''' What the Find dialog searches and returns (the TransactionSearch view: one row a
    ''' transaction, with its tax year, quarter and month counted from July).
    ''' </summary>
    Public Class TransactionSearchBO
        Inherits FenlaBexBusinessObject

        ''' <summary>
        ''' Tax years the search offers.
        ''' </summary>
        Public Enum PeriodYearList As Integer
            ''' <summary>
            ''' Each member's numeric value is the year itself, the same number its display value
            ''' shows, so a selected member can be cast straight to an Integer year.
            ''' </summary>
            <EnumDisplayValue("2020")> Year2020 = 2020
            <EnumDisplayValue("2021")> Year2021 = 2021
            <EnumDisplayValue("2022")> Year2022 = 2022
            <EnumDisplayValue("2023")> Year2023 = 2023
            <EnumDisplayValue("2024")> Year2024 = 2024
            <EnumDisplayValue("2025")> Year2025 = 2025
            <EnumDisplayValue("2026")> Year2026 = 2026
            <EnumDisplayValue("2027")> Year2027 = 2027
            <EnumDisplayValue("2028")> Year2028 = 2028
            <EnumDisplayValue("2029")> Year2029 = 2029
            <EnumDisplayValue("2030")> Year2030 = 2030
        End Enum

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "TransactionSearch"
            End Get
        End Property

        ''' <summary>
        ''' TransactionID is the key column the business object uses to identify rows, and the
        ''' TransactionID property below reads that same column.
        ''' </summary>
        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "TransactionID"
            End Get
        End Property

        ''' <summary>
        ''' Each read-only property reads its column from the current row through Item and converts
        ''' it with the base helper that matches its return type. Its value therefore follows
        ''' whichever row the object is positioned on.
        ''' </summary>
        Public ReadOnly Property TransactionID() As Integer
            Get
                Return ToInteger(Me.Item("TransactionID"))
            End Get
        End Property

        ''' <summary>
        ''' The record code (BusinessSettings.RecordCodeExpense or RecordCodeIncome).
        ''' </summary>
        Public ReadOnly Property RecordType() As String
            Get
                Return ToText(Me.Item("RecordType"))
            End Get
        End Property

        ''' <summary>
        ''' Despite the String in its name, this column is converted with ToDate and returned as a
        ''' nullable Date.
        ''' </summary>
        Public ReadOnly Property StartDateStringLong() As Date?
            Get
                Return ToDate(Me.Item("StartDateStringLong"))
            End Get
        End Property

        Public ReadOnly Property VoucherNumber() As String
            Get
                Return ToText(Me.Item("VoucherNumber"))
            End Get
        End Property

        Public ReadOnly Property StoreTraderKey() As String
            Get
                Return ToText(Me.Item("StoreTraderKey"))
            End Get
        End Property

        Public ReadOnly Property StoreTraderName() As String
            Get
                Return ToText(Me.Item("StoreTraderName"))
            End Get
        End Property

        Public ReadOnly Property Description() As String
            Get
                Return ToText(Me.Item("Description"))
            End Get
        End Property

        ''' <summary>
        ''' The tax year is returned as a plain integer, on the same scale as the PeriodYearList
        ''' values such as 2024.
        ''' </summary>
        Public ReadOnly Property PeriodYear() As Integer
            Get
                Return ToInteger(Me.Item("PeriodYear"))
            End Get
        End Property

        ''' <summary>
        ''' Total is converted with ToDecimal, so the money value keeps its decimal places.
        ''' </summary>
        Public ReadOnly Property Total() As Decimal
            Get
                Return ToDecimal(Me.Item("Total"))
            End Get
        End Property
    End Class

End Namespace
