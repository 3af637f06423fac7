Imports System.IO
Imports FenlaBex.Base
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' Settings kept between runs: the program's settings file and the data file's settings.
    ''' </summary>
    Public Class SettingsTests

        ''' <summary>
        ''' Works on the real settings file through the shared default instance. Every value it
        ''' changes is read first and written back in the finally block, so later runs do not start
        ''' with the changed values.
        ''' </summary>
        <Fact>
        Public Sub SettingsFileKeepsTheChoicesAndAccountantModeLeavesTheChosenModeAlone()
            Dim kept As BaseSettings = BaseSettings.Default
            Dim oldAccountant As Boolean = AppSettings.AccountantMode
            Dim oldMode As Integer = kept.DatabaseSelectionMode
            Dim oldFolder As String = kept.DefaultBackupOpenFolder
            Dim oldFirstStart As Boolean = kept.FirstStart
            Try
                ' Accountant mode is turned off first because in that mode the selection mode
                ' reads as Multiple whatever is stored, as the asserts further down show.
                AppSettings.AccountantMode = False
                Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
                ' Picks the mode from the stored value: 0 gives Multiple, anything else gives
                ' Single.
                Dim mode As DatabaseSelectionMode = If(oldMode = 0, DatabaseSelectionMode.Multiple, DatabaseSelectionMode.Single)
                AppSettings.DatabaseSelectionMode = mode
                AppSettings.DefaultBackupOpenFolder = folder
                ' Flipped so the read-back can only pass if the new value was written.
                AppSettings.FirstStart = Not oldFirstStart

                ' A new instance stands for a restart. It must read the values set through
                ' AppSettings, so those setters have to write to the file and not only to memory.
                Dim restarted As New BaseSettings()
                Assert.Equal(CInt(mode), restarted.DatabaseSelectionMode)
                Assert.Equal(folder, restarted.DefaultBackupOpenFolder)
                Assert.Equal(Not oldFirstStart, restarted.FirstStart)

                ' Accountant mode works on multiple files and keeps the choice as it was.
                AppSettings.AccountantMode = True
                ' Sets the opposite of mode while accountant mode is on. The getter still gives
                ' Multiple and a fresh instance still holds mode, so in accountant mode this
                ' setter leaves the stored choice untouched.
                AppSettings.DatabaseSelectionMode = If(mode = DatabaseSelectionMode.Single, DatabaseSelectionMode.Multiple, DatabaseSelectionMode.Single)
                Assert.Equal(DatabaseSelectionMode.Multiple, AppSettings.DatabaseSelectionMode)
                Assert.Equal(CInt(mode), New BaseSettings().DatabaseSelectionMode)
            Finally
                ' Restored through the kept instance and saved at the end, so the original choices
                ' are back in the file even when an assert failed.
                AppSettings.AccountantMode = oldAccountant
                kept.DatabaseSelectionMode = oldMode
                kept.DefaultBackupOpenFolder = oldFolder
                kept.FirstStart = oldFirstStart
                kept.Save()
            End Try
        End Sub

        <Fact>
        Public Sub SettingsChangedOnTheSettingsScreenAreThereAfterARestart()
            Using session As New ProgramSession()
                ' The session constructor turns accountant mode on for multiple-database mode. It
                ' is turned off here so the mode chosen on the screen is the one stored.
                AppSettings.AccountantMode = False
                Dim oldMode As Integer = BaseSettings.Default.DatabaseSelectionMode
                ' Always differs from the stored mode: 0 gives 1, anything else gives 0.
                Dim newMode As Integer = If(oldMode = 0, 1, 0)
                Try
                    Dim main As MainForm = session.Open(New MainForm())
                    Dim abnComplete As Boolean
                    ' The screen is worked from a timer tick because the menu click below returns
                    ' only once the screen has closed. Each 100 ms tick looks for the screen until
                    ' it is visible.
                    Dim timer As New Timer With {.Interval = 100}
                    AddHandler timer.Tick,
                        Sub()
                            Dim screen As SettingsMaintenance = Application.OpenForms.OfType(Of SettingsMaintenance)().FirstOrDefault()
                            If screen Is Nothing OrElse Not screen.Visible Then Return
                            ' Stopped before the edits so that a tick during the OK click cannot
                            ' run them a second time.
                            timer.Stop()
                            screen.SettingsBO1.CompanyName = "Harbour Supplies"
                            screen.SettingsBO1.DefaultAccInvoice = "4100"
                            screen.uxTaxCode.SelectedValue = 2L
                            screen.uxBackupOnExit.Checked = True
                            screen.uxAbn.Text = "51824753556"
                            ' Validating commits the typed values, the masked ABN box included,
                            ' before MaskCompleted is read. It is read here because the screen is
                            ' closed afterwards.
                            screen.ValidateChildren()
                            abnComplete = screen.uxAbn.MaskCompleted
                            screen.uxDatabaseSelectionMode.SelectedValue = newMode
                            screen.uxOkButton.PerformClick()
                            ' If OK left the screen open, it is closed so the menu click returns
                            ' and the asserts report the failure instead of the test waiting.
                            If screen.Visible Then screen.Close()
                        End Sub
                    timer.Start()
                    main.ToolsSettingsMenuItem.PerformClick()
                    timer.Dispose()

                    ' OK saves without asking again; the main window follows and a new mode waits
                    ' for the next start.
                    Assert.False(ProgramSession.Shown("AutoSaveChanges"))
                    Assert.True(ProgramSession.Shown("ApplicationRestartRequired"))
                    Assert.Contains("Harbour Supplies", main.Text)

                    ' A restart: a new settings file instance, the settings read again from the data file.
                    Assert.Equal(newMode, New BaseSettings().DatabaseSelectionMode)
                    ' Reads the settings from the data file again, so the asserts below check what
                    ' was saved rather than values still in memory.
                    UserSettings.LoadAllSettings()
                    Assert.Equal("Harbour Supplies", UserSettings.CompanyName)
                    Assert.Equal(2, UserSettings.DefaultTaxCode)
                    Assert.Equal("4100", UserSettings.DefaultAccInvoice)
                    Assert.True(UserSettings.BackupOnExit)
                    ' An ABN's eleven digits fill its box.
                    Assert.True(abnComplete)
                    ' Read straight from the data file's Settings table to show the digits were
                    ' stored as typed.
                    Assert.Equal("51824753556", ProgramSession.Execute(AppSettings.DataMdbFilePath, "SELECT ABN FROM Settings"))
                Finally
                    ' Accountant mode is off here, so this setter writes the old mode back to the
                    ' settings file.
                    AppSettings.DatabaseSelectionMode = CType(oldMode, DatabaseSelectionMode)
                End Try
            End Using
        End Sub

    End Class

End Namespace
