' Fills an About dialog on load with the application title, the file version, license and
' machine-code details and the database path, and hands either link's target to the shell when it
' is clicked.
Imports GT=FenlaBex.Base

Namespace FenlaBex
Public Class AboutBox

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim appTitle As String
        ' When the Title attribute is empty, the assembly name minus any extension is used
        ' instead.
        If My.Application.Info.Title <> "" Then
            appTitle = My.Application.Info.Title
        Else
            appTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", appTitle)
        Me.AppTitleLabel.Text = appTitle
        ' Shows the file version of the entry assembly's file on disk, which can differ from the
        ' assembly version.
        Me.uxVersion.Text = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetEntryAssembly.Location).FileVersion
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName & " - Internet Technology Solutions"
        Me.uxLicenseInfo.Text = GT.AppSettings.LicenseUserInfo
        Me.uxMachineCode.Text = GT.AppSettings.LicenseMachineCode

        Me.uxDatabasePath.Text = GT.AppSettings.DataMdbFilePath


        ' The end year comes from today's date, so the range advances each year without a rebuild.
        Me.uxCopyrightInfo.Text = My.Application.Info.Copyright & " (2010-" & System.DateTime.Today.Year.ToString() & ")"
        Me.uxEmailLink.Text = "suporte@company.example"
        Me.uxWebsiteLink.Text = "www.company.example"
    End Sub

    Private Sub uxWebsiteLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles uxWebsiteLink.LinkClicked
        ' Process.Start passes the URL to the shell, which opens it in the default browser.
        Process.Start("http://www.company.example")
    End Sub

    Private Sub uxEmailLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles uxEmailLink.LinkClicked
        ' The mailto scheme makes the shell open the default mail client.
        Process.Start("mailto:suporte@company.example")
    End Sub
End Class
End Namespace
