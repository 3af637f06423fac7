Imports System.IO
Imports System.Reflection
Imports FenlaBex.Base
Imports MicroFour.StrataFrame.Messaging
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' What the screen tests share: a folder and a data file of the test's own, opened the way the
    ''' program opens it behind the licence check (AppMain.InitializeDataSources), answers for the
    ''' prompts, and a way to answer the next file dialog.
    ''' </summary>
    Public Class ProgramSession
        Implements IDisposable

        ''' <summary>
        ''' Each session gets a new folder name, so sessions never share data files; Dispose deletes
        ''' the folder.
        ''' </summary>
        Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "fenlabex-" & Guid.NewGuid().ToString("N"))
        ''' <summary>
        ''' Answers to prompts, keyed by message key; any key not found here is answered OK.
        ''' </summary>
        Public ReadOnly Answers As New Dictionary(Of String, MessageFunctionType)
        Private ReadOnly _forms As New List(Of Form)
        ''' <summary>
        ''' Field initializers run before the constructor body, so this holds the path from before
        ''' the session, and Dispose can put it back.
        ''' </summary>
        Private ReadOnly _oldPath As String = BaseSettings.Default.DataMdbFilePath

        ''' <summary>Starts on a new data file in multiple-database mode (or single mode).</summary>
        Public Sub New(Optional ByVal singleMode As Boolean = False)
            Directory.CreateDirectory(Folder)
            ' ShownKeys is shared, so it is cleared and read under the same lock. Clearing it
            ' makes Shown report only prompts raised in this session.
            SyncLock MessageForm.ShownKeys
                MessageForm.ShownKeys.Clear()
            End SyncLock
            MessageForm.TestResponder = Function(key As String) If(Answers.ContainsKey(key), Answers(key), MessageFunctionType.OK)
            ' Multiple-database mode turns accountant mode on and gets a fresh data file; single
            ' mode keeps whatever data file path is already set.
            AppSettings.AccountantMode = Not singleMode
            AppSettings.SingleDatabase = singleMode
            If Not singleMode Then AppSettings.DataMdbFilePath = NewDataFile("data.mdb")
            ' Called last, after the mode and path are set, so the data sources open on that file.
            AppMain.InitializeDataSources()
        End Sub

        ''' <summary>
        ''' Writes the blank data file held in the program's resources under this name in Folder and
        ''' gives back its full path.
        ''' </summary>
        Public Function NewDataFile(ByVal name As String) As String
            Dim file As String = Path.Combine(Folder, name)
            ResourceHelper.WriteEmbeddedResourceFile(AppSettings.BlankMdbFileName, file)
            Return file
        End Function

        ''' <summary>
        ''' The form is kept for disposal at the end and shown modeless; DoEvents lets its load run
        ''' before the test goes on.
        ''' </summary>
        Public Function Open(Of T As Form)(ByVal form As T) As T
            _forms.Add(form)
            form.Show()
            Application.DoEvents()
            Return form
        End Function

        ''' <summary>
        ''' True when a prompt with this key has been shown since the last session started.
        ''' </summary>
        Public Shared Function Shown(ByVal key As String) As Boolean
            SyncLock MessageForm.ShownKeys
                Return MessageForm.ShownKeys.Contains(key)
            End SyncLock
        End Function

        ''' <summary>
        ''' Answers the next file dialogs with the given paths in turn (an empty path cancels one)
        ''' and gives back the name the first suggested; a prompt they raise is answered Yes.
        ''' </summary>
        Public Shared Function AnswerFileDialog(ByVal action As Action, ByVal ParamArray fileNames() As String) As String
            Dim suggested As String = Nothing
            ' Holds the dialogs already answered. Its count also picks the next path, and it stops
            ' a dialog that is still closing on a later tick from being answered twice.
            Dim answered As New List(Of Form)
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each form As Form In Application.OpenForms
                        ' File dialogs and the prompts they raise are modal, so any other form is
                        ' passed over.
                        If Not form.Modal Then Continue For
                        Dim nameBox As Control = FindFileNameBox(form)
                        If nameBox IsNot Nothing AndAlso Not answered.Contains(form) AndAlso answered.Count < fileNames.Length Then
                            If suggested Is Nothing Then suggested = nameBox.Text
                            Dim fileName As String = fileNames(answered.Count)
                            answered.Add(form)
                            If fileName.Length = 0 Then
                                form.DialogResult = DialogResult.Cancel
                            Else
                                nameBox.Text = fileName
                                ' The accept click is posted rather than made here, so it runs
                                ' after this tick handler has returned.
                                form.BeginInvoke(New MethodInvoker(AddressOf CType(form.AcceptButton, Button).PerformClick))
                            End If
                            Return
                        ElseIf nameBox Is Nothing AndAlso suggested IsNot Nothing Then
                            form.DialogResult = DialogResult.Yes
                            Return
                        End If
                    Next
                End Sub
            timer.Start()
            Try
                action()
            Finally
                ' The timer stops even when the action throws, so it does not go on answering
                ' dialogs of later tests.
                timer.Dispose()
            End Try
            Return suggested
        End Function

        ''' <summary>
        ''' Searches the control tree depth first. A file name box is an editable ComboBox of
        ''' exactly that type, and the first one found is returned.
        ''' </summary>
        Private Shared Function FindFileNameBox(ByVal parent As Control) As Control
            For Each child As Control In parent.Controls
                If child.GetType() Is GetType(ComboBox) AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return child
                Dim found As Control = FindFileNameBox(child)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        ''' <summary>A member of a form or control, public or not, by name.</summary>
        Public Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
            ' DeclaredOnly combined with the walk up the base types also finds private members
            ' declared on base classes. The nearest type wins, and on each type a property is
            ' tried before a field.
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly
            Dim type As Type = owner.GetType()
            While type IsNot Nothing
                Dim p As PropertyInfo = type.GetProperty(name, flags)
                If p IsNot Nothing Then Return CType(p.GetValue(owner, Nothing), T)
                Dim f As FieldInfo = type.GetField(name, flags)
                If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
                type = type.BaseType
            End While
            Throw New MissingMemberException(owner.GetType().Name, name)
        End Function

        ''' <summary>Calls a method of the object, public or not, by name.</summary>
        Public Shared Function Invoke(ByVal owner As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
            ' The method is found by name alone, so it must not be overloaded on the type.
            Return owner.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(owner, args)
        End Function

        ''' <summary>Runs a statement on a data file; a SELECT gives its first value.</summary>
        Public Shared Function Execute(ByVal file As String, ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using connection As New Jet.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
                connection.Open()
                Using command As New Jet.OleDb.OleDbCommand(sql, connection)
                    For Each value As Object In values
                        ' Parameters are unnamed and bind to the question marks in order.
                        command.Parameters.Add(New Jet.OleDb.OleDbParameter("", value))
                    Next
                    ' A statement starting with SELECT gives the first column of the first row;
                    ' any other statement gives the count of rows affected.
                    If sql.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then Return command.ExecuteScalar()
                    Return command.ExecuteNonQuery()
                End Using
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            MessageForm.TestResponder = Nothing
            For Each form As Form In _forms
                form.Dispose()
            Next
            MicroFour.StrataFrame.Data.DataLayer.DataSources.Remove("")
            ' Accountant mode is set off rather than back to its earlier value; the data file path
            ' returns to the one from before the session.
            AppSettings.AccountantMode = False
            AppSettings.DataMdbFilePath = _oldPath
            Try
                ' An IOException, such as one from a file still held open, leaves the folder in
                ' the temp folder instead of failing the test.
                Directory.Delete(Folder, True)
            Catch ex As IOException
            End Try
        End Sub
    End Class

End Namespace
