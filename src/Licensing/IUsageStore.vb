Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports FenlaBex.Base

Namespace Licensing

    ''' <summary>
    ''' The licence of this program for the current user. The licence key is kept in a file in the
    ''' user's application data folder; whether it is valid is always asked of the licence service
    ''' (ServiceUrl, from AppSettings.LicenseServiceUrl). Nothing passes without the service's
    ''' acceptance.
    ''' </summary>
    Public Class IUsageStore

        Private Const StoreFileName As String = "License.dat"

        Private _productInfo As LicenseProductInfo
        Private _validationKey As String = ""
        Private _serviceUrl As String = ""
        Private _licenseKey As String = ""
        Private _trialLicense As String = ""
        Private _fullLicense As String = ""
        Private _validated As Boolean
        Private _evaluation As Boolean
        Private _daysRemaining As Integer
        Private _maxActivations As Integer
        Private _hasMachineCode As Boolean
        Private _userInfo As String = ""
        Private _lastMessage As String = ""

        Public Sub New()
            Me.New(LicenseProductInfo.Current, "")
        End Sub

        Public Sub New(ByVal productInfo As LicenseProductInfo, ByVal validationKey As String)
            _productInfo = productInfo
            _validationKey = If(validationKey, "")
            _serviceUrl = If(AppSettings.LicenseServiceUrl, "")
            _licenseKey = ReadStoredKey()
        End Sub

#Region " Properties "

        Public Property ProductInfo() As LicenseProductInfo
            Get
                Return _productInfo
            End Get
            Set(ByVal value As LicenseProductInfo)
                _productInfo = value
            End Set
        End Property

        ''' <summary>
        ''' The registration (solution) the licence service checks the key against.
        ''' </summary>
        Public Property ValidationKey() As String
            Get
                Return _validationKey
            End Get
            Set(ByVal value As String)
                _validationKey = If(value, "")
            End Set
        End Property

        Public Property strRegistrationKey() As String
            Get
                Return Me.ValidationKey
            End Get
            Set(ByVal value As String)
                Me.ValidationKey = value
            End Set
        End Property

        Public Property ServiceUrl() As String
            Get
                Return _serviceUrl
            End Get
            Set(ByVal value As String)
                _serviceUrl = If(value, "")
            End Set
        End Property

        Public Property LicenseServiceUrl() As String
            Get
                Return Me.ServiceUrl
            End Get
            Set(ByVal value As String)
                Me.ServiceUrl = value
            End Set
        End Property

        ''' <summary>
        ''' The licence key in use: the stored one, or the one set here before StoreLicense.
        ''' </summary>
        Public Property LicenseKey() As String
            Get
                Return _licenseKey
            End Get
            Set(ByVal value As String)
                _licenseKey = If(value, "")
                _validated = False
            End Set
        End Property

        ''' <summary>
        ''' The solution a full licence must be issued for.
        ''' </summary>
        Public Property FullLicense() As String
            Get
                Return _fullLicense
            End Get
            Set(ByVal value As String)
                _fullLicense = If(value, "")
            End Set
        End Property

        Public Property strTrialLicense() As String
            Get
                Return _trialLicense
            End Get
            Set(ByVal value As String)
                _trialLicense = If(value, "")
            End Set
        End Property

        Public ReadOnly Property HasMachineCode() As Boolean
            Get
                Return _hasMachineCode
            End Get
        End Property

        Public ReadOnly Property MaxActivations() As Integer
            Get
                Return _maxActivations
            End Get
        End Property

        Public ReadOnly Property strUserInfo() As String
            Get
                Return _userInfo
            End Get
        End Property

        Public ReadOnly Property strComputerFingerPrint() As String
            Get
                Return Me.GetMachineCode(Me.GetMachineId())
            End Get
        End Property

        ''' <summary>
        ''' What the licence service said last, or why it could not be asked.
        ''' </summary>
        Public ReadOnly Property LastMessage() As String
            Get
                Return _lastMessage
            End Get
        End Property

#End Region

