Imports FenlaBex.Base
Imports Jet.OleDb

Namespace FenlaBex

    ''' <summary>
    ''' The settings kept in the data file in use (tables Settings and UserSettings, one row each),
    ''' read when the data file is opened and again after the settings are changed.
    ''' </summary>
    Public NotInheritable Class UserSettings
        Private Sub New()
        End Sub

        Private Shared _companyName As String = ""
        Private Shared _backupOnExit As Boolean
        Private Shared _defaultAccTypeExpense As Integer
        Private Shared _defaultAccTypeIncome As Integer
        Private Shared _defaultAccInvoice As String = ""
        Private Shared _defaultTaxCode As Integer

        Public Shared ReadOnly Property CompanyName() As String
            Get
                Return _companyName
            End Get
        End Property

        Public Shared ReadOnly Property BackupOnExit() As Boolean
            Get
                Return _backupOnExit
            End Get
        End Property

        ''' <summary>Account group of a new expense.</summary>
        Public Shared ReadOnly Property DefaultAccTypeExpense() As Integer
            Get
                Return _defaultAccTypeExpense
            End Get
        End Property

        ''' <summary>Account group of new income.</summary>
        Public Shared ReadOnly Property DefaultAccTypeIncome() As Integer
            Get
                Return _defaultAccTypeIncome
            End Get
        End Property

        ''' <summary>Account code of a new tax invoice.</summary>
        Public Shared ReadOnly Property DefaultAccInvoice() As String
            Get
                Return _defaultAccInvoice
            End Get
        End Property

        ''' <summary>Tax code (TaxID) of a new transaction.</summary>
        Public Shared ReadOnly Property DefaultTaxCode() As Integer
            Get
                Return _defaultTaxCode
            End Get
        End Property

        ''' <summary>
        ''' Reads the settings once the data file is open.
        ''' </summary>
        Public Shared Sub LoadUserSettings()
            LoadAllSettings()
        End Sub

        ''' <summary>
        ''' Reads every setting from the data file in use; a missing row leaves the defaults.
        ''' </summary>
        Public Shared Sub LoadAllSettings()
            _companyName = ""
            _backupOnExit = False
            _defaultAccTypeExpense = 0
            _defaultAccTypeIncome = 0
            _defaultAccInvoice = ""
            _defaultTaxCode = 0

            Using connection As New OleDbConnection(AppSettings.DataConnectionString)
                connection.Open()
                Using command As New OleDbCommand("SELECT CompanyName, DefaultTax, DefaultIncomeType, DefaultExpenseType, DefaultAccInvoice FROM Settings ORDER BY SettingsID", connection)
                    Using reader As OleDbDataReader = command.ExecuteReader()
                        If reader.Read() Then
                            _companyName = Common.NullSafeString(reader("CompanyName"))
                            _defaultTaxCode = CInt(Common.NullSafeDouble(reader("DefaultTax")))
                            _defaultAccTypeIncome = CInt(Common.NullSafeDouble(reader("DefaultIncomeType")))
                            _defaultAccTypeExpense = CInt(Common.NullSafeDouble(reader("DefaultExpenseType")))
                            _defaultAccInvoice = Common.NullSafeString(reader("DefaultAccInvoice"))
                        End If
                    End Using
                End Using
                Using command As New OleDbCommand("SELECT BackupOnExit FROM UserSettings ORDER BY UserSettingsID", connection)
                    Using reader As OleDbDataReader = command.ExecuteReader()
                        If reader.Read() Then _backupOnExit = Common.NullSafeBoolean(reader("BackupOnExit"))
                    End Using
                End Using
            End Using
        End Sub

    End Class

End Namespace
