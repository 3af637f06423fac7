Imports System.Configuration
Imports System.IO
Imports System.Reflection

Namespace FenlaBex.Base

    ''' <summary>
    ''' The program's settings: fixed names and values, the values of this run, and the choices
    ''' kept between runs (in BaseSettings).
    ''' </summary>
    Public NotInheritable Class AppSettings
        Private Sub New()
        End Sub

#Region " Fixed values "

        Public Const AppDisplayName As String = "FenlaBex"
        Public Const DefaultMdbFileName As String = "FenlaBex.mdb"
        Public Const BlankMdbFileName As String = "Blank.mdb"
        Public Const DatabaseControlTable As String = "DatabaseControl"
        Public Const DatabaseControlNameField As String = "DatabaseName"
        Public Const DatabaseControlVersionField As String = "DatabaseVersion"
        Public Const DatabaseVersionName As String = "FenlaBex"
        Public Const DatabaseVersion As Decimal = 4.1D

        ''' <summary>Timestamp added to backup file names.</summary>
        Public Const BackupDateFormat As String = "_yyyyMMdd_HHmmss"

        ''' <summary>Shown in front of the total of a split transaction.</summary>
        Public Const SplitIndicator As String = "* "

        ''' <summary>The date that stands for no date.</summary>
        Public Shared ReadOnly NullDate As DateTime = DateTime.MinValue

        ''' <summary>Workgroup file and password of secured data files; FenlaBex data files use none.</summary>
        Public Const MdwFilePath As String = ""
        Public Const MdwPid As String = ""

#End Region

#Region " Values of this run "

        Public Shared Property AccountantMode As Boolean
        Public Shared Property SingleDatabase As Boolean
        Public Shared Property ProjectCompanyName As String = ""
        Public Shared Property LicenseUserInfo As String = ""
        Public Shared Property LicenseMachineCode As String = ""

        Private Shared _projectProductName As String = ""

        Public Shared Property ProjectProductName As String
            Get
                If String.IsNullOrEmpty(_projectProductName) Then Return AppDisplayName
                Return _projectProductName
            End Get
            Set(ByVal value As String)
                _projectProductName = value
            End Set
        End Property

#End Region

