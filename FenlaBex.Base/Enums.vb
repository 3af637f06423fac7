Imports MicroFour.StrataFrame.Tools

Namespace FenlaBex.Base

    ''' <summary>
    ''' Error codes. The display value of each is the key of its message in the message file.
    ''' </summary>
    Public Enum ErrorCodes As Integer
        <EnumDisplayValue("ErrorDefault")> [Default] = 0
        <EnumDisplayValue("ErrorUnhandledException")> UnhandledException = 1
        <EnumDisplayValue("ErrorUnexpectedError")> UnexpectedError = 2
        <EnumDisplayValue("ErrorUnknownBusinessError")> UnknownBusinessError = 3
        <EnumDisplayValue("ErrorDatabaseUnauthorized")> DatabaseUnauthorized = 4
        <EnumDisplayValue("ErrorInvalidDataDirectory")> InvalidDataDirectory = 5
        <EnumDisplayValue("ErrorNoFileSelected")> NoFileSelected = 6
        <EnumDisplayValue("ErrorCannotCopyBackupFile")> CannotCopyBackupFile = 7
    End Enum

    ''' <summary>
    ''' Help topic ids of the main screen.
    ''' </summary>
    Public Enum HelpId As Integer
        PeriodSelection = 10000020
        PeriodType = 10000030
        TransactionType = 10000040
        TransactionGrid = 10000050
        Reports = 10000060
    End Enum

    ''' <summary>
    ''' Kinds of file the open and save dialogs offer. A data file of any use (a new, opened or
    ''' restored facility file) is a data file.
    ''' </summary>
    Public Enum FileType As Integer
        DataMdb = 0
        BackupMdb = 1
        Backup = 2
        DatabaseFile = DataMdb
        FacilityMdb = DataMdb
    End Enum

    ''' <summary>
    ''' What checking a data file found.
    ''' </summary>
    Public Enum DatabaseStatus As Integer
        CurrentVersion = 0
        NewStructure = 1
        InvalidStructure = 2
        EmptyVersionTable = 3
        FileNotFound = 4
        NoAccess = 5
        DataInUse = 6
    End Enum

    ''' <summary>
    ''' Whether the program works on its own single data file or on data files the user chooses.
    ''' </summary>
    Public Enum DatabaseSelectionMode As Integer
        <EnumDisplayValue("Single database")> [Single] = 0
        <EnumDisplayValue("Multiple databases")> Multiple = 1
    End Enum

    ''' <summary>
    ''' Period kinds of the period selection (the values of its radio buttons).
    ''' </summary>
    Public Enum SelectionType As Integer
        Month = 0
        Quarter = 1
        Year = 2
    End Enum

    ''' <summary>
    ''' Record types the transaction search offers.
    ''' </summary>
    Public Enum SearchTransactionRecordType As Integer
        <EnumDisplayValue("Expense")> Expense = 0
        <EnumDisplayValue("Income")> Income = 1
    End Enum

    ''' <summary>
    ''' Columns of the reports menu data.
    ''' </summary>
    Public NotInheritable Class DataColumns
        Private Sub New()
        End Sub

        Public Shared ReadOnly GroupKey As New DataColumn("GroupKey", GetType(String))
        Public Shared ReadOnly Visible As New DataColumn("Visible", GetType(Boolean))
        Public Shared ReadOnly Developer As New DataColumn("Developer", GetType(Boolean))
    End Class

    Public NotInheritable Class ConstKeys
        Private Sub New()
        End Sub

        ''' <summary>Extension of a facility's data file.</summary>
        Public Const FACILITY_MDB_EXTENSION As String = ".mdb"
    End Class

End Namespace

Namespace FenlaBex.Base.Resources

    ''' <summary>
    ''' Texts put in front of internal error messages.
    ''' </summary>
    Public NotInheritable Class InternalErrors
        Private Sub New()
        End Sub

        Public Const ReadingMessages As String = "Error while reading the menu data: "
    End Class

End Namespace

Namespace FenlaBex

    ''' <summary>
    ''' Help topic ids of the maintenance screens.
    ''' </summary>
    Public Enum HelpMapContext As Integer
        TaxCode = 10000160
    End Enum

    ''' <summary>
    ''' Keys of the messages in the message file.
    ''' </summary>
    Public NotInheritable Class MessageKeys
        Private Sub New()
        End Sub

        Public NotInheritable Class QuestionMessages
            Private Sub New()
            End Sub

            Public Const SaveBeforePrinting As String = "SaveBeforePrinting"
            Public Const LodgeGSTReturn As String = "LodgeGSTReturn"
        End Class
    End Class

End Namespace
