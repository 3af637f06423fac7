Namespace Licensing

    ''' <summary>
    ''' Asks the user for a licence key and activates it with the licence service through the
    ''' store. Closes with OK only when the service accepted the key.
    ''' </summary>
    Public Class LicenseActivationDialog

        ''' <summary>
        ''' Set only by tests: answers the dialog in place of the user (ShowActivation calls it
        ''' instead of showing the window). The program never sets it.
        ''' </summary>
        Public Shared TestResponder As Func(Of LicenseActivationDialog, DialogResult)

        Private ReadOnly _store As IUsageStore
        Private _appName As String = ""
        Private _purchaseUrl As String = ""
        Private _internetAvailable As Boolean = True
        Private _showPurchaseLink As Boolean

        Public Sub New(ByVal store As IUsageStore)
            MyBase.New()
            InitializeComponent()
            _store = store
            uxMachineCode.Text = store.strComputerFingerPrint
        End Sub

#Region " Properties "

        Public Property AppName() As String
            Get
                Return _appName
            End Get
            Set(ByVal value As String)
                _appName = If(value, "")
                Me.Text = _appName & " Licence Activation"
                uxIntroLabel.Text = "Type your " & _appName & " licence key and press Activate."
            End Set
        End Property

        Public Property LicensedProductName() As String
            Get
                Return Me.AppName
            End Get
            Set(ByVal value As String)
                Me.AppName = value
            End Set
        End Property

        ''' <summary>
        ''' Activation asks the licence service, so it is offered only when this is True.
        ''' </summary>
        Public Property InternetAvailable() As Boolean
            Get
                Return _internetAvailable
            End Get
            Set(ByVal value As Boolean)
                _internetAvailable = value
                uxActivateButton.Enabled = value
                If Not value Then uxStatus.Text = "An internet connection is needed to activate a licence."
            End Set
        End Property

        Public Property PurchaseOrUpgradeUrl() As String
            Get
                Return _purchaseUrl
            End Get
            Set(ByVal value As String)
                _purchaseUrl = If(value, "")
                Me.ShowPurchaseLink = _purchaseUrl.Length > 0
            End Set
        End Property

        Public Property PurchaseUrl() As String
            Get
                Return Me.PurchaseOrUpgradeUrl
            End Get
            Set(ByVal value As String)
                Me.PurchaseOrUpgradeUrl = value
            End Set
        End Property

        Public Property ShowPurchaseLink() As Boolean
            Get
                Return _showPurchaseLink
            End Get
            Set(ByVal value As Boolean)
                _showPurchaseLink = value
                uxPurchaseLink.Visible = value
            End Set
        End Property

        ''' <summary>
        ''' The key as typed.
        ''' </summary>
        Public Property LicenseKeyText() As String
            Get
                Return uxLicenseKey.Text
            End Get
            Set(ByVal value As String)
                uxLicenseKey.Text = value
            End Set
        End Property

        ''' <summary>
        ''' The outcome of the last activation, as shown to the user.
        ''' </summary>
        Public ReadOnly Property StatusText() As String
            Get
                Return uxStatus.Text
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Shows the dialog modally, or hands it to TestResponder when a test has set one.
        ''' </summary>
        Public Function ShowActivation() As DialogResult
            Dim responder As Func(Of LicenseActivationDialog, DialogResult) = TestResponder
            If responder IsNot Nothing Then Return responder(Me)
            Return Me.ShowDialog()
        End Function

        ''' <summary>
        ''' Activates the typed key with the service (the Activate button). True, and DialogResult
        ''' OK, only when the service accepted it.
        ''' </summary>
        Public Function ActivateKey() As Boolean
            If Not _internetAvailable Then Return False
            Dim key As String = uxLicenseKey.Text.Trim()
            If key.Length = 0 Then
                uxStatus.Text = "Type the licence key first."
                Return False
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim accepted As Boolean = _store.Activate(key)
            Me.Cursor = Cursors.Default
            uxStatus.Text = _store.LastMessage
            If accepted Then Me.DialogResult = DialogResult.OK
            Return accepted
        End Function

        Private Sub uxActivateButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxActivateButton.Click
            Me.ActivateKey()
        End Sub

        Private Sub uxPurchaseLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles uxPurchaseLink.LinkClicked
            If _purchaseUrl.Length > 0 Then Process.Start(_purchaseUrl)
        End Sub

    End Class

End Namespace
