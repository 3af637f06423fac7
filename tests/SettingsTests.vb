Imports System.IO
Imports FenlaBex.Base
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

    End Class

End Namespace
