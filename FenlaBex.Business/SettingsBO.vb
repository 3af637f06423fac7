Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace FenlaBex.Business

    ''' <summary>
    ''' The business settings (one row): company, ABN, ACN and the defaults of new transactions.
    ''' </summary>
    Public Class SettingsBO
        Inherits FenlaBexBusinessObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "Settings"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "SettingsID"
            End Get
        End Property

        ''' <summary>
        ''' Fills the settings row; a data file without one gets it (saved with the next Save).
        ''' </summary>
        Public Sub FillAll()
            FillDataTable("SELECT * FROM Settings ORDER BY SettingsID")
            If Me.Count = 0 Then Me.NewRow()
        End Sub

        Protected Overrides Sub OnSetDefaultValues()
            If Not Me.PrimaryKeyIsAutoIncremented Then Me.Item("SettingsID") = 1
        End Sub

        Protected Overrides Sub CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
            If Me.CompanyName.Trim().Length = 0 Then AddBrokenRule("CompanyName", "The company name is required.")
            If Not HasDigits(Me.ABN, 11) Then AddBrokenRule("ABN", "The ABN must have 11 digits.")
            If Not HasDigits(Me.ACN, 9) Then AddBrokenRule("ACN", "The ACN must have 9 digits.")
        End Sub

        ''' <summary>
        ''' True for an empty number or one of the given count of digits (spaces aside).
        ''' </summary>
        Private Shared Function HasDigits(ByVal number As String, ByVal digits As Integer) As Boolean
            Dim text As String = number.Replace(" ", "")
            Return text.Length = 0 OrElse (text.Length = digits AndAlso text.All(AddressOf Char.IsDigit))
        End Function

        Public Property CompanyName() As String
            Get
                Return ToText(Me.Item("CompanyName"))
            End Get
            Set(ByVal value As String)
                Me.Item("CompanyName") = value
            End Set
        End Property

        Public Property ABN() As String
            Get
                Return ToText(Me.Item("ABN"))
            End Get
            Set(ByVal value As String)
                Me.Item("ABN") = value
            End Set
        End Property

        Public Property ACN() As String
            Get
                Return ToText(Me.Item("ACN"))
            End Get
            Set(ByVal value As String)
                Me.Item("ACN") = value
            End Set
        End Property

        ''' <summary>
        ''' TaxID of the tax code of a new transaction.
        ''' </summary>
        Public Property DefaultTax() As Long
            Get
                Return ToInteger(Me.Item("DefaultTax"))
            End Get
            Set(ByVal value As Long)
                Me.Item("DefaultTax") = value
            End Set
        End Property

        ''' <summary>
        ''' Account group of new income.
        ''' </summary>
        Public Property DefaultIncomeType() As Long
            Get
                Return ToInteger(Me.Item("DefaultIncomeType"))
            End Get
            Set(ByVal value As Long)
                Me.Item("DefaultIncomeType") = value
            End Set
        End Property

        ''' <summary>
        ''' Account group of a new expense.
        ''' </summary>
        Public Property DefaultExpenseType() As Long
            Get
                Return ToInteger(Me.Item("DefaultExpenseType"))
            End Get
            Set(ByVal value As Long)
                Me.Item("DefaultExpenseType") = value
            End Set
        End Property

        ''' <summary>
        ''' Account code of a new tax invoice.
        ''' </summary>
        Public Property DefaultAccInvoice() As String
            Get
                Return ToText(Me.Item("DefaultAccInvoice"))
            End Get
            Set(ByVal value As String)
                Me.Item("DefaultAccInvoice") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The user's settings (one row).
    ''' </summary>
    Public Class UserSettingsBO
        Inherits FenlaBexBusinessObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "UserSettings"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "UserSettingsID"
            End Get
        End Property

        ''' <summary>
        ''' Fills the settings row; a data file without one gets it (saved with the next Save).
        ''' </summary>
        Public Sub FillAll()
            FillDataTable("SELECT * FROM UserSettings ORDER BY UserSettingsID")
            If Me.Count = 0 Then Me.NewRow()
        End Sub

        ''' <summary>
        ''' Fills the settings the user last saved (the same row as FillAll).
        ''' </summary>
        Public Sub FillFromXml()
            FillAll()
        End Sub

        Protected Overrides Sub OnSetDefaultValues()
            If Not Me.PrimaryKeyIsAutoIncremented Then Me.Item("UserSettingsID") = 1
            Me.BackupOnExit = False
        End Sub

        Public Property BackupOnExit() As Boolean
            Get
                Return ToBoolean(Me.Item("BackupOnExit"))
            End Get
            Set(ByVal value As Boolean)
                Me.Item("BackupOnExit") = value
            End Set
        End Property
    End Class

End Namespace