#Region " Folders and data files "

        ''' <summary>
        ''' The program's folder in the user's application data, created when first asked for.
        ''' </summary>
        Public Shared ReadOnly Property AppDataFolder As String
            Get
                Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), AppDisplayName)
                Directory.CreateDirectory(folder)
                Return folder
            End Get
        End Property

        ''' <summary>
        ''' The program's own data file, used in single mode.
        ''' </summary>
        Public Shared ReadOnly Property DefaultMdbFilePath As String
            Get
                Return Path.Combine(AppDataFolder, DefaultMdbFileName)
            End Get
        End Property

        Public Shared ReadOnly Property BlankMdbFilePath As String
            Get
                Return Path.Combine(AppDataFolder, BlankMdbFileName)
            End Get
        End Property

        ''' <summary>
        ''' The data file in use: the last file set, or the program's own file when none is set (as
        ''' in single mode, where AppMain clears the stored path at start). The program's
        ''' own file is written from the template when it does not exist. Setting it keeps the
        ''' path for the next run.
        ''' </summary>
        Public Shared Property DataMdbFilePath As String
            Get
                Dim lastFile As String = BaseSettings.Default.DataMdbFilePath
                If String.IsNullOrEmpty(lastFile) Then
                    Dim ownFile As String = DefaultMdbFilePath
                    If Not File.Exists(ownFile) Then WriteTemplate(DefaultMdbFileName, ownFile)
                    Return ownFile
                End If
                Return lastFile
            End Get
            Set(ByVal value As String)
                BaseSettings.Default.DataMdbFilePath = If(value, "")
                BaseSettings.Default.Save()
            End Set
        End Property

        Public Shared ReadOnly Property DataMdbFileName As String
            Get
                Return Path.GetFileName(DataMdbFilePath)
            End Get
        End Property

        Public Shared ReadOnly Property DataConnectionString As String
            Get
                Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataMdbFilePath
            End Get
        End Property

        ''' <summary>
        ''' Writes a data file template embedded in the program (manifest resource
        ''' "FenlaBex." + name) to the given path.
        ''' </summary>
        Private Shared Sub WriteTemplate(ByVal templateName As String, ByVal destinationPath As String)
            Dim program As Assembly = Nothing
            For Each loaded As Assembly In AppDomain.CurrentDomain.GetAssemblies()
                If loaded.GetName().Name = AppDisplayName Then program = loaded
            Next
            If program Is Nothing Then program = Assembly.Load(AppDisplayName)
            Using template As Stream = program.GetManifestResourceStream(AppDisplayName & "." & templateName)
                If template Is Nothing Then Throw New FileNotFoundException("The data file template is missing.", templateName)
                Using target As FileStream = File.Create(destinationPath)
                    template.CopyTo(target)
                End Using
            End Using
        End Sub

#End Region

#Region " Kept between runs "

        ''' <summary>
        ''' The chosen database selection mode. Accountant mode always works on multiple data
        ''' files and leaves the kept choice as it is.
        ''' </summary>
        Public Shared Property DatabaseSelectionMode As DatabaseSelectionMode
            Get
                If AccountantMode Then Return DatabaseSelectionMode.Multiple
                Return CType(BaseSettings.Default.DatabaseSelectionMode, DatabaseSelectionMode)
            End Get
            Set(ByVal value As DatabaseSelectionMode)
                If AccountantMode Then Return
                BaseSettings.Default.DatabaseSelectionMode = CInt(value)
                BaseSettings.Default.Save()
            End Set
        End Property

        ''' <summary>Folder the data file dialogs open in (the documents folder until one is chosen, or when it is gone).</summary>
        Public Shared Property DefaultFileOpenFolder As String
            Get
                Return FolderOrDocuments(BaseSettings.Default.DefaultFileOpenFolder)
            End Get
            Set(ByVal value As String)
                BaseSettings.Default.DefaultFileOpenFolder = If(value, "")
                BaseSettings.Default.Save()
            End Set
        End Property

        ''' <summary>Folder the backup dialogs open in (the documents folder until one is chosen).</summary>
        Public Shared Property DefaultBackupOpenFolder As String
            Get
                Return FolderOrDocuments(BaseSettings.Default.DefaultBackupOpenFolder)
            End Get
            Set(ByVal value As String)
                BaseSettings.Default.DefaultBackupOpenFolder = If(value, "")
                BaseSettings.Default.Save()
            End Set
        End Property

        ''' <summary>True until the first run has shown its welcome help.</summary>
        Public Shared Property FirstStart As Boolean
            Get
                Return BaseSettings.Default.FirstStart
            End Get
            Set(ByVal value As Boolean)
                BaseSettings.Default.FirstStart = value
                BaseSettings.Default.Save()
            End Set
        End Property

        Private Shared Function FolderOrDocuments(ByVal folder As String) As String
            If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Return folder
        End Function

#End Region

#Region " Licence "

        Public Shared ReadOnly Property LicenseServiceUrl As String
            Get
                Return BaseSettings.Default.LicenseServiceUrl
            End Get
        End Property

        Public Shared ReadOnly Property LicensePurchaseURL As String
            Get
                Return BaseSettings.Default.LicensePurchaseURL
            End Get
        End Property

        Public Shared ReadOnly Property ValidationKey As String
            Get
                Return BaseSettings.Default.ValidationKey
            End Get
        End Property

        Public Shared ReadOnly Property TrialLicense As String
            Get
                Return BaseSettings.Default.TrialLicense
            End Get
        End Property

#End Region

    End Class

    ''' <summary>
    ''' The settings file of the program: the user's choices kept between runs and the
    ''' application's licence service settings.
    ''' </summary>
    Public NotInheritable Class BaseSettings
        Inherits ApplicationSettingsBase

        Private Shared ReadOnly _default As BaseSettings = CType(Synchronized(New BaseSettings()), BaseSettings)

        Public Shared ReadOnly Property [Default] As BaseSettings
            Get
                Return _default
            End Get
        End Property

        <UserScopedSetting(), DefaultSettingValue("0")>
        Public Property DatabaseSelectionMode As Integer
            Get
                Return CInt(Me("DatabaseSelectionMode"))
            End Get
            Set(ByVal value As Integer)
                Me("DatabaseSelectionMode") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property DataMdbFilePath As String
            Get
                Return CStr(Me("DataMdbFilePath"))
            End Get
            Set(ByVal value As String)
                Me("DataMdbFilePath") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property DefaultFileOpenFolder As String
            Get
                Return CStr(Me("DefaultFileOpenFolder"))
            End Get
            Set(ByVal value As String)
                Me("DefaultFileOpenFolder") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property DefaultBackupOpenFolder As String
            Get
                Return CStr(Me("DefaultBackupOpenFolder"))
            End Get
            Set(ByVal value As String)
                Me("DefaultBackupOpenFolder") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property FirstStart As Boolean
            Get
                Return CBool(Me("FirstStart"))
            End Get
            Set(ByVal value As Boolean)
                Me("FirstStart") = value
            End Set
        End Property

        <ApplicationScopedSetting(), DefaultSettingValue("http://127.0.0.1:8737/")>
        Public ReadOnly Property LicenseServiceUrl As String
            Get
                Return CStr(Me("LicenseServiceUrl"))
            End Get
        End Property

        <ApplicationScopedSetting(), DefaultSettingValue("http://127.0.0.1:8737/purchase")>
        Public ReadOnly Property LicensePurchaseURL As String
            Get
                Return CStr(Me("LicensePurchaseURL"))
            End Get
        End Property

        <ApplicationScopedSetting(), DefaultSettingValue("")>
        Public ReadOnly Property ValidationKey As String
            Get
                Return CStr(Me("ValidationKey"))
            End Get
        End Property

        <ApplicationScopedSetting(), DefaultSettingValue("")>
        Public ReadOnly Property TrialLicense As String
            Get
                Return CStr(Me("TrialLicense"))
            End Get
        End Property

    End Class

End Namespace
