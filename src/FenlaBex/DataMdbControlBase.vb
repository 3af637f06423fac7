' Checks whether an Access .mdb file exists, can be opened, and carries the expected name and
' version in a control table. It converts an older file by copying its data into a fresh blank
' database. ValidateMdb drives the flow: it asks GetDatabaseStatus for a status and shows keyed
' messages. It may loop through OpenFile so the user can pick another file, and it calls
' Conversion for an older version. Conversion needs the derived class to fill ConversionInfo
' through LoadConversionInfo first. Each ConversionMap then becomes an INSERT ... IN statement run
' against a temporary copy of the source, writing into a temporary copy of the blank database,
' which is finally copied over the target path before PostConversion runs. OpenFile and SaveFile
' wrap the file dialogs and store the chosen folder back into AppSettings.
Imports GARDENOR.Library
Imports FenlaBex.Base
Imports System.IO
Imports Jet.OleDb
Imports MicroFour.StrataFrame.Messaging

Namespace FenlaBex
''' <summary>
''' Derived classes supply the two abstract steps of a conversion: filling ConversionInfo with maps
''' before any file is touched, and any work after the converted file has been written.
''' </summary>
Public MustInherit Class DataMdbControlBase

    ' This base class provides the following functionality:
    '   1.  Determine if a mdb is available or doesn't exist
    '   2.  Determine if the mdb is at the current version in FenlaBex.Base.AppSettings.DatabaseVersion
    '   3.  Convert the specified mdb to the current version.


    ' instance variables for properties
    Private _sourcemdb As String = ""
    Private _destmdb As String = ""
    Private _convert As Boolean
    Private _promptforconversion As Boolean
    Private _promptothermdb As Boolean
    ''' <summary>
    ''' Set to True only when ValidateMdb converts a file successfully, and never reset in this
    ''' class; exposed through Converted.
    ''' </summary>
    Private _alreadyconverted As Boolean = False
    ''' <summary>
    ''' Reset to zero at the start of every pass of the ValidateMdb loop.
    ''' </summary>
    Private _version As Decimal
    Private _blankversion As Decimal
    Private _mdbinfo As DataMdbControlInfo

    ''' <summary>
    ''' Starts as an empty collection, so a conversion with no maps runs no statements and simply
    ''' copies the blank database over the target.
    ''' </summary>
    Private _conversioninfo As Collection = New Collection

    ''' <summary>
    ''' Returning False makes Conversion return False before any temporary file, backup or copy is
    ''' made.
    ''' </summary>
    Protected MustOverride Function LoadConversionInfo() As Boolean
    ''' <summary>
    ''' Its result becomes Conversion's result, but it runs only after the converted file has
    ''' already replaced the target path.
    ''' </summary>
    Protected MustOverride Function PostConversion() As Boolean

    ''' <summary>
    ''' Copies data straight from sourceMdb into destMdb, using the same per-map statements as
    ''' Conversion but with no temporary copies or backup. It returns True only after every
    ''' statement has run; any exception is rethrown, so callers see either True or an exception.
    ''' </summary>
    Protected Function CopyTableData(ByVal sourceMdb As String, ByVal destMdb As String) As Boolean
        Dim retArgument As Boolean
        Try
            Dim sourceConnectionstringBuilder As New OleDbConnectionStringBuilder

            ' Opens the source through Jet 4.0 with the workgroup file from
            ' AppSettings.MdwFilePath and a password produced by Common.SimpleCrypt; Share Deny
            ' None lets other connections keep the file open.
            sourceConnectionstringBuilder.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + sourceMdb
            sourceConnectionstringBuilder.Add("Mode", "Share Deny None")
            sourceConnectionstringBuilder.Add("Jet OLEDB:System database", AppSettings.MdwFilePath)
            sourceConnectionstringBuilder.Add("User ID", "<mdw-user-id>")
            sourceConnectionstringBuilder.Add("Jet OLEDB:Database Password", Common.SimpleCrypt(AppSettings.MdwPid))
            sourceConnectionstringBuilder.Add("Persist Security Info", 1)
            Using sourceDataConnection As New OleDbConnection(sourceConnectionstringBuilder.ConnectionString)
            sourceDataConnection.Open()

            Dim strSQL As String = ""
            For Each map As ConversionMap In ConversionInfo()

                ' A CommonMappingTable takes priority over InsertSql and SelectSql. For table T
                ' the statement reads "INSERT INTO ALL T IN <quoted destMdb> SELECT * FROM T", so
                ' Jet writes into the other file while reading through this connection.
                If map.CommonMappingTable.Length > 0 Then
                    Dim theTable As String = map.CommonMappingTable
                    strSQL = "INSERT INTO ALL " + theTable + " IN " +
                        Common.Quotes(destMdb, Common.DatabaseTypes.Access) + " SELECT * FROM " + theTable
                ElseIf map.InsertSql.Length > 0 And map.SelectSql.Length > 0 Then
                    strSQL = map.InsertSql & " IN " +
                        Common.Quotes(destMdb, Common.DatabaseTypes.Access) + " " + map.SelectSql
                End If
                Dim selCmd As OleDbCommand = New OleDbCommand(strSQL, sourceDataConnection)
                ' Statements run in collection order, so if one fails, the inserts already
                ' executed stay in destMdb.
                Dim rowsAffected As Integer = selCmd.ExecuteNonQuery()
            Next
            End Using
            retArgument = True


        Catch ex As Exception
            Throw
        End Try

        Return retArgument

    End Function

    ''' <summary>
    ''' Returns True once a path, either the one passed in or one the user picks later, is at the
    ''' current version or has been converted. _sourcemdb is set to that accepted path. An empty
    ''' path shows the needmdbname message and returns False at once.
    ''' </summary>
    Protected Function ValidateMdb(ByVal testFilePath As String) As Boolean
        Dim bLoop As Boolean
        If testFilePath.Length = 0 Then
            Dim msg As MessageFunctionType = MessageForm.ShowMessageByKey("needmdbname")
            Return False
        End If
        ' Read once before the loop; it decides whether the error statuses offer the user another
        ' file or quit straight away.
        Dim bPromptOpenAnotherMdb As Boolean = Me.PromptOpenAnotherDatabaseOnError
        Try
            ' Each pass examines one path. The loop repeats only when the user agrees to choose
            ' another file, or declines a conversion, and then picks a file in the dialog.
            Do
                bLoop = False
                Dim bConverted As Boolean = False
                Dim bQuit As Boolean = False
                _version = 0.0
                Dim dbinfo As DataMdbControlInfo = Me.GetDatabaseStatus(testFilePath)

                ' A file already at the current version is accepted with no message and no
                ' conversion.
                If dbinfo.Status = FenlaBex.Base.DatabaseStatus.CurrentVersion Then
                    _sourcemdb = testFilePath
                    Return True
                End If

                Select Case dbinfo.Status
                    ' The error statuses all follow one pattern: if prompting is allowed and the
                    ' user answers Yes, go to the file dialog; otherwise show invaliddb and return
                    ' False.
                    Case DatabaseStatus.NoAccess
                        If bPromptOpenAnotherMdb Then
                            Dim response As MessageFunctionType = MessageForm.ShowMessageByKey("notaccessdb", New Object() {testFilePath})
                            If response = MessageFunctionType.Yes Then
                                bLoop = True
                            End If
                        End If
                        If bLoop = False Then
                            Dim msg As MessageFunctionType = MessageForm.ShowMessageByKey("invaliddb", New Object() {testFilePath})
                            bQuit = True
                        End If
                    Case DatabaseStatus.FileNotFound
                        If bPromptOpenAnotherMdb Then
                            Dim response As MessageFunctionType = MessageForm.ShowMessageByKey("noaccessdb", New Object() {testFilePath})
                            If response = MessageFunctionType.Yes Then
                                bLoop = True
                            End If
                        End If
                        If bLoop = False Then
                            Dim msg As MessageFunctionType = MessageForm.ShowMessageByKey("invaliddb", New Object() {testFilePath})
                            bQuit = True
                        End If
                    Case DatabaseStatus.DataInUse
                        If bPromptOpenAnotherMdb Then
                            Dim response As MessageFunctionType = MessageForm.ShowMessageByKey("inusedb", New Object() {testFilePath})
                            If response = MessageFunctionType.Yes Then
                                bLoop = True
                            End If
                        End If
                        If bLoop = False Then
                            Dim msg As MessageFunctionType = MessageForm.ShowMessageByKey("invaliddb", New Object() {testFilePath})
                            bQuit = True
                        End If
                    Case DatabaseStatus.EmptyVersionTable
                        If bPromptOpenAnotherMdb Then
                            Dim response As MessageFunctionType = MessageForm.ShowMessageByKey("noaccessdb", New Object() {testFilePath})
                            If response = MessageFunctionType.Yes Then
                                bLoop = True
                            End If
                        End If
                        If bLoop = False Then
                            Dim msg As MessageFunctionType = MessageForm.ShowMessageByKey("invaliddb", New Object() {testFilePath})
                            bQuit = True
                        End If
                    Case DatabaseStatus.NewStructure
                        ' The backup name is built before prompting so the convertmdb message can
                        ' show it alongside the file being converted.
                        Dim backupres As String = CreateBackupFileName(testFilePath)
                        If _promptforconversion Then
                            If MessageForm.ShowMessageByKey("convertmdb", New Object() {backupres, testFilePath}) = MessageFunctionType.Yes Then
                                ' Lets the window process pending messages after the prompt closes
                                ' and before the long-running conversion starts.
                                Application.DoEvents()
                                bConverted = True
                            End If
                        Else
                            ' With prompting off, an older file is converted without asking.
                            bConverted = True
                        End If
                        If bConverted = True Then

                            ' check to make sure that there is a blank mdb file to work with
                            If File.Exists(AppSettings.BlankMdbFilePath) = False Then
                                ' The blank database is written from an embedded resource only
                                ' when no file exists at BlankMdbFilePath.
                                Dim res As Boolean = ResourceHelper.WriteEmbeddedResourceFile(AppSettings.BlankMdbFileName, AppSettings.BlankMdbFilePath)
                            End If
                            dbinfo.SourceMdbPath = testFilePath
                            ' Source and converted paths are the same, so the conversion
                            ' overwrites the original file in place; Conversion copies it to
                            ' BackupFilePath first.
                            dbinfo.ConvertedMdbPath = testFilePath
                            dbinfo.BlankMdbPath = AppSettings.BlankMdbFilePath
                            dbinfo.BackupFilePath = backupres
                            ' A False from Conversion ends validation without offering another
                            ' file; exceptions from it propagate to the caller.
                            If Me.Conversion(dbinfo) Then
                                _sourcemdb = testFilePath
                                _alreadyconverted = True
                                Return True
                            Else
                                Return False
                            End If
                        Else
                            ' Declining the conversion sends the user to the file dialog rather
                            ' than quitting, whatever PromptOpenAnotherDatabaseOnError is set to.
                            backupres = ""
                            bLoop = True
                        End If
                    Case DatabaseStatus.InvalidStructure
                        If bPromptOpenAnotherMdb Then
                            Dim response As MessageFunctionType = MessageForm.ShowMessageByKey("noaccessdb", New Object() {testFilePath})
                            If response = MessageFunctionType.Yes Then
                                bLoop = True
                            End If
                        End If
                        If bLoop = False Then
                            Dim msg As MessageFunctionType = MessageForm.ShowMessageByKey("invaliddb", New Object() {testFilePath})
                            bQuit = True
                        End If
                    Case Else
                        ' Any status without its own case returns False with no message.
                        Return False
                End Select
                If bQuit = True Then Return False
                If bLoop Then
                    ' A cancelled dialog yields an empty string, which ends validation with False.
                    Dim newfilepath As String = Me.OpenFile(FenlaBex.Base.FileType.DataMdb)
                    If newfilepath.Length > 0 Then
                        testFilePath = newfilepath
                    Else
                        Return False
                    End If
                End If
            Loop Until bLoop = False
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Fills in the default folder, filter and title for the given file type, leaving any non-empty
    ''' argument as passed. For other file types only the folder gets a default. After OK, the
    ''' chosen file's folder is stored in AppSettings for DataMdb and BackupMdb, so the next dialog
    ''' of that kind opens there. Returns "" on cancel.
    ''' </summary>
    Public Function OpenFile(ByVal fileType As FenlaBex.Base.FileType, Optional ByVal filter As String = "",
                             Optional ByVal title As String = "", Optional ByVal defaultfolder As String = "") As String
        Dim ofd As New OpenFileDialog
        Dim sDefaultFolder As String = defaultfolder
        Select Case fileType
            Case FenlaBex.Base.FileType.DataMdb
                If defaultfolder.Length = 0 Then sDefaultFolder = FenlaBex.Base.AppSettings.DefaultFileOpenFolder
                If filter.Length = 0 Then filter = "Access Database (*.mdb)|*.mdb"
                If title.Length = 0 Then title = "Select Database"
            Case FenlaBex.Base.FileType.BackupMdb
                If defaultfolder.Length = 0 Then sDefaultFolder = FenlaBex.Base.AppSettings.DefaultBackupOpenFolder
                If filter.Length = 0 Then filter = "Backup Database (*.mdb)|*.mdb"
                If title.Length = 0 Then title = "Select Backup Database"
            Case Else
                If defaultfolder.Length = 0 Then sDefaultFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End Select

        ofd.InitialDirectory = sDefaultFolder
        ofd.Filter = filter
        ofd.FilterIndex = 1
        ofd.Title = title
        Dim res As DialogResult = ofd.ShowDialog()
        ' Lets the form repaint the area the dialog covered before the caller goes on.
        Application.DoEvents()
        If res = DialogResult.OK Then
            Select Case fileType
                Case FenlaBex.Base.FileType.DataMdb
                    FenlaBex.Base.AppSettings.DefaultFileOpenFolder = System.IO.Path.GetDirectoryName(ofd.FileName)
                Case FenlaBex.Base.FileType.BackupMdb
                    FenlaBex.Base.AppSettings.DefaultBackupOpenFolder = System.IO.Path.GetDirectoryName(ofd.FileName)
            End Select
            Return ofd.FileName
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Mirrors OpenFile for saving. Other file types default to a .bak filter and a generic title.
    ''' FileToSave preselects the file name only when it is non-empty, and overwritePrompt is passed
    ''' straight to the dialog. Returns "" on cancel.
    ''' </summary>
    Public Function SaveFile(ByVal fileType As FenlaBex.Base.FileType, Optional ByVal filter As String = "",
                             Optional ByVal title As String = "", Optional ByVal FileToSave As String = "",
                             Optional ByVal defaultfolder As String = "", Optional ByVal overwritePrompt As Boolean = True) As String
        Dim sfd As New SaveFileDialog
        Select Case fileType
            Case FenlaBex.Base.FileType.DataMdb
                If defaultfolder.Length = 0 Then defaultfolder = FenlaBex.Base.AppSettings.DefaultFileOpenFolder
                If filter.Length = 0 Then filter = "Access Database (*.mdb)|*.mdb"
                If title.Length = 0 Then title = "Save Database As"
            Case FenlaBex.Base.FileType.BackupMdb
                If defaultfolder.Length = 0 Then defaultfolder = FenlaBex.Base.AppSettings.DefaultBackupOpenFolder
                If filter.Length = 0 Then filter = "Backup Database (*.mdb)|*.mdb"
                If title.Length = 0 Then title = "Save Backup Database As"
            Case Else
                If defaultfolder.Length = 0 Then defaultfolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                If filter.Length = 0 Then filter = "BAK Files (*.bak)|*.bak"
                If title.Length = 0 Then title = "Save File As"
        End Select

        With sfd
            .InitialDirectory = defaultfolder
            .Filter = filter
            .FilterIndex = 1
            .Title = title
            .OverwritePrompt = overwritePrompt
            If FileToSave.Length > 0 Then
                .FileName = FileToSave
            End If
        End With

        Dim res As DialogResult = sfd.ShowDialog()
        Application.DoEvents()
        If res = DialogResult.OK Then
            Select Case fileType
                Case FenlaBex.Base.FileType.DataMdb
                    FenlaBex.Base.AppSettings.DefaultFileOpenFolder = System.IO.Path.GetDirectoryName(sfd.FileName)
                Case FenlaBex.Base.FileType.BackupMdb
                    FenlaBex.Base.AppSettings.DefaultBackupOpenFolder = System.IO.Path.GetDirectoryName(sfd.FileName)
            End Select
            Return sfd.FileName
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Converts the configured data mdb in place. No backup copy is made because BackupFilePath is
    ''' left unset, and the returned result is not used.
    ''' </summary>
    Protected Sub ConvertDefaultDataMdb()
        Dim mdbinfo As New DataMdbControlInfo

        ' check to make sure that there is a blank mdb file to work with
        If File.Exists(AppSettings.BlankMdbFilePath) = False Then
            Dim res As Boolean = ResourceHelper.WriteEmbeddedResourceFile(AppSettings.BlankMdbFileName, AppSettings.BlankMdbFilePath)
        End If

        mdbinfo.SourceMdbPath = AppSettings.DataMdbFilePath
        mdbinfo.ConvertedMdbPath = AppSettings.DataMdbFilePath
        mdbinfo.BlankMdbPath = AppSettings.BlankMdbFilePath
        Dim cres As Boolean = Conversion(mdbinfo)
    End Sub

    ''' <summary>
    ''' The order of steps keeps the original intact until the very end. It loads the maps, copies
    ''' source and blank to temp files, and backs up the original. It then runs the map statements
    ''' from the temp source into the temp blank, and only then copies the filled blank over
    ''' ConvertedMdbPath. An empty path in any of the three required members throws
    ''' ArgumentNullException before anything else happens.
    ''' </summary>
    Protected Function Conversion(ByVal sourceMdbInfo As DataMdbControlInfo) As Boolean
        If sourceMdbInfo.BlankMdbPath.Length = 0 Then Throw New ArgumentNullException("sourceMdbInfo.BlankMdbPath")
        If sourceMdbInfo.ConvertedMdbPath.Length = 0 Then Throw New ArgumentNullException("sourceMdbInfo.ConvertedMdbPath")
        If sourceMdbInfo.SourceMdbPath.Length = 0 Then Throw New ArgumentNullException("sourceMdbInfo.SourceMdbPath")


        Dim sourceFilePathTemp As String = ""
        Dim blankFilePathTemp As String = ""
        Dim bSuccess As Boolean
        Try
            ' first, load the collection of conversion map information. Since it is stored in the database it is best to do this
            ' before copying the databases and leave the source mdb untouched as much as possible
            bSuccess = LoadConversionInfo()
            If Not bSuccess Then Return False

            ' get a temp file name from the temp folder
            sourceFilePathTemp = Path.GetTempFileName
            blankFilePathTemp = Path.GetTempFileName

            ' copy the source mdb and blank mdb each to temp files to preserve the original in case a conversion error happens
            File.Copy(sourceMdbInfo.SourceMdbPath, sourceFilePathTemp, True)
            File.Copy(sourceMdbInfo.BlankMdbPath, blankFilePathTemp, True)

            ' backup the source mdb if need be
            If String.IsNullOrEmpty(sourceMdbInfo.BackupFilePath) = False Then
                ' The backup is taken from the untouched original and replaces any file already at
                ' that path.
                File.Copy(sourceMdbInfo.SourceMdbPath, sourceMdbInfo.BackupFilePath, True)
            End If

            Dim sourceConnectionstringBuilder As New OleDbConnectionStringBuilder

            ' Reads from the temporary copy, so the original is not opened or locked during the
            ' inserts.
            sourceConnectionstringBuilder.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + sourceFilePathTemp
            sourceConnectionstringBuilder.Add("Mode", "Share Deny None")
            sourceConnectionstringBuilder.Add("Jet OLEDB:System database", AppSettings.MdwFilePath)
            sourceConnectionstringBuilder.Add("User ID", "<mdw-user-id>")
            sourceConnectionstringBuilder.Add("Jet OLEDB:Database Password", Common.SimpleCrypt(AppSettings.MdwPid))
            sourceConnectionstringBuilder.Add("Persist Security Info", 1)
            Using sourceDataConnection As New OleDbConnection(sourceConnectionstringBuilder.ConnectionString)
            sourceDataConnection.Open()

            Dim strSQL As String = ""
            For Each map As ConversionMap In ConversionInfo()
                ' Same statement building as CopyTableData, except the target of every IN clause
                ' is the temporary blank copy.
                If map.CommonMappingTable.Length > 0 Then
                    Dim theTable As String = map.CommonMappingTable
                    strSQL = "INSERT INTO ALL " + theTable + " IN " +
                        Common.Quotes(blankFilePathTemp, Common.DatabaseTypes.Access) + " SELECT * FROM " + theTable
                ElseIf map.InsertSql.Length > 0 And map.SelectSql.Length > 0 Then
                    strSQL = map.InsertSql & " IN " +
                        Common.Quotes(blankFilePathTemp, Common.DatabaseTypes.Access) + " " + map.SelectSql
                End If
                Dim selCmd As OleDbCommand = New OleDbCommand(strSQL, sourceDataConnection)
                Dim rowsAffected As Integer = selCmd.ExecuteNonQuery()
            Next
            ' The connection, which also wrote into blankFilePathTemp through the IN clauses, is
            ' closed before that file is copied to the target.
            sourceDataConnection.Dispose()
            End Using
            ' copy the updated blank mdb to the converted destMdb
            File.Copy(blankFilePathTemp, sourceMdbInfo.ConvertedMdbPath, True)
            ' A False here still leaves the converted file in place at ConvertedMdbPath, with any
            ' backup beside it.
            bSuccess = PostConversion()

            Return bSuccess

        Catch ex As Exception
            Throw
        Finally
            ' clean up
            If sourceFilePathTemp.Length > 0 Then
                If File.Exists(sourceFilePathTemp) Then File.Delete(sourceFilePathTemp)
            End If
            If blankFilePathTemp.Length > 0 Then
                If File.Exists(blankFilePathTemp) Then File.Delete(blankFilePathTemp)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Starts from NoAccess and throws when the path is empty. A missing file gives FileNotFound
    ''' and a missing control table gives InvalidStructure. A table with no rows gives
    ''' EmptyVersionTable. A missing name field or a name other than DatabaseVersionName gives
    ''' InvalidStructure. Otherwise the stored version is compared with AppSettings.DatabaseVersion:
    ''' with 2.3 required, a stored 2.1 gives NewStructure and 2.3 or above gives CurrentVersion.
    ''' DataInUse is never set here.
    ''' </summary>
    Protected Function GetDatabaseStatus(ByVal databasePath As String) As DataMdbControlInfo
        Dim ret As New DataMdbControlInfo
        ret.Status = DatabaseStatus.NoAccess
        ret.DatabaseName = ""
        ret.DatabaseVersion = 0D
        If databasePath.Length = 0 Then Throw New ApplicationException("databasePath is a required parameter.")

        If File.Exists(databasePath) = False Then
            ' file does not exist
            ret.Status = DatabaseStatus.FileNotFound
            Return ret
        End If

        ' Uses AppSettings.DataConnectionString as a template and replaces only its Data Source
        ' with databasePath.
        Dim connectionString As String = CreateOleDbConnectionString(databasePath, AppSettings.DataConnectionString)

        ' Check the default version table in Access
        Using dataConnection As New OleDbConnection(connectionString)
            Try
                dataConnection.Open()
                Dim controlTable As String = AppSettings.DatabaseControlTable

                ' The TABLES schema lists every table in the file, so the control table can be
                ' checked before any query against it could fail.
                Dim dataTableSchema As DataTable = dataConnection.GetSchema("TABLES")
                If TableExists(controlTable, dataTableSchema) = True Then
                    Dim selCmd As OleDbCommand = New OleDbCommand("SELECT * FROM " + AppSettings.DatabaseControlTable, dataConnection)
                    Dim dataReader As OleDbDataReader = selCmd.ExecuteReader()
                    ' Moves to the first record; only that record's name and version are examined.
                    Dim retCode As Boolean = dataReader.Read()

                    If dataReader.HasRows Then
                        Dim schemaInfo As DataTable = dataConnection.GetSchema("COLUMNS")
                        ' Only the name field is looked up in the COLUMNS schema before values are
                        ' read from the record.
                        If FieldExists(AppSettings.DatabaseControlNameField, controlTable, schemaInfo) = True Then
                            ' all the required fields were found. Now get the version id number
                            ret.DatabaseName = dataReader(AppSettings.DatabaseControlNameField).ToString
                            ' The comparison ignores case, so "Data" and "DATA" both match.
                            If String.Compare(ret.DatabaseName, AppSettings.DatabaseVersionName, True) = 0 Then
                                ' do versioning and name check before continuing
                                ret.DatabaseVersion = Common.NullSafeDouble(dataReader(AppSettings.DatabaseControlVersionField), -1.0)
                                If ret.DatabaseVersion >= AppSettings.DatabaseVersion Then
                                    ret.Status = DatabaseStatus.CurrentVersion
                                Else
                                    ret.Status = DatabaseStatus.NewStructure
                                End If
                            Else
                                ret.Status = DatabaseStatus.InvalidStructure
                            End If
                        Else
                            ' database version record did not have all the required fields
                            ' may indicate the table's structure has changed but the record is the same
                            ret.Status = DatabaseStatus.InvalidStructure
                        End If
                    Else
                        ' database version record was not found. 
                        ret.Status = DatabaseStatus.EmptyVersionTable
                    End If
                Else
                    ' database version table was not found or was found and renamed.
                    ' Both are assume to mean the table's structure has changed.
                    ret.Status = DatabaseStatus.InvalidStructure
                End If
            Catch ex As OleDbException
                ' indicates a network error of some kind 95% of the time.
                ret.Status = DatabaseStatus.NoAccess
            Catch ex As Exception
                Throw
            End Try
            Return ret
        End Using
    End Function

    ' Determine the existance of a table structure through the passed data table schema data structure. Returns true if schema data contains the table
    Private Function TableExists(tableName As String, ByVal schemaInfo As DataTable) As Boolean
        ' Rows are filtered to TABLE_TYPE 'TABLE', so views and system tables never match. Any
        ' error counts as not found.
        Try
            ' DefaultView belongs to the DataTable, so the filter and sort set here remain on it
            ' afterwards. Find searches the Sort column, which is why Sort must be TABLE_NAME.
            Dim view As DataView = schemaInfo.DefaultView
            view.RowFilter = "TABLE_TYPE=" + Common.sq("TABLE")
            view.Sort = "TABLE_NAME"
            If view.Find(tableName) > -1 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Determine the existance of a field in a table through the passed data table schema data structure. Returns true if schema data contains the table.field.
    Private Function FieldExists(fieldName As String, tableName As String, ByVal schemaInfo As DataTable) As Boolean
        Try
            Dim view As DataView = schemaInfo.DefaultView
            view.RowFilter = "TABLE_NAME=" + Common.sq(tableName)
            view.Sort = "COLUMN_NAME"
            If view.Find(fieldName) > -1 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts a timestamp formatted with AppSettings.BackupDateFormat between the file name and
    ''' its extension, keeping the same folder. For example, D:\x\data.mdb becomes
    ''' D:\x\data&lt;stamp&gt;.mdb.
    ''' </summary>
    Private Function CreateBackupFileName(ByVal sourcepath As String) As String
        Dim strOutput As String = System.DateTime.Now.ToString(AppSettings.BackupDateFormat)
        Dim tempfileame As String = Path.GetFileNameWithoutExtension(sourcepath)
        Dim tempfolder As String = Path.GetDirectoryName(sourcepath)
        Dim tempext As String = Path.GetExtension(sourcepath)
        tempfileame = tempfileame + strOutput + tempext
        Return Path.Combine(tempfolder, tempfileame)
    End Function

    Private Function CreateOleDbConnectionString(ByVal dataBaseFilePath As String, ByVal oleDbConnectionString As String) As String

        Dim oleDbConnectionStringBuilder As New OleDbConnectionStringBuilder()
        oleDbConnectionStringBuilder.ConnectionString = oleDbConnectionString
        ' Removing first means a Data Source already in the template is replaced rather than
        ' duplicated, while all other keys are kept.
        oleDbConnectionStringBuilder.Remove("Data Source")
        oleDbConnectionStringBuilder.Add("Data Source", dataBaseFilePath)
        Return oleDbConnectionStringBuilder.ConnectionString
    End Function


    ''' <summary>
    ''' True after ValidateMdb has converted a file during this object's lifetime.
    ''' </summary>
    Public ReadOnly Property Converted() As Boolean
        Get
            Return _alreadyconverted
        End Get
    End Property


    ' Public properties for the interface into the class

    ' Path to the original mdb file to process
    Public ReadOnly Property SourceMdbPath() As String
        Get
            Return _sourcemdb
        End Get
    End Property

    ' Path to the destination mdb 
    Public Property DestinationMdbPath() As String
        Get
            Return _destmdb
        End Get
        Set(ByVal value As String)
            _destmdb = value
        End Set
    End Property

    Public Property ConvertIfEarlierVersion() As Boolean
        Get
            Return _convert
        End Get
        Set(ByVal value As Boolean)
            _convert = value
        End Set
    End Property

    ' When set to True you can choose to convert when a DB exists but its
    ' structure is for an older version than specified in FenlaBex.Base.AppSettings.DatabaseVersion
    Public Property PromptForConversion() As Boolean
        Get
            Return _promptforconversion
        End Get
        Set(ByVal value As Boolean)
            _promptforconversion = value
        End Set
    End Property


    ' If there is an error opening a database, prompt to open another
    Public Property PromptOpenAnotherDatabaseOnError() As Boolean
        Get
            Return _promptothermdb
        End Get
        Set(ByVal value As Boolean)
            _promptothermdb = value
        End Set
    End Property

    ''' <summary>
    ''' Derived classes may replace the whole collection. Both CopyTableData and Conversion iterate
    ''' it as ConversionMap items, so an item of any other type throws an InvalidCastException in
    ''' the For Each.
    ''' </summary>
    Protected Property ConversionInfo() As Collection
        Get
            Return _conversioninfo
        End Get
        Set(ByVal value As Collection)
            _conversioninfo = value
        End Set
    End Property


End Class
End Namespace
