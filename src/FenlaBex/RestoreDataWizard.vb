' Restores the data database from a backup file the user picks, by copying that file over the
' configured database or to a new facility database beside it. The backup path lives in one field.
' It is set by browsing or by typing into the text box, and it is checked before the wizard moves
' to the finish page. On finish it is validated as a data database and then copied. Afterwards the
' owning main form registers the new data source. The owner is captured when the welcome page
' loads, so the wizard must be shown with a MainForm owner.
Imports System.ComponentModel
Imports System.IO

Imports MicroFour.StrataFrame
Imports MicroFour.StrataFrame.Nullable
Imports MicroFour.StrataFrame.Tools
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Data.Configuration
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.Reflection
Imports MicroFour.StrataFrame.UI.Windows.Forms

Imports MFPI.Library.Messaging
Imports FenlaBex
Imports FenlaBex.Base
Imports FenlaBex.Business


Namespace FenlaBex
Public Class RestoreDataWizard
    Inherits StandardForm


    ''' <summary>
    ''' Set from Owner on welcome page load; the backup button and Finish both call into it, so it
    ''' must be assigned before either runs.
    ''' </summary>
    Private mMainForm As MainForm
    ''' <summary>
    ''' An empty value means no backup chosen, and navigation to the finish page is refused.
    ''' </summary>
    Private mBackupPath As String = String.Empty

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region " FINISH the ACC WIZARD "

    Private Sub WizardControl1_FinishClicked() Handles WizardControl1.FinishClicked


        Try
            Dim dataMdbControl As New FenlaBexDataMdbControl
            ' Validation runs without prompts: an older format is converted without asking, and no
            ' other database is offered on error.
            dataMdbControl.ConvertIfEarlierVersion = True
            dataMdbControl.PromptForConversion = False
            dataMdbControl.PromptOpenAnotherDatabaseOnError = False
            Dim mdbFile As String = String.Empty

            ' If validation fails, mdbFile stays empty and the no-file message below is shown.
            If dataMdbControl.ValidateDataMdb(mBackupPath) Then
                If AppSettings.SingleDatabase Then
                    mdbFile = AppSettings.DataMdbFilePath
                Else
                    ' For example, a backup at C:\b\x.bak targets C:\b\x with the facility
                    ' extension in the same folder.
                    mdbFile = Path.ChangeExtension(mBackupPath, ConstKeys.FACILITY_MDB_EXTENSION)
                    If File.Exists(mdbFile) Then
                        ShowMessageByKey(MsgKeys.UI_FILE_ALREADY_XXXXXX, mdbFile)
                        ' An empty name returned here takes the no-file branch below.
                        mdbFile = dataMdbControl.SaveFile(FileType.FacilityMdb, "", "", mdbFile, "", True)
                    End If
                End If
            End If

            If mdbFile.Length > 0 Then
                ' Overwrites the target, then stores it as the data path before registration so
                ' the main form opens the restored copy.
                File.Copy(mBackupPath, mdbFile, True)
                AppSettings.DataMdbFilePath = mdbFile
                mMainForm.RegisterDataSource(dataMdbControl)
                If AppSettings.SingleDatabase Then
                    ShowMessageByKey(MsgKeys.UI_RESTORED_FROM_XXXX, mBackupPath)
                Else
                    ShowMessageByKey(MsgKeys.UI_RESTORED_FROM_XXXX_TO_YYYY, mBackupPath, mdbFile)
                End If
            Else
                ShowMessageByKey(MsgKeys.UI_NO_SELECTED_FILE_XXXXX, mBackupPath)
            End If
            ' Reached even when nothing was copied; only an exception leaves the dialog open.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageForm.ShowMessageByKey(Tools.Common.GetEnumDisplayValue(ErrorCodes.UnexpectedError), "Copy error.  " & ex.Message)
        End Try

    End Sub
#End Region

#Region " SELECT FILE "

    Private Sub uxBackupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxBackupButton.Click
        Dim saved = mMainForm.BackupData(False)
    End Sub

    Private Sub uxBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxBrowse.Click
        ErrorProvider1.Clear()
        Dim dataMdbControl As New FenlaBexDataMdbControl
        ' Replaces any typed path and mirrors it into the text box.
        mBackupPath = dataMdbControl.OpenFile(FileType.Backup, "", "", "")
        uxRestoreFilePath.Text = mBackupPath
    End Sub

    Private Sub WizardControl1_NextClicked(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.NextBackEventArgs) Handles WizardControl1.NextClicked
        ' Checks apply only when moving to the finish page; other moves just clear the error.
        If e.NextPageToLoad Is FinishPage Then
            ErrorProvider1.Clear()
            If mBackupPath.Length = 0 Then
                e.CancelNavigation = True
                ErrorProvider1.SetError(uxRestoreFilePath, "Please select a backup file.")
            ElseIf Not File.Exists(mBackupPath) Then
                e.CancelNavigation = True
                ErrorProvider1.SetError(uxRestoreFilePath, "File does not exist.")
            ElseIf mBackupPath.Length > 0 AndAlso Not File.Exists(mBackupPath) Then
                e.CancelNavigation = True
                ShowMessageByKey(MsgKeys.UI_FILE_XXXX_DOESNT_EXIST, mBackupPath)
                mBackupPath = String.Empty
                ErrorProvider1.Clear()
            Else
                ErrorProvider1.Clear()
            End If
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub uxRestoreFilePath_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxRestoreFilePath.Validated
        ' Runs only after Validating accepted the text, so an empty entry clears the chosen path.
        mBackupPath = uxRestoreFilePath.Text
    End Sub

    Private Sub uxRestoreFilePath_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles uxRestoreFilePath.Validating
        ' A nonexistent path keeps focus in the box and discards the stored path.
        If uxRestoreFilePath.Text.Length > 0 AndAlso Not File.Exists(uxRestoreFilePath.Text) Then
            e.Cancel = True
            Dim response = ShowMessageByKey(MsgKeys.UI_FILE_XXXX_DOESNT_EXIST, uxRestoreFilePath.Text)
            mBackupPath = String.Empty
        End If
    End Sub

#End Region

    Private Sub WelcomePage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WelcomePage.Load
        mMainForm = CType(Me.Owner, MainForm)
    End Sub

    Private Sub RestoreFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RestoreDataWizard_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
End Namespace
