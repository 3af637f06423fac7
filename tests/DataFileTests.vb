Imports System.IO
Imports FenlaBex.Base
Imports MicroFour.StrataFrame.Messaging
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' Data file validation (FenlaBexDataMdbControl.ValidateDataMdb) for each status, on files the
    ''' test makes from the blank template, and the conversion of an older file.
    ''' </summary>
    Public Class DataFileTests
        Implements IDisposable

        ' Exposes the status the control works out for a file.
        Private Class StatusProbe
            Inherits FenlaBexDataMdbControl

            ''' <summary>
            ''' The control's GetDatabaseStatus is called from a subclass, and only the Status it
            ''' reports is kept.
            ''' </summary>
            Public Function StatusOf(ByVal path As String) As DatabaseStatus
                Return Me.GetDatabaseStatus(path).Status
            End Function
        End Class

        ''' <summary>
        ''' Each test has its own session and folder, where the test files are made.
        ''' </summary>
        Private ReadOnly _session As New ProgramSession()

        Public Sub Dispose() Implements IDisposable.Dispose
            _session.Dispose()
        End Sub

        ''' <summary>Validates the file as the start does; the keys of the messages shown on the way.</summary>
        Private Shared Function Validate(ByVal file As String, ByRef accepted As Boolean) As FenlaBexDataMdbControl
            ' The shared key list is cleared under the same lock Shown takes, so only this
            ' validation's messages are counted.
            SyncLock MessageForm.ShownKeys
                MessageForm.ShownKeys.Clear()
            End SyncLock
            Dim control As New FenlaBexDataMdbControl
            ' Conversion with a prompt, and an offer of another file on error, are both switched
            ' on here.
            control.ConvertIfEarlierVersion = True
            control.PromptForConversion = True
            control.PromptOpenAnotherDatabaseOnError = True
            ' The control is returned so its Converted and SourceMdbPath can be checked
            ' afterwards.
            accepted = control.ValidateDataMdb(file)
            Return control
        End Function

        Private Shared Function Shown() As String()
            SyncLock MessageForm.ShownKeys
                ' The keys are copied to an array under the lock, so the assertion compares a
                ' fixed list.
                Return MessageForm.ShownKeys.ToArray()
            End SyncLock
        End Function

        <Fact>
        Public Sub FilesThatCannotBeUsedAreRefusedEachWithItsStatus()
            Dim letter As String = Path.Combine(_session.Folder, "letter.mdb")
            ' Plain text under an .mdb name, padded with 200 characters.
            File.WriteAllText(letter, "Dear customer, this is a letter and not a data file at all." & New String("x"c, 200))
            Dim empty As String = _session.NewDataFile("empty.mdb")
            ' A template file is left with an empty DatabaseControl table, and another names a
            ' different database.
            ProgramSession.Execute(empty, "DELETE FROM DatabaseControl")
            Dim other As String = _session.NewDataFile("other.mdb")
            ProgramSession.Execute(other, "UPDATE DatabaseControl SET DatabaseName = ?", "SomeOtherProduct")

            ' Each is offered another file first (declined here), then refused.
            For Each refused As Tuple(Of String, DatabaseStatus, String) In New Tuple(Of String, DatabaseStatus, String)() {
                    Tuple.Create(Path.Combine(_session.Folder, "missing.mdb"), DatabaseStatus.FileNotFound, "noaccessdb"),
                    Tuple.Create(letter, DatabaseStatus.NoAccess, "notaccessdb"),
                    Tuple.Create(empty, DatabaseStatus.EmptyVersionTable, "noaccessdb"),
                    Tuple.Create(other, DatabaseStatus.InvalidStructure, "noaccessdb")}
                ' Starting at True makes the False assertion show that Validate itself set it.
                Dim accepted As Boolean = True
                ' The status is checked on its own first, then the keys that validation shows for
                ' it.
                Assert.Equal(refused.Item2, New StatusProbe().StatusOf(refused.Item1))
                Validate(refused.Item1, accepted)
                Assert.False(accepted)
                ' Exactly two keys, in this order. The letter gives "notaccessdb" and the other
                ' three give "noaccessdb".
                Assert.Equal(New String() {refused.Item3, "invaliddb"}, Shown())
            Next
        End Sub

        <Fact>
        Public Sub OlderFileIsConvertedKeepingItsRowsAndIsThenAcceptedAsItIs()
            Dim file As String = _session.NewDataFile("older.mdb")
            ' Version 4.0 and the added Accounts and Invoices rows let the test see that
            ' conversion keeps existing data.
            ProgramSession.Execute(file, "UPDATE DatabaseControl SET DatabaseVersion = ?", 4.0)
            ProgramSession.Execute(file, "INSERT INTO Accounts (AccountCode, Description, AccountGroup, RecordType, BusinessPercent) VALUES (?, ?, ?, ?, ?)", "7777", "Old account", 1, "E", 0.5)
            ProgramSession.Execute(file, "INSERT INTO Invoices (Description) VALUES (?)", "Old invoice")
            Assert.Equal(DatabaseStatus.NewStructure, New StatusProbe().StatusOf(file))
            ' The conversion question is answered Yes.
            _session.Answers("convertmdb") = MessageFunctionType.Yes

            Dim accepted As Boolean
            Dim control As FenlaBexDataMdbControl = Validate(file, accepted)

            Assert.True(accepted)
            Assert.True(control.Converted)
            ' The path stays the same, so the converted file replaces the original under its own
            ' name.
            Assert.Equal(file, control.SourceMdbPath)
            Assert.Equal(New String() {"convertmdb"}, Shown())
            Assert.Equal(DatabaseStatus.CurrentVersion, New StatusProbe().StatusOf(file))
            ' The last argument compares to 3 decimal places.
            Assert.Equal(4.1, CDbl(ProgramSession.Execute(file, "SELECT DatabaseVersion FROM DatabaseControl")), 3)
            Assert.Equal("Old account", ProgramSession.Execute(file, "SELECT Description FROM Accounts WHERE AccountCode = ?", "7777"))
            Assert.Equal(0.5, CDbl(ProgramSession.Execute(file, "SELECT BusinessPercent FROM Accounts WHERE AccountCode = ?", "7777")), 3)
            Assert.Equal("Old invoice", ProgramSession.Execute(file, "SELECT Description FROM Invoices"))
            Assert.Equal(4.0, CDbl(ProgramSession.Execute(file, "SELECT DataVersion FROM BuildInfo")), 3)
            ' The backup beside it is the untouched older file.
            Dim backups() As String = Directory.GetFiles(_session.Folder, "older_*.mdb")
            ' Exactly one backup named from the original is left in the same folder, and it still
            ' reports NewStructure.
            Assert.Single(backups)
            Assert.Equal(DatabaseStatus.NewStructure, New StatusProbe().StatusOf(backups(0)))

            ' A file of the current version is accepted as it is, without a question.
            control = Validate(file, accepted)
            Assert.True(accepted)
            Assert.Equal(file, control.SourceMdbPath)
            Assert.False(control.Converted)
            Assert.Empty(Shown())
        End Sub

        <Fact>
        Public Sub TheDefaultFileIsConvertedInPlaceAndACopyOfItsTablesReportsSuccess()
            ' The default data file is the one AppSettings names, and it is made older here.
            Dim own As String = AppSettings.DataMdbFilePath
            ProgramSession.Execute(own, "UPDATE DatabaseControl SET DatabaseVersion = ?", 4.0)
            ProgramSession.Execute(own, "INSERT INTO Accounts (AccountCode, Description, AccountGroup, RecordType, BusinessPercent) VALUES (?, ?, ?, ?, ?)", "7777", "Old account", 1, "E", 0.5)
            Dim control As New FenlaBexDataMdbControl

            ' ConvertDefaultDataMdb is called by name and runs without any question being
            ' answered.
            ProgramSession.Invoke(control, "ConvertDefaultDataMdb")
            Assert.Equal(DatabaseStatus.CurrentVersion, New StatusProbe().StatusOf(own))
            Assert.Equal("Old account", ProgramSession.Execute(own, "SELECT Description FROM Accounts WHERE AccountCode = ?", "7777"))

            ' The same maps copy the tables into another blank file.
            Dim copy As String = _session.NewDataFile("copy.mdb")
            ' CopyTableData returns True, and the added account reaches the blank copy.
            Assert.True(CBool(ProgramSession.Invoke(control, "CopyTableData", own, copy)))
            Assert.Equal("Old account", ProgramSession.Execute(copy, "SELECT Description FROM Accounts WHERE AccountCode = ?", "7777"))
        End Sub

    End Class

End Namespace
