Imports System.IO
Imports FenlaBex.Base
Imports Jet.OleDb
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

            Public Function StatusOf(ByVal path As String) As DatabaseStatus
                Return Me.GetDatabaseStatus(path).Status
            End Function
        End Class

        Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "fenlabex-data-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _answers As New Dictionary(Of String, MessageFunctionType)

        Public Sub New()
            Directory.CreateDirectory(_folder)
            SyncLock MessageForm.ShownKeys
                MessageForm.ShownKeys.Clear()
            End SyncLock
            MessageForm.TestResponder = Function(key As String) If(_answers.ContainsKey(key), _answers(key), MessageFunctionType.No)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            MessageForm.TestResponder = Nothing
            Directory.Delete(_folder, True)
        End Sub

#Region " Helpers "

        Private Function NewDataFile(ByVal name As String) As String
            Dim file As String = Path.Combine(_folder, name)
            ResourceHelper.WriteEmbeddedResourceFile(AppSettings.BlankMdbFileName, file)
            Return file
        End Function

        Private Shared Function Execute(ByVal file As String, ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
                conn.Open()
                Dim cmd As New OleDbCommand(sql, conn)
                For Each value As Object In values
                    cmd.Parameters.Add(New OleDbParameter("", value))
                Next
                If sql.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then Return cmd.ExecuteScalar()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Function Validate(ByVal file As String) As FenlaBexDataMdbControl
            Dim control As New FenlaBexDataMdbControl
            control.ConvertIfEarlierVersion = True
            control.PromptForConversion = True
            control.PromptOpenAnotherDatabaseOnError = True
            _lastResult = control.ValidateDataMdb(file)
            Return control
        End Function

        Private _lastResult As Boolean

        Private Shared Function Shown() As List(Of String)
            SyncLock MessageForm.ShownKeys
                Return New List(Of String)(MessageForm.ShownKeys)
            End SyncLock
        End Function

#End Region

        <Fact>
        Public Sub CurrentFileIsAccepted()
            Dim file As String = NewDataFile("current.mdb")
            Assert.Equal(DatabaseStatus.CurrentVersion, New StatusProbe().StatusOf(file))
            Dim control As FenlaBexDataMdbControl = Validate(file)
            Assert.True(_lastResult)
            Assert.Equal(file, control.SourceMdbPath)
            Assert.False(control.Converted)
            Assert.Empty(Shown())
        End Sub

        <Fact>
        Public Sub MissingFileIsRefused()
            Dim file As String = Path.Combine(_folder, "missing.mdb")
            Assert.Equal(DatabaseStatus.FileNotFound, New StatusProbe().StatusOf(file))
            Validate(file)
            Assert.False(_lastResult)
            Assert.Equal(New String() {"noaccessdb", "invaliddb"}, Shown().ToArray())
        End Sub

        <Fact>
        Public Sub FileThatIsNotADataFileIsRefused()
            Dim file As String = Path.Combine(_folder, "letter.mdb")
            System.IO.File.WriteAllText(file, "Dear customer, this is a letter and not a data file at all." & New String("x"c, 200))
            Assert.Equal(DatabaseStatus.NoAccess, New StatusProbe().StatusOf(file))
            Validate(file)
            Assert.False(_lastResult)
            Assert.Equal(New String() {"notaccessdb", "invaliddb"}, Shown().ToArray())
        End Sub

        <Fact>
        Public Sub EmptyControlTableIsRefused()
            Dim file As String = NewDataFile("empty.mdb")
            Execute(file, "DELETE FROM DatabaseControl")
            Assert.Equal(DatabaseStatus.EmptyVersionTable, New StatusProbe().StatusOf(file))
            Validate(file)
            Assert.False(_lastResult)
            Assert.Equal(New String() {"noaccessdb", "invaliddb"}, Shown().ToArray())
        End Sub

        <Fact>
        Public Sub OtherProductsFileIsRefused()
            Dim file As String = NewDataFile("other.mdb")
            Execute(file, "UPDATE DatabaseControl SET DatabaseName = ?", "SomeOtherProduct")
            Assert.Equal(DatabaseStatus.InvalidStructure, New StatusProbe().StatusOf(file))
            Validate(file)
            Assert.False(_lastResult)
            Assert.Equal(New String() {"noaccessdb", "invaliddb"}, Shown().ToArray())
        End Sub

        <Fact>
        Public Sub OlderFileIsConvertedKeepingItsRows()
            Dim file As String = NewDataFile("older.mdb")
            Execute(file, "UPDATE DatabaseControl SET DatabaseVersion = ?", 4.0)
            Execute(file, "INSERT INTO Accounts (AccountCode, Description, AccountGroup, RecordType, BusinessPercent) VALUES (?, ?, ?, ?, ?)", "7777", "Old account", 1, "E", 0.5)
            Execute(file, "INSERT INTO Invoices (Description) VALUES (?)", "Old invoice")
            Assert.Equal(DatabaseStatus.NewStructure, New StatusProbe().StatusOf(file))
            _answers("convertmdb") = MessageFunctionType.Yes

            Dim control As FenlaBexDataMdbControl = Validate(file)

            Assert.True(_lastResult)
            Assert.True(control.Converted)
            Assert.Equal(file, control.SourceMdbPath)
            Assert.Equal(New String() {"convertmdb"}, Shown().ToArray())
            Assert.Equal(DatabaseStatus.CurrentVersion, New StatusProbe().StatusOf(file))
            Assert.Equal(4.1, CDbl(Execute(file, "SELECT DatabaseVersion FROM DatabaseControl")), 3)
            Assert.Equal("Old account", Execute(file, "SELECT Description FROM Accounts WHERE AccountCode = ?", "7777"))
            Assert.Equal(0.5, CDbl(Execute(file, "SELECT BusinessPercent FROM Accounts WHERE AccountCode = ?", "7777")), 3)
            Assert.Equal("Old invoice", Execute(file, "SELECT Description FROM Invoices"))
            Assert.Equal(4.0, CDbl(Execute(file, "SELECT DataVersion FROM BuildInfo")), 3)
            ' The backup beside it is the untouched older file.
            Dim backups() As String = Directory.GetFiles(_folder, "older_*.mdb")
            Assert.Single(backups)
            Assert.Equal(DatabaseStatus.NewStructure, New StatusProbe().StatusOf(backups(0)))
        End Sub

    End Class

End Namespace
