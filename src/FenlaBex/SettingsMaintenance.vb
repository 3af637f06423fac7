' A settings dialog that loads a shared settings record and the user's settings from XML, opens
' both for editing on load, and on OK checks both objects' rules, saves, reloads user settings and
' stores the chosen database selection mode. Cancel undoes the current row of each object instead.
#Region " Imports statements "

Imports MicroFour.StrataFrame.Business
Imports FenlaBex.Base
Imports FenlaBex.Business
Imports MicroFour.StrataFrame
Imports MicroFour.StrataFrame.UI.Windows.Forms

#End Region

Namespace FenlaBex
Public Class SettingsMaintenance


#Region " Form Events "

    Private Sub SettingsBO1_ParentFormLoading() Handles SettingsBO1.ParentFormLoading

        Me.SettingsBO1.FillAll()

    End Sub

    Private Sub SettingsMaintenance_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        Common.ShowHelp(Me.HelpProvider1.GetHelpNavigator(CType(sender, System.Windows.Forms.Control)), Me.HelpProvider1.GetHelpKeyword(CType(sender, System.Windows.Forms.Control)))

    End Sub

    Private Sub SettingsMaintenance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.uxDatabaseSelectionMode.SelectedValue = AppSettings.DatabaseSelectionMode
        Me.HelpProvider1.SetHelpKeyword(Me, CStr(10000190))
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)

        ' Editing starts as soon as the form loads, so Cancel's undo and OK's save act on the rows
        ' just filled.
        Me.Edit()

        ' In accountant mode the selection group is disabled, so the mode set from AppSettings
        ' above is what OK writes back.
        If AppSettings.AccountantMode = True Then
            Me.uxDatabaseSelectionGroup.Enabled = False
        End If

    End Sub

#End Region

#Region " Button handling "

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxCancelButton.Click

        'Undo any changes
        Me.SettingsBO1.Undo(BusinessUndoType.CurrentRowOnly)
        Me.UserSettingsBO1.Undo(BusinessUndoType.CurrentRowOnly)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxOkButton.Click

        ' And, unlike AndAlso, runs both rule checks, so broken rules on both objects show at
        ' once.
        If Me.SettingsBO1.CheckRulesOnRow(True) And Me.UserSettingsBO1.CheckRulesOnRow(True) Then

            ' A failed save leaves the dialog open and skips the reload and mode update below.
            If Me.Save() <> MicroFour.StrataFrame.Data.SaveUndoResult.Success Then Return
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            UserSettings.LoadAllSettings()

            AppSettings.DatabaseSelectionMode = CType(Me.uxDatabaseSelectionMode.SelectedValue, DatabaseSelectionMode)

        End If

    End Sub

#End Region

    Private Sub UserSettingsBO1_ParentFormLoading() Handles UserSettingsBO1.ParentFormLoading

        Me.UserSettingsBO1.FillFromXml()

    End Sub

End Class
End Namespace
