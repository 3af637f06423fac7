' Starts the desktop application. Main reads the command line to choose accountant mode, shows a
' splash screen, attaches handlers to the StrataFrame application events and checks the license,
' then hands control to StrataFrameApplication.RunApplication. The framework raises those events:
' InitializeDataSources validates the Access data file and registers it as the data source, and
' the initializing handler names MainForm as the form to open. Shared settings live in
' AppSettings, which Main, the handlers and the license check all read or write. License failure,
' an unusable data file and some exception codes all end in QuitApp.
Imports MicroFour.StrataFrame.Tools.Common
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.Application
Imports MicroFour.StrataFrame.Messaging
Imports FenlaBex.Base
Imports FenlaBex.Business
Imports GTS.Library.Common
Imports Licensing


Namespace FenlaBex
Public NotInheritable Class AppMain
    ''' <summary>
    ''' Held as a shared field so QuitApp can dispose it from any handler before the process exits.
    ''' </summary>
    Friend Shared StartupSplash As New SplashScreen
    <STAThread()> Public Shared Sub Main()

        Application.EnableVisualStyles()

        'Set project name
        AppSettings.ProjectCompanyName = My.Application.Info.CompanyName
        AppSettings.ProjectProductName = My.Application.Info.ProductName

        '** Set if Accountant mode
        AppSettings.AccountantMode = False
        ' Index 0 holds the executable path, so only the first real argument is checked,
        ' case-insensitively; for example "FenlaBex.exe /AccountantMode" turns accountant mode on
        ' and allows multiple databases.
        Dim listofparameters As String() = System.Environment.GetCommandLineArgs()
        If listofparameters.Count > 1 Then
            If LCase(listofparameters(1)) = "/accountantmode" Then
                AppSettings.AccountantMode = True
                AppSettings.DatabaseSelectionMode = DatabaseSelectionMode.Multiple
            End If
        End If
        ' Derived after the possible override; outside accountant mode, DatabaseSelectionMode
        ' keeps whatever value AppSettings already holds.
        AppSettings.SingleDatabase = (AppSettings.DatabaseSelectionMode = DatabaseSelectionMode.Single)
        If AppSettings.SingleDatabase Then AppSettings.DataMdbFilePath = ""


        Application.EnableVisualStyles()
        Cursor.Current = Cursors.WaitCursor

        ' Display the splash screen
        StartupSplash.Show()

        ' These must be attached before RunApplication, which is the call that raises these
        ' events.
        AddHandler StrataFrameApplication.UnhandledExceptionFound, AddressOf StrataFrameApplication_UnhandledExceptionFound
        AddHandler StrataFrameApplication.ShowGateway, AddressOf StrataFrameApplication_ShowGateway
        AddHandler StrataFrameApplication.InitializingApplication, AddressOf StrataFrameApplication_InitializeApplication
        AddHandler StrataFrameApplication.SetDataSources, AddressOf InitializeDataSources
        AddHandler StrataFrameApplication.ShowLoginAndInitializeForm, AddressOf StrataFrameApplication_ShowLoginAndInitForm

        ' The license is checked before RunApplication, so a failed check exits through QuitApp
        ' before any data source or form is set up.
        CheckLicense(True)

        Application.DoEvents()

        ' RunApplication returns only when the application ends; End then stops the process.
        StrataFrameApplication.RunApplication()
        End
    End Sub

    ''' <summary>
    ''' Runs when the framework raises SetDataSources.
    ''' </summary>
    Friend Shared Sub InitializeDataSources()
        ' Set the Uom Localization ID given what language is set by the Windows Operating System
        Localization.MessageLocaleID = Localization.GetActiveLanguage("FenlaBex")

        'Setup flag to determine which database to connect to
        BusinessSettings.DatabaseType = DatabaseTypes.Access

        'Ensure if single database that the database location is set
        Dim DataMdbControl As New FenlaBexDataMdbControl
        DataMdbControl.ConvertIfEarlierVersion = True
        DataMdbControl.PromptForConversion = True
        DataMdbControl.PromptOpenAnotherDatabaseOnError = True
        ' Validation may convert an older file or ask the user to open another one; on success
        ' SourceMdbPath is the file actually chosen and replaces the stored path before the data
        ' source is registered.
        If DataMdbControl.ValidateDataMdb(AppSettings.DataMdbFilePath) Then
            AppSettings.DataMdbFilePath = DataMdbControl.SourceMdbPath
            DataLayer.DataSources.Add(New AccessDataSourceItem("", AppSettings.DataConnectionString))

            ' Post-conversion work runs only when a conversion happened, and only after the data
            ' source exists.
            If DataMdbControl.Converted Then DataMdbControl.AfterConvertedIsConnected()

            ' User settings are loaded only once a valid data source has been registered.
            UserSettings.LoadUserSettings()

            'Available from the DataLayer.DataSources namespace all the database connectioninformation
            Cursor.Current = Cursors.Default
        Else
            'Data Mdb file is either invalid or was not selected on first time run
            QuitApp()  'Cant run the package without the proper database structure
        End If

    End Sub

    ''' <summary>
    ''' Closing the main form ends the application rather than returning to a gateway screen.
    ''' </summary>
    Private Shared Sub StrataFrameApplication_ShowGateway(ByVal e As ShowGatewayEventArgs)
        e.ShowGatewayAfterMainFormClose = False
    End Sub

    Private Shared Sub StrataFrameApplication_ShowLoginAndInitForm(ByVal e As ShowLoginAndInitFormEventArgs)
        'nothing what so ever
    End Sub

    ''' <summary>
    ''' MainForm is the only form added to the list the framework opens.
    ''' </summary>
    Private Shared Sub StrataFrameApplication_InitializeApplication(ByVal e As InitializingApplicationEventArgs)
        e.Forms.Add(GetType(MainForm))
    End Sub

    Private Shared Sub StrataFrameApplication_UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)

        '** Log the exception
        Dim ErrString As String = String.Empty & DateTime.Now.ToString & vbCrLf
        ErrString &= e.UnhandledException.Message & vbCrLf
        ErrString &= e.UnhandledException.StackTrace & vbCrLf
        Dim AppDirectory As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)

        ' Select Case True takes the first branch whose type test matches, so Jet errors never
        ' reach the ApplicationException branch.
        Select Case True
            Case TypeOf e.UnhandledException Is Jet.OleDb.OleDbException
                MessageForm.ShowMessageByKey(GetEnumDisplayValue(ErrorCodes.DatabaseUnauthorized))
            Case TypeOf e.UnhandledException Is ApplicationException
                ' ApplicationException instances are expected to carry an ErrorCode entry in their
                ' Data dictionary, which picks the message or exit path below.
                Dim errorCode As ErrorCodes = CInt(e.UnhandledException.Data("ErrorCode"))
                Select Case errorCode
                    Case ErrorCodes.DatabaseUnauthorized
                        MessageForm.ShowMessageByKey(GetEnumDisplayValue(errorCode), e.UnhandledException.Message)
                    Case ErrorCodes.InvalidDataDirectory
                        MessageForm.ShowMessageByKey(GetEnumDisplayValue(ErrorCodes.InvalidDataDirectory), e.UnhandledException.Message)
                        ' An invalid data directory is reported and then ends the process; a
                        ' missing file selection ends it without a message.
                        QuitApp()
                    Case ErrorCodes.NoFileSelected
                        QuitApp()
                    Case Else
                        MessageForm.ShowMessageByKey(GetEnumDisplayValue(ErrorCodes.UnhandledException), e.UnhandledException.Message)
                End Select
            Case Else
                MessageForm.ShowMessageByKey(GetEnumDisplayValue(ErrorCodes.UnhandledException), e.UnhandledException.Message)
        End Select

        ' Marks the exception as dealt with so the framework goes no further with it, even on the
        ' branches that only show a message.
        e.Handled = True

    End Sub

    ''' <summary>
    ''' If the stored license string fails, the trial license from settings is checked instead. With
    ''' the dialog, a failed check shows a message and exits; a success copies either trial days
    ''' left or the full license's fingerprint and user info into AppSettings. Without the dialog,
    ''' the result is ignored and the app never exits here.
    ''' </summary>
    Friend Shared Sub CheckLicense(Optional ByVal ShowExplorerOnError As Boolean = True)
        Dim bExit As Boolean = False

        Dim l As New IUsageStore
        l.strRegistrationKey = AppSettings.ValidationKey 'this will contain the solution number of the registration you are processing from the license server
        l.FullLicense = LicenseProductInfo.SolutionNumber

        Dim Debugging_On As Boolean = True
        Dim UpdateLicesneInfo As Boolean = True

        ' Registry keys are created and the license string written back only while a debugger is
        ' attached.
        If System.Diagnostics.Debugger.IsAttached = False Then
            Debugging_On = False
            UpdateLicesneInfo = False
        End If

        If Debugging_On Then l.CreateRegistryKeys()
        If l.checkLicenseString = False Then 'the stored license is not valid
            l.strTrialLicense = AppSettings.TrialLicense  'read the trial program's license string from a config file to a private string in the license object
            If UpdateLicesneInfo Then l.WriteCurrentLicenseStringToRegistry()
            Dim l_LicenseStatus As Boolean = l.CheckTrialLicense()  'update the license object's private string with a trial license string
        End If

        Dim ExplorerSettings As New LicenseActivationDialog(l)
        ExplorerSettings.Icon = My.Resources.FenlaBexResource.FenlaBex4Logo32NoText
        ExplorerSettings.AppName = AppSettings.ProjectProductName
        ExplorerSettings.InternetAvailable = True  'Internet ALWAYS available for licensing
        ExplorerSettings.PurchaseOrUpgradeUrl = AppSettings.LicensePurchaseURL
        l.LicenseServiceUrl = AppSettings.LicenseServiceUrl

        If ShowExplorerOnError = True Then
            If l.CheckLicense(ExplorerSettings) = False Then
                MessageBox.Show("A Valid License Could Not Be Aquired. The Program Will Now Close.", AppSettings.ProjectProductName)
                bExit = True
            Else
                If l.IsTrialLicense() = True Then
                    ' For example, 12 remaining trial days gives "Time Remaining For
                    ' Demonstration: 12 Days".
                    AppSettings.LicenseUserInfo = "Time Remaining For Demonstration: " & l.GetRemainingTrialPeriod.ToString() & " Days"
                    AppSettings.LicenseMachineCode = l.getComputerFingerprint()
                Else
                    AppSettings.LicenseMachineCode = l.strComputerFingerPrint
                    AppSettings.LicenseUserInfo = l.strUserInfo
                End If
            End If
        Else
            Dim licenseValid As Boolean = l.CheckLicense(FenlaBex.Base.AppSettings.ProjectProductName, FenlaBex.Base.AppSettings.LicensePurchaseURL, LicenseType.DirectToUrl)
            bExit = False
        End If
        ' The license object is cleared on every path before any exit.
        l.ClearLicenseObject()

        If bExit = True Then
            QuitApp()
        End If
    End Sub

    Private Shared Sub QuitApp()
        If StartupSplash.IsDisposed = False Then StartupSplash.Dispose()
        ' The process ends at once with exit code 0, even when quitting after a failure.
        Environment.Exit(0)
    End Sub

End Class
End Namespace
