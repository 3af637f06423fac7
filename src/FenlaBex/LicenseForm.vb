' Shows and tests the product's licensing state through a usage store from the Licensing
' namespace. Load opens one store with the current product info and validation key and validates
' it. It then points the store at the configured service URL and copies its machine code, keys,
' activation limit and evaluation flag into the controls. The deactivate, deactivation-code and
' service-test buttons reuse that same store, and FormClosed closes it. The evaluation-dialog test
' builds a separate store of its own and closes it before returning.
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports FenlaBex.Base

Namespace FenlaBex

Public Class LicenseForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        '  Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Shared by every handler that runs after Load; it stays Nothing until Load assigns it.
    ''' </summary>
    Private m_licensingService As Licensing.IUsageStore = Nothing

    Private Sub LicenseForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_licensingService.Close()
    End Sub

    Private Sub LicenseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        m_licensingService = New Licensing.IUsageStore(Licensing.LicenseProductInfo.Current, AppSettings.ValidationKey)
        Dim machineId As String = m_licensingService.GetMachineId()
        Dim machineCode As String = m_licensingService.GetMachineCode(machineId)
        ' A failed validation throws here, so Load stops before the service URL is set or any
        ' control is filled.
        If Not m_licensingService.ValidateLicense() Then
            Throw New Exception("")
        End If
        ' The service URL is assigned only after validation has passed.
        m_licensingService.ServiceUrl = AppSettings.LicenseServiceUrl
        uxMachineCode.Enabled = True
        uxMachineCode.ReadOnly = True
        uxMachineCode.Text = machineCode
        uxValidationKey.Text = m_licensingService.ValidationKey
        uxLicenseCode.Text = m_licensingService.LicenseKey
        uxHasMachineCode.Checked = m_licensingService.HasMachineCode
        uxMaxActivations.Text = m_licensingService.MaxActivations.ToString()
        uxIsEvaluation.Checked = m_licensingService.IsEvaluation()
        uxLicenceServiceUrl.Text = m_licensingService.ServiceUrl
    End Sub

    Private Sub uxCancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCancelButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub uxOkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxOkButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub uxMaxActivations_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxMaxActivations.TextChanged
    End Sub

    Private Sub lblMaxActivations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMaxActivations.Click
    End Sub

    Private Sub uxDeactivateButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxDeactivateButton.Click
        Dim deactivated As Boolean = m_licensingService.Deactivate()
    End Sub

    Private Sub uxGetDeactivateCodeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxGetDeactivateCodeButton.Click
        Dim deactivationCode As String = m_licensingService.GetDeactivationCode()
        uxDeactivationCode.Text = deactivationCode
    End Sub

    Private Sub uxTestService_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxTestService.Click
        ' The wait cursor covers the blocking TestConnection call, which reports failure by
        ' returning the exception instead of throwing it; Nothing means the connection worked.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim ex As Exception = m_licensingService.TestConnection()
        If ex Is Nothing Then
            MsgBox("", MsgBoxStyle.Information, "")
        Else
            Dim result As MsgBoxResult = MsgBox("" & ex.Message, MsgBoxStyle.Information, "")
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub uxEvalDialogTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxEvalDialogTest.Click
        ' This uses its own store rather than m_licensingService, set up through property setters
        ' instead of the constructor arguments used in Load.
        Dim store As New Licensing.IUsageStore()
        store.ValidationKey = AppSettings.ValidationKey
        store.ProductInfo = Licensing.LicenseProductInfo.Current
        ' The stored license is cleared first only when a debugger is attached, so a debug run
        ' starts without a stored license.
        If Debugger.IsAttached Then
            Dim cleared As Boolean = store.ClearLicense()
        End If
        ' When no valid license is stored, the trial license from AppSettings is stored, so the
        ' dialog opens against that license.
        If Not store.ValidateLicense() Then
            store.LicenseKey = AppSettings.TrialLicense
            Dim stored As Boolean = store.StoreLicense()
        End If
        Dim dialog As New Licensing.LicenseActivationDialog(store)
        dialog.Icon = My.Resources.FenlaBexResource.FenlaBex4Logo32NoText
        dialog.LicensedProductName = AppSettings.ProjectProductName
        dialog.ShowPurchaseLink = True
        dialog.PurchaseUrl = AppSettings.LicensePurchaseURL
        ' The service URL is set after the dialog is built but before ValidateWithDialog is
        ' called.
        store.ServiceUrl = AppSettings.LicenseServiceUrl
        ' A false result shows a message box titled with the product name; otherwise the
        ' evaluation flag is read.
        If Not store.ValidateWithDialog(dialog) Then
            MessageBox.Show("", AppSettings.ProjectProductName)
        Else
            Dim isEvaluation As Boolean = store.IsEvaluation()
        End If
        ' This store is local to the handler and is not reached by FormClosed, so it is closed
        ' here.
        store.Close()
    End Sub

End Class

End Namespace
