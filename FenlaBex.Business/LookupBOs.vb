Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace FenlaBex.Business

    ''' <summary>
    ''' Tax code list of the settings screen (TaxID, TaxCode, ShortName).
    ''' </summary>
    Public Class LookupTaxCodeBO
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

        Public Sub FillByShortName()
            FillDataTable("SELECT TaxID, TaxCode, ShortName FROM TaxCodes ORDER BY ShortName")
        End Sub
    End Class

    ''' <summary>
    ''' Expense and income types (the account groups) of the settings screen (ExpenseID,
    ''' ExpenseName, RecordType).
    ''' </summary>
    Public Class LookupExpenseIncomeTypeBO
        Inherits FenlaBexBusinessObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "AccountGroups"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "ExpenseID"
            End Get
        End Property

        Public Sub FillByShortName()
            FillDataTable("SELECT AccountGroup AS ExpenseID, Description AS ExpenseName, RecordType FROM AccountGroups ORDER BY Description")
        End Sub
    End Class

    ''' <summary>
    ''' Account code list of the transaction dialogs (AccountCode, Description).
    ''' </summary>
    Public Class AccountGroup
        Inherits AccountBO

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        ''' <summary>
        ''' The account codes of an account group (0 for every group), sorted by "AccountCode" or
        ''' else by description; the split codes only when asked.
        ''' </summary>
        Public Sub UP_AccountList_ByTypeSearchAndList(ByVal accountGroup As Integer, ByVal sortOrder As String, ByVal includeSplitCodes As Boolean)
            FillByRecordType(accountGroup, sortOrder, includeSplitCodes)
        End Sub
    End Class

    ''' <summary>
    ''' Account group list of the transaction dialogs (AccountGroup, Description, RecordType).
    ''' </summary>
    Public Class AccountGroupLookup
        Inherits FenlaBexBusinessObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides ReadOnly Property TableName() As String
            Get
                Return "AccountGroups"
            End Get
        End Property

        Public Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                Return "AccountGroup"
            End Get
        End Property

        Public Sub UP_AccountGroup_SearchAndList()
            FillDataTable("SELECT AccountGroup, Description, RecordType FROM AccountGroups ORDER BY AccountGroup")
        End Sub
    End Class

    ''' <summary>
    ''' Tax code list of the expense dialog (TaxType: the code, ShortName, TaxPercent).
    ''' </summary>
    Public Class TaxBO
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

        Public Sub GetByTaxType()
            FillDataTable("SELECT TaxID, TaxCode AS TaxType, ShortName, TaxPercent FROM TaxCodes ORDER BY TaxCode")
        End Sub
    End Class

    ''' <summary>
    ''' Tax code list of the income dialog (TaxTypeName: the short name, Code, TaxPercentageAmount:
    ''' the rate in percent).
    ''' </summary>
    Public Class GstTaxTypes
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

        Public Sub LoadGstTaxTypesList()
            FillDataTable("SELECT TaxID, ShortName AS TaxTypeName, TaxCode AS Code, TaxPercent * 100 AS TaxPercentageAmount FROM TaxCodes ORDER BY ShortName")
        End Sub
    End Class

End Namespace
