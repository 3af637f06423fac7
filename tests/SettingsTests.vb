Imports System.IO
Imports FenlaBex.Base
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' Settings kept between runs: the program's settings file and the data file's settings.
    ''' </summary>
    Public Class SettingsTests

        <Fact>
        Public Sub ChangedSettingsAreReadByANewSettingsInstance()
            Dim kept As BaseSettings = BaseSettings.Default
            Dim oldAccountant As Boolean = AppSettings.AccountantMode
            Dim oldMode As Integer = kept.DatabaseSelectionMode
            Dim oldFolder As String = kept.DefaultBackupOpenFolder
            Dim oldFirstStart As Boolean = kept.FirstStart
            Try
                AppSettings.AccountantMode = False
                Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
                Dim mode As DatabaseSelectionMode = If(oldMode = 0, DatabaseSelectionMode.Multiple, DatabaseSelectionMode.Single)
                AppSettings.DatabaseSelectionMode = mode
                AppSettings.DefaultBackupOpenFolder = folder
                AppSettings.FirstStart = Not oldFirstStart

                Dim restarted As New BaseSettings()
                Assert.Equal(CInt(mode), restarted.DatabaseSelectionMode)
                Assert.Equal(folder, restarted.DefaultBackupOpenFolder)
                Assert.Equal(Not oldFirstStart, restarted.FirstStart)
            Finally
                AppSettings.AccountantMode = oldAccountant
                kept.DatabaseSelectionMode = oldMode
                kept.DefaultBackupOpenFolder = oldFolder
                kept.FirstStart = oldFirstStart
                kept.Save()
            End Try
        End Sub

        <Fact>
        Public Sub AccountantModeWorksOnMultipleFilesAndKeepsTheChosenMode()
            Dim oldAccountant As Boolean = AppSettings.AccountantMode
            Dim oldMode As Integer = BaseSettings.Default.DatabaseSelectionMode
            Try
                AppSettings.AccountantMode = True
                AppSettings.DatabaseSelectionMode = DatabaseSelectionMode.Multiple
                Assert.Equal(DatabaseSelectionMode.Multiple, AppSettings.DatabaseSelectionMode)
                Assert.Equal(oldMode, New BaseSettings().DatabaseSelectionMode)
            Finally
                AppSettings.AccountantMode = oldAccountant
            End Try
        End Sub

        <Fact>
        Public Sub UserSettingsAreReadFromTheDataFileInUse()
            Dim oldSingle As Boolean = AppSettings.SingleDatabase
            Dim oldPath As String = BaseSettings.Default.DataMdbFilePath
            Dim dataFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
            Try
                ResourceHelper.WriteEmbeddedResourceFile(AppSettings.DefaultMdbFileName, dataFile)
                AppSettings.SingleDatabase = False
                AppSettings.DataMdbFilePath = dataFile
                Assert.Equal(dataFile, AppSettings.DataMdbFilePath)

                Using connection As New Jet.OleDb.OleDbConnection(AppSettings.DataConnectionString)
                    connection.Open()
                    Using command As New Jet.OleDb.OleDbCommand("UPDATE Settings SET CompanyName = ?, DefaultTax = ?, DefaultAccInvoice = ?", connection)
                        command.Parameters.AddWithValue("CompanyName", "Test Traders")
                        command.Parameters.AddWithValue("DefaultTax", 2)
                        command.Parameters.AddWithValue("DefaultAccInvoice", "4100")
                        command.ExecuteNonQuery()
                    End Using
                    Using command As New Jet.OleDb.OleDbCommand("UPDATE UserSettings SET BackupOnExit = ?", connection)
                        command.Parameters.AddWithValue("BackupOnExit", True)
                        command.ExecuteNonQuery()
                    End Using
                End Using

                UserSettings.LoadAllSettings()
                Assert.Equal("Test Traders", UserSettings.CompanyName)
                Assert.Equal(2, UserSettings.DefaultTaxCode)
                Assert.Equal("4100", UserSettings.DefaultAccInvoice)
                Assert.True(UserSettings.BackupOnExit)
            Finally
                AppSettings.SingleDatabase = oldSingle
                AppSettings.DataMdbFilePath = oldPath
                If File.Exists(dataFile) Then File.Delete(dataFile)
            End Try
        End Sub

        <Fact>
        Public Sub StartOpensTheOwnFileInSingleModeAndTheChosenFileInAccountantMode()
            Dim oldAccountant As Boolean = AppSettings.AccountantMode
            Dim oldSingle As Boolean = AppSettings.SingleDatabase
            Dim oldPath As String = BaseSettings.Default.DataMdbFilePath
            Dim oldSource As DataSourceItem = If(DataLayer.DataSources.Contains(""), DataLayer.DataSources(""), Nothing)
            Dim chosen As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
            MessageForm.TestResponder = Function(key As String) MessageFunctionType.No
            Try
                ' Single mode, as Main leaves it: the stored path cleared.
                AppSettings.AccountantMode = False
                AppSettings.SingleDatabase = True
                AppSettings.DataMdbFilePath = ""
                AppMain.InitializeDataSources()
                Assert.Equal(AppSettings.DefaultMdbFilePath, AppSettings.DataMdbFilePath)
                Assert.True(File.Exists(AppSettings.DefaultMdbFilePath))
                Assert.Contains(AppSettings.DefaultMdbFilePath, DataLayer.DataSources("").ConnectionString)

                ' Accountant mode: the file chosen in an earlier run.
                ResourceHelper.WriteEmbeddedResourceFile(AppSettings.DefaultMdbFileName, chosen)
                AppSettings.AccountantMode = True
                AppSettings.SingleDatabase = False
                AppSettings.DataMdbFilePath = chosen
                AppMain.InitializeDataSources()
                Assert.Equal(chosen, AppSettings.DataMdbFilePath)
                Assert.Contains(chosen, DataLayer.DataSources("").ConnectionString)
            Finally
                MessageForm.TestResponder = Nothing
                AppSettings.AccountantMode = oldAccountant
                AppSettings.SingleDatabase = oldSingle
                AppSettings.DataMdbFilePath = oldPath
                DataLayer.DataSources.Remove("")
                If oldSource IsNot Nothing Then DataLayer.DataSources.Add(oldSource)
                If File.Exists(chosen) Then File.Delete(chosen)
            End Try
        End Sub

        <Fact>
        Public Sub SettingsChangedOnTheSettingsScreenAreThereAfterARestart()
            Dim oldAccountant As Boolean = AppSettings.AccountantMode
            Dim oldSingle As Boolean = AppSettings.SingleDatabase
            Dim oldPath As String = BaseSettings.Default.DataMdbFilePath
            Dim oldMode As Integer = BaseSettings.Default.DatabaseSelectionMode
            Dim dataFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
            Dim newMode As Integer = If(oldMode = 0, 1, 0)
            Try
                ResourceHelper.WriteEmbeddedResourceFile(AppSettings.DefaultMdbFileName, dataFile)
                AppSettings.AccountantMode = False
                AppSettings.SingleDatabase = False
                AppSettings.DataMdbFilePath = dataFile
                DataLayer.DataSources.Add(New AccessDataSourceItem("", AppSettings.DataConnectionString))

                Using screen As New SettingsMaintenance
                    screen.Show()
                    screen.SettingsBO1.CompanyName = "Harbour Supplies"
                    screen.UserSettingsBO1.BackupOnExit = True
                    screen.uxDatabaseSelectionMode.SelectedValue = newMode
                    screen.uxOkButton.PerformClick()
                End Using

                ' A restart: a new settings file instance, the settings read again from the data file.
                Assert.Equal(newMode, New BaseSettings().DatabaseSelectionMode)
                UserSettings.LoadAllSettings()
                Assert.Equal("Harbour Supplies", UserSettings.CompanyName)
                Assert.True(UserSettings.BackupOnExit)
            Finally
                DataLayer.DataSources.Remove("")
                AppSettings.AccountantMode = oldAccountant
                AppSettings.SingleDatabase = oldSingle
                AppSettings.DataMdbFilePath = oldPath
                AppSettings.DatabaseSelectionMode = CType(oldMode, DatabaseSelectionMode)
                If File.Exists(dataFile) Then File.Delete(dataFile)
            End Try
        End Sub

    End Class

End Namespace