#Region " Machine "

        ''' <summary>
        ''' Identifies this computer and user: a hash of the machine name, user name and system.
        ''' </summary>
        Public Function GetMachineId() As String
            Return HashCode(Environment.MachineName & "|" & Environment.UserName & "|" & Environment.OSVersion.Platform.ToString(), 4)
        End Function

        ''' <summary>
        ''' The code the licence service ties an activation to: machine, product and registration.
        ''' </summary>
        Public Function GetMachineCode(ByVal machineId As String) As String
            Return HashCode(machineId & "|" & _productInfo.ProductName & "|" & _validationKey, 5)
        End Function

        Public Function getComputerFingerprint() As String
            Return Me.GetMachineId()
        End Function

        Public Function GetDeactivationCode() As String
            If _licenseKey.Length = 0 Then Return ""
            Return HashCode(_licenseKey & "|" & Me.strComputerFingerPrint, 5)
        End Function

        Private Shared Function HashCode(ByVal text As String, ByVal groups As Integer) As String
            Dim hash() As Byte
            Using sha As SHA1 = SHA1.Create()
                hash = sha.ComputeHash(Encoding.UTF8.GetBytes(text))
            End Using
            Dim parts As New List(Of String)
            For g As Integer = 0 To groups - 1
                parts.Add(hash(g * 2).ToString("X2") & hash(g * 2 + 1).ToString("X2"))
            Next
            Return String.Join("-", parts.ToArray())
        End Function

#End Region

#Region " Stored licence "

        Private Shared ReadOnly Property StoreFilePath() As String
            Get
                Return Path.Combine(AppSettings.AppDataFolder, StoreFileName)
            End Get
        End Property

        Private Shared Function ReadStoredKey() As String
            Dim file As String = StoreFilePath
            If Not System.IO.File.Exists(file) Then Return ""
            Return System.IO.File.ReadAllText(file).Trim()
        End Function

        ''' <summary>
        ''' Keeps LicenseKey for this user. Storing a key does not make it valid.
        ''' </summary>
        Public Function StoreLicense() As Boolean
            Try
                System.IO.File.WriteAllText(StoreFilePath, _licenseKey)
                Return True
            Catch ex As IOException
                _lastMessage = ex.Message
                Return False
            End Try
        End Function

        Public Function ClearLicense() As Boolean
            Try
                If System.IO.File.Exists(StoreFilePath) Then System.IO.File.Delete(StoreFilePath)
                Me.ClearLicenseObject()
                _licenseKey = ""
                Return True
            Catch ex As IOException
                _lastMessage = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Makes sure the user's licence store exists.
        ''' </summary>
        Public Sub CreateRegistryKeys()
            Directory.CreateDirectory(Path.GetDirectoryName(StoreFilePath))
        End Sub

        ''' <summary>
        ''' Stores the licence string in use, the trial string when no key is held.
        ''' </summary>
        Public Sub WriteCurrentLicenseStringToRegistry()
            If _licenseKey.Length = 0 Then _licenseKey = _trialLicense
            Me.StoreLicense()
        End Sub

        ''' <summary>
        ''' Forgets what the service said; the stored licence stays.
        ''' </summary>
        Public Sub ClearLicenseObject()
            _validated = False
            _evaluation = False
            _daysRemaining = 0
            _maxActivations = 0
            _hasMachineCode = False
            _userInfo = ""
        End Sub

        Public Sub Close()
            Me.ClearLicenseObject()
        End Sub

#End Region

