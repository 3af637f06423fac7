Imports System.IO
Imports FenlaBex.Base
Imports MicroFour.StrataFrame.Messaging
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' The File menu of the main form as a user runs it: new, open, save as, backup, restore, and
    ''' the prompt on closing, on data files each test makes in a folder of its own.
    ''' </summary>
    Public Class FileMenuTests
        Implements IDisposable

        ''' <summary>
        ''' Holds the test's own folder (Folder), the prepared answers to message keys (Answers) and
        ''' the forms it opens. Dispose releases it after each test.
        ''' </summary>
        Private ReadOnly _session As ProgramSession
        Private ReadOnly _main As MainForm

        ''' <summary>
        ''' xUnit builds a new instance of the class for each test, so every test gets a fresh
        ''' session and a fresh main form opened on it.
        ''' </summary>
        Public Sub New()
            _session = New ProgramSession()
            _main = _session.Open(New MainForm())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Before the session is disposed, every message is set to be answered Ignore, so any
            ' prompt shown while the session closes its forms still gets an answer.
            MessageForm.TestResponder = Function(key As String) MessageFunctionType.Ignore
            _session.Dispose()
        End Sub

        ''' <summary>
        ''' Finds a menu item of the main form by its field name through ProgramSession.Member, so
        ''' items the form does not expose can still be clicked.
        ''' </summary>
        Private Function MenuItem(ByVal name As String) As ToolStripMenuItem
            Return ProgramSession.Member(Of ToolStripMenuItem)(_main, name)
        End Function

        ''' <summary>
        ''' Clicks the named item and answers the file dialog that the click opens with fileName.
        ''' The backup test uses the returned string as the file name the dialog suggested.
        ''' </summary>
        Private Function Click(ByVal name As String, ByVal fileName As String) As String
            Return ProgramSession.AnswerFileDialog(Sub() MenuItem(name).PerformClick(), fileName)
        End Function

        <Fact>
        Public Sub NewWritesAValidDataFileAndMakesItTheOpenOne()
            Dim target As String = Path.Combine(_session.Folder, "new.mdb")
            Click("FileNewMenuItem", target)

            Assert.True(File.Exists(target))
            Assert.Equal(target, AppSettings.DataMdbFilePath)
            Assert.Contains("new.mdb", _main.Text)
            ' A new file records version 4.1. The open test expects an older file to be raised to
            ' this same number.
            Assert.Equal(4.1, CDbl(ProgramSession.Execute(target, "SELECT DatabaseVersion FROM DatabaseControl")))
        End Sub

        <Fact>
        Public Sub OpenConvertsAnOlderFileAndRefusesOneThatIsNoDataFile()
            Dim older As String = _session.NewDataFile("older.mdb")
            ' Lowering the recorded version of a current file to 4.0 makes the open convert it.
            ' The account inserted next checks that the conversion keeps existing rows.
            ProgramSession.Execute(older, "UPDATE DatabaseControl SET DatabaseVersion = 4.0")
            ProgramSession.Execute(older, "INSERT INTO Accounts (AccountCode, Description, AccountGroup, RecordType, BusinessPercent) VALUES ('9999', 'Kept', 1, 'E', 1)")
            _session.Answers("convertmdb") = MessageFunctionType.Yes
            Click("FileOpenMenuItem", older)

            Assert.True(ProgramSession.Shown("DataMdbUpgracted"))
            Assert.Equal(older, AppSettings.DataMdbFilePath)
            Assert.Equal(4.1, CDbl(ProgramSession.Execute(older, "SELECT DatabaseVersion FROM DatabaseControl")))
            Assert.Equal("Kept", ProgramSession.Execute(older, "SELECT Description FROM Accounts WHERE AccountCode = '9999'"))
            ' The quarter picker appears after the conversion, so the main form works on the
            ' converted file.
            _main.uxPeriodQuarterChoice.PerformClick()
            Assert.True(_main.uxPeriodQuarter.Visible)

            Dim notData As String = Path.Combine(_session.Folder, "notes.mdb")
            ' The file has the .mdb extension but holds plain text, so the open refuses it.
            File.WriteAllText(notData, "not a data file")
            ' Answering No to "notaccessdb" means no other file is offered, so the converted file
            ' stays the open one.
            _session.Answers("notaccessdb") = MessageFunctionType.No
            Click("FileOpenMenuItem", notData)

            Assert.True(ProgramSession.Shown("invaliddb"))
            Assert.Equal(older, AppSettings.DataMdbFilePath)
        End Sub

        <Fact>
        Public Sub OpenKeepsTheFileChosenAfterARefusedOne()
            Dim refused As String = Path.Combine(_session.Folder, "refused.mdb")
            File.WriteAllText(refused, "not a data file")
            Dim good As String = _session.NewDataFile("good.mdb")
            ProgramSession.Execute(good, "INSERT INTO Transactions (RecordType, TransactionDate, AccountCode, Description, Total) VALUES ('E', '2026-07-05 00:00:00', '5000', 'Pens', 11)")
            _session.Answers("notaccessdb") = MessageFunctionType.Yes
            ' Two names are queued for the dialog. The Yes answer to "notaccessdb" after the
            ' refused file opens a second dialog, which gets good.
            ProgramSession.AnswerFileDialog(Sub() MenuItem("FileOpenMenuItem").PerformClick(), refused, good)

            Assert.Equal(good, AppSettings.DataMdbFilePath)
            Assert.Contains("good.mdb", _main.Text)
            ' The single expense inserted into good shows as one row of the expense grid, so the
            ' grid was reloaded from the newly chosen file.
            Assert.Equal(1, _main.uxGridExpenses.RowCount)
        End Sub

        <Fact>
        Public Sub SaveAsMakesTheCopyTheOpenFileButNeverOverwritesTheOpenFile()
            Dim original As String = AppSettings.DataMdbFilePath
            ' Saving over the file that is open is refused with a message, and the open file does
            ' not change.
            Click("FileSaveAsMenuItem", original)
            Assert.True(ProgramSession.Shown("Cannot overwrite the currently open database."))
            Assert.Equal(original, AppSettings.DataMdbFilePath)

            Dim copy As String = Path.Combine(_session.Folder, "copy.mdb")
            Click("FileSaveAsMenuItem", copy)
            Assert.True(File.Exists(copy))
            Assert.Equal(copy, AppSettings.DataMdbFilePath)
        End Sub

        <Fact>
        Public Sub BackupCopiesTheFileRecordsItAndRefusesAnExistingTarget()
            Dim backup As String = Path.Combine(_session.Folder, "backup.bak")
            Dim suggested As String = Click("FileBackupMenuItem", backup)

            ' The suggested name is the company name, an underscore, today's date as yyyyMMdd, and
            ' another underscore.
            Assert.StartsWith(UserSettings.CompanyName & Date.Now.ToString("_yyyyMMdd_"), suggested)
            Assert.True(File.Exists(backup))
            Assert.True(ProgramSession.Shown("BackupCreated"))
            ' The backup path is recorded in the LastBackupFilePath column of Selection in the
            ' open file.
            Assert.Equal(backup, ProgramSession.Execute(AppSettings.DataMdbFilePath, "SELECT LastBackupFilePath FROM Selection"))

            ' The same target now exists, so this second backup is refused with the display text
            ' of CannotCopyBackupFile.
            Click("FileBackupMenuItem", backup)
            Assert.True(ProgramSession.Shown(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(ErrorCodes.CannotCopyBackupFile)))
        End Sub

        <Fact>
        Public Sub RestoreWizardChecksTheFileAndRestoresItBesideTheBackup()
            Dim backup As String = _session.NewDataFile("site.bak")
            ProgramSession.Execute(backup, "INSERT INTO Accounts (AccountCode, Description, AccountGroup, RecordType, BusinessPercent) VALUES ('8888', 'Restored', 1, 'E', 1)")
            Dim wizard As RestoreDataWizard = Nothing
            Dim refusedWithoutFile As Boolean
            ' The restore wizard is modal, so the call that opens it returns only after the wizard
            ' closes. A timer ticking every 100 ms runs inside that modal loop, finds the wizard
            ' and drives it.
            Dim walk As New Timer With {.Interval = 100}
            AddHandler walk.Tick,
                Sub()
                    For Each form As Form In Application.OpenForms
                        If TypeOf form Is RestoreDataWizard Then wizard = CType(form, RestoreDataWizard)
                    Next
                    If wizard Is Nothing Then Return
                    ' The timer is stopped before the steps run inside this tick, so no later tick
                    ' drives the wizard a second time.
                    walk.Stop()
                    Dim steps = ProgramSession.Member(Of MicroFour.StrataFrame.UI.Windows.Forms.WizardControl)(wizard, "WizardControl1")
                    Dim pathBox As Control = ProgramSession.Member(Of Control)(wizard, "uxRestoreFilePath")
                    ' Two steps reach the file page. A further GoNext with no path must leave the
                    ' wizard on that page, which is what refusedWithoutFile records.
                    steps.GoNext()
                    steps.GoNext()
                    Dim filePage As Object = steps.CurrentPage
                    steps.GoNext()
                    refusedWithoutFile = steps.CurrentPage Is filePage
                    pathBox.Text = backup
                    ' Setting Text does not raise Validated, so the handler is called by name to
                    ' make the wizard take the path.
                    ProgramSession.Invoke(wizard, "uxRestoreFilePath_Validated", pathBox, EventArgs.Empty)
                    steps.GoNext()
                    steps.Finish()
                End Sub
            walk.Start()
            ' This is called by name with no sender. It returns once the timer has finished the
            ' wizard and the wizard has closed.
            ProgramSession.Invoke(_main, "OnRestoreDataClick", Nothing, EventArgs.Empty)
            walk.Dispose()

            Assert.True(refusedWithoutFile)
            ' The restore lands beside the backup under the data file extension, for example
            ' site.bak restores to site with FACILITY_MDB_EXTENSION.
            Dim restored As String = Path.ChangeExtension(backup, ConstKeys.FACILITY_MDB_EXTENSION)
            Assert.True(ProgramSession.Shown(MFPI.Library.Messaging.MsgKeys.UI_RESTORED_FROM_XXXX_TO_YYYY))
            Assert.Equal(restored, AppSettings.DataMdbFilePath)
            Assert.Equal("Restored", ProgramSession.Execute(restored, "SELECT Description FROM Accounts WHERE AccountCode = '8888'"))
        End Sub

        <Fact>
        Public Sub ClosingAsksAboutTheBackupAndFollowsTheAnswer()
            ' BackupOnExit is switched on in the file and the settings are reloaded, so closing
            ' asks "MBtMD".
            ProgramSession.Execute(AppSettings.DataMdbFilePath, "UPDATE UserSettings SET BackupOnExit = 1")
            UserSettings.LoadAllSettings()
            _session.Answers("MBtMD") = MessageFunctionType.No
            ' Answering No to "MBtMD" keeps the form open. Answering Ignore below lets it close.
            _main.Close()
            Assert.True(_main.Visible)

            _session.Answers("MBtMD") = MessageFunctionType.Ignore
            _main.Close()
            Assert.False(_main.Visible)
        End Sub

        <Fact>
        Public Sub SingleModeHidesNewOpenAndSaveAs()
            Assert.True(MenuItem("FileNewMenuItem").Available)
            ' The mode is changed before a second MainForm is built, and that new form is the one
            ' checked. The Using block disposes it.
            AppSettings.AccountantMode = False
            AppSettings.SingleDatabase = True
            Using singleForm As MainForm = _session.Open(New MainForm())
                For Each name As String In {"FileNewMenuItem", "FileOpenMenuItem", "FileSaveAsMenuItem"}
                    Assert.False(ProgramSession.Member(Of ToolStripMenuItem)(singleForm, name).Available)
                Next
            End Using
        End Sub

    End Class

End Namespace
