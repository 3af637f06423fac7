Imports System.IO
Imports System.Reflection
Imports FenlaBex.Base
Imports Licensing
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' The program as a whole: the data file opened at the start, the Help menu and the ways out.
    ''' </summary>
    Public Class ProgramTests

        <Fact>
        Public Sub StartOpensTheOwnFileInSingleModeAndTheLastOrAChosenFileInMultipleMode()
            Using session As New ProgramSession()
                ' Multiple mode: the file of the last run.
                Assert.Contains(AppSettings.DataMdbFilePath, DataLayer.DataSources("").ConnectionString)

                ' Its file gone: the user is asked for another one, which is opened and kept.
                Dim chosen As String = session.NewDataFile("chosen.mdb")
                AppSettings.DataMdbFilePath = Path.Combine(session.Folder, "gone.mdb")
                session.Answers("noaccessdb") = MessageFunctionType.Yes
                ProgramSession.AnswerFileDialog(AddressOf AppMain.InitializeDataSources, chosen)
                Assert.True(ProgramSession.Shown("noaccessdb"))
                Assert.Equal(chosen, AppSettings.DataMdbFilePath)
                Assert.Contains(chosen, DataLayer.DataSources("").ConnectionString)

                ' Single mode with the program's own file refused: the file the user picks is opened.
                AppSettings.AccountantMode = False
                AppSettings.SingleDatabase = True
                AppSettings.DataMdbFilePath = ""
                File.WriteAllText(AppSettings.DefaultMdbFilePath, "not a data file")
                session.Answers("notaccessdb") = MessageFunctionType.Yes
                Try
                    ProgramSession.AnswerFileDialog(AddressOf AppMain.InitializeDataSources, chosen)
                    Assert.Contains(chosen, DataLayer.DataSources("").ConnectionString)

                    ' As Main leaves it (the stored path cleared): the program's own file, written
                    ' from the template when it is missing.
                    File.Delete(AppSettings.DefaultMdbFilePath)
                    AppSettings.DataMdbFilePath = ""
                    AppMain.InitializeDataSources()
                    Assert.True(File.Exists(AppSettings.DefaultMdbFilePath))
                    Assert.Equal(AppSettings.DefaultMdbFilePath, AppSettings.DataMdbFilePath)
                    Assert.Contains(AppSettings.DefaultMdbFilePath, DataLayer.DataSources("").ConnectionString)
                Finally
                    AppSettings.SingleDatabase = False
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub HelpMenuGoesWithoutAHelpFileShowsTheAboutBoxAndChecksTheLicenceWithoutClosing()
            Using session As New ProgramSession()
                Dim main As MainForm = session.Open(New MainForm())
                ' No help file exists: contents, index, search and F1 show nothing and do not fail.
                main.HelpContentsMenuItem.PerformClick()
                main.HelpIndexMenuItem.PerformClick()
                main.HelpSearchMenuItem.PerformClick()
                GetType(Control).GetMethod("OnHelpRequested", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main, New Object() {New HelpEventArgs(Point.Empty)})

                Dim shownPath As String = Nothing
                Dim timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        Dim about As AboutBox = Application.OpenForms.OfType(Of AboutBox)().FirstOrDefault()
                        If about Is Nothing OrElse Not about.Visible Then Return
                        timer.Stop()
                        shownPath = about.uxDatabasePath.Text
                        about.Close()
                    End Sub
                timer.Start()
                main.HelpAboutMenuItem.PerformClick()
                timer.Dispose()
                Assert.Equal(AppSettings.DataMdbFilePath, shownPath)

                ' Help > License offers the activation dialog; its refusal leaves the program open.
                Dim purchaseLink As Boolean? = Nothing
                LicenseActivationDialog.TestResponder =
                    Function(d As LicenseActivationDialog)
                        purchaseLink = d.ShowPurchaseLink
                        Return DialogResult.Cancel
                    End Function
                Try
                    main.HelpLicenseMenuItem.PerformClick()
                Finally
                    LicenseActivationDialog.TestResponder = Nothing
                End Try
                Assert.True(purchaseLink)
                Assert.True(main.Visible)
            End Using
        End Sub

        <Fact>
        Public Sub ExitButtonAndFileExitCloseTheProgramWhenTheUserSaysSo()
            Using session As New ProgramSession()
                Dim main As MainForm = session.Open(New MainForm())
                session.Answers("MBtSC") = MessageFunctionType.No
                main.MainFormButtons1.uxButtonExit.PerformClick()
                Assert.True(ProgramSession.Shown("MBtSC"))
                Assert.True(main.Visible)

                session.Answers("MBtSC") = MessageFunctionType.Cancel
                main.FileExitMenuItem.PerformClick()
                Assert.False(main.Visible)
            End Using
        End Sub

    End Class

End Namespace