#Region " Checks "

        ''' <summary>
        ''' True when the licence service accepts the stored licence key for this machine.
        ''' </summary>
        Public Function ValidateLicense() As Boolean
            _licenseKey = ReadStoredKey()
            Return Me.AskAbout("validate", _licenseKey)
        End Function

        Public Function checkLicenseString() As Boolean
            Return Me.ValidateLicense()
        End Function

        ''' <summary>
        ''' True when the licence service accepts the trial licence string; it then becomes the
        ''' licence in use.
        ''' </summary>
        Public Function CheckTrialLicense() As Boolean
            If Me.AskAbout("validate", _trialLicense) Then
                _licenseKey = _trialLicense
                Return True
            End If
            Return False
        End Function

        Public Function IsEvaluation() As Boolean
            Return _evaluation
        End Function

        Public Function IsTrialLicense() As Boolean
            Return _validated AndAlso _evaluation
        End Function

        Public Function GetRemainingTrialPeriod() As Integer
            Return _daysRemaining
        End Function

        ''' <summary>
        ''' True when a licence was accepted already; otherwise the activation dialog decides.
        ''' </summary>
        Public Function CheckLicense(ByVal dialog As LicenseActivationDialog) As Boolean
            If _validated Then Return True
            Return Me.ValidateWithDialog(dialog)
        End Function

        ''' <summary>
        ''' Validates the stored licence; when it is not accepted, offers the activation dialog with
        ''' its purchase link going to url.
        ''' </summary>
        Public Function CheckLicense(ByVal productName As String, ByVal url As String, ByVal licenseType As LicenseType) As Boolean
            If Me.ValidateLicense() Then Return True
            Using dialog As New LicenseActivationDialog(Me)
                dialog.AppName = productName
                dialog.PurchaseOrUpgradeUrl = url
                dialog.ShowPurchaseLink = (licenseType = LicenseType.DirectToUrl AndAlso Not String.IsNullOrEmpty(url))
                Return dialog.ShowActivation() = DialogResult.OK AndAlso _validated
            End Using
        End Function

        ''' <summary>
        ''' Validates the stored licence; when it is not accepted, shows the activation dialog.
        ''' </summary>
        Public Function ValidateWithDialog(ByVal dialog As LicenseActivationDialog) As Boolean
            If Me.ValidateLicense() Then Return True
            Return dialog.ShowActivation() = DialogResult.OK AndAlso _validated
        End Function

        ''' <summary>
        ''' Activates a licence key with the service; an accepted key is stored for this user.
        ''' </summary>
        Public Function Activate(ByVal key As String) As Boolean
            If Not Me.AskAbout("activate", key) Then Return False
            _licenseKey = key
            Return Me.StoreLicense()
        End Function

        Public Function Deactivate() As Boolean
            If Not Me.AskAbout("deactivate", _licenseKey) Then Return False
            Return Me.ClearLicense()
        End Function

        ''' <summary>
        ''' Nothing when the licence service answers at all (even with a refusal), else the error.
        ''' </summary>
        Public Function TestConnection() As Exception
            Try
                Me.Post("ping", "")
                Return Nothing
            Catch ex As WebException When ex.Response IsNot Nothing
                Return Nothing
            Catch ex As Exception
                Return ex
            End Try
        End Function

#End Region

#Region " Licence service "

        ' Asks the service about a key. Only an answer whose first line is "ACCEPTED" counts; the
        ' lines after it (Name=Value) describe the licence.
        Private Function AskAbout(ByVal action As String, ByVal key As String) As Boolean
            Me.ClearLicenseObject()
            If String.IsNullOrEmpty(key) Then
                _lastMessage = "No licence key is held."
                Return False
            End If
            Dim answer As String
            Try
                answer = Me.Post(action, key)
            Catch ex As WebException When ex.Response IsNot Nothing
                Using reader As New StreamReader(ex.Response.GetResponseStream())
                    _lastMessage = reader.ReadToEnd().Trim()
                End Using
                If _lastMessage.StartsWith("REFUSED") Then _lastMessage = _lastMessage.Substring(7).Trim()
                If _lastMessage.Length = 0 Then _lastMessage = ex.Message
                Return False
            Catch ex As Exception
                _lastMessage = "The licence service could not be reached: " & ex.Message
                Return False
            End Try
            Dim lines() As String = answer.Replace(vbCr, "").Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
            If lines.Length = 0 OrElse lines(0).Trim() <> "ACCEPTED" Then
                _lastMessage = answer.Trim()
                Return False
            End If
            For Each line As String In lines.Skip(1)
                Dim eq As Integer = line.IndexOf("="c)
                If eq < 0 Then Continue For
                Dim value As String = line.Substring(eq + 1).Trim()
                Select Case line.Substring(0, eq).Trim()
                    Case "Evaluation" : _evaluation = (value = "True")
                    Case "DaysRemaining" : Integer.TryParse(value, _daysRemaining)
                    Case "MaxActivations" : Integer.TryParse(value, _maxActivations)
                    Case "HasMachineCode" : _hasMachineCode = (value = "True")
                    Case "UserInfo" : _userInfo = value
                End Select
            Next
            _lastMessage = "The licence was accepted."
            _validated = True
            Return True
        End Function

        ' POSTs the request form to ServiceUrl/action and returns the answer text. A refusal or
        ' an unreachable service throws.
        Private Function Post(ByVal action As String, ByVal key As String) As String
            If _serviceUrl.Length = 0 Then Throw New InvalidOperationException("No licence service address is set.")
            Dim form As String = "product=" & Uri.EscapeDataString(_productInfo.ProductName) &
                "&version=" & Uri.EscapeDataString(_productInfo.Version.ToString()) &
                "&solution=" & Uri.EscapeDataString(_validationKey) &
                "&full=" & Uri.EscapeDataString(_fullLicense) &
                "&key=" & Uri.EscapeDataString(If(key, "")) &
                "&machine=" & Uri.EscapeDataString(Me.strComputerFingerPrint)
            Dim body() As Byte = Encoding.UTF8.GetBytes(form)
            Dim request As HttpWebRequest = CType(WebRequest.Create(_serviceUrl.TrimEnd("/"c) & "/" & action), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = body.Length
            request.Timeout = 15000
            request.Proxy = Nothing
            Using stream As Stream = request.GetRequestStream()
                stream.Write(body, 0, body.Length)
            End Using
            Using response As WebResponse = request.GetResponse()
                Using reader As New StreamReader(response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            End Using
        End Function

#End Region

    End Class

End Namespace
