Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Licensing
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' The licence check against the licence service stand-in (stubs/LicenseServer), which refuses
    ''' every activation and validation: no key or trial string passes.
    ''' </summary>
    Public Class LicenseTests
        Implements IDisposable

        ''' <summary>
        ''' The service process is started for each test and killed in Dispose if it is still
        ''' running.
        ''' </summary>
        Private ReadOnly _server As Process
        Private ReadOnly _url As String

        Public Sub New()
            Dim port As Integer = FreePort()
            _url = "http://127.0.0.1:" & port.ToString() & "/"
            ' The executable is found four folders above the test assembly, in the build output of
            ' stubs/LicenseServer.
            Dim exe As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(LicenseTests).Assembly.Location),
                "..", "..", "..", "..", "stubs", "LicenseServer", "bin", "Debug", "net48", "LicenseServer.exe"))
            Assert.True(File.Exists(exe), "The licence server stand-in is not built: " & exe)
            ' It runs under mono, with the path quoted and the port as its argument. Standard
            ' output is redirected so the constructor can block on the first line.
            Dim start As New ProcessStartInfo("mono", """" & exe & """ " & port.ToString())
            start.UseShellExecute = False
            start.RedirectStandardOutput = True
            _server = Process.Start(start)
            ' Ready once it prints its first line.
            _server.StandardOutput.ReadLine()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The responder is cleared so later tests show the real dialog.
            LicenseActivationDialog.TestResponder = Nothing
            If Not _server.HasExited Then _server.Kill()
            _server.Dispose()
        End Sub

        Private Shared Function FreePort() As Integer
            ' Binding to port 0 lets the system pick a free port. The probe is stopped so the port
            ' is free for the server, or left with nothing answering.
            Dim probe As New TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            Return port
        End Function

        ''' <summary>
        ''' Each store starts with no stored licence and talks to this test's server.
        ''' </summary>
        Private Function NewStore() As IUsageStore
            Dim store As New IUsageStore(LicenseProductInfo.Current, "FenlaBex")
            store.ClearLicense()
            store.LicenseServiceUrl = _url
            Return store
        End Function

        <Fact>
        Public Sub StartCheckEndsRefused()
            ' The start's steps (AppMain.CheckLicense) with the dialog answered by a typed key.
            Dim l As IUsageStore = NewStore()
            ' The registration key and the trial string are each checked and both fail.
            l.strRegistrationKey = "FenlaBex"
            l.FullLicense = LicenseProductInfo.SolutionNumber
            Assert.False(l.checkLicenseString())
            l.strTrialLicense = "TRIAL-2099-12-31-UNLIMITED"
            Assert.False(l.CheckTrialLicense())

            Dim typed As New List(Of String)
            Dim status As String = ""
            ' The responder replaces showing the dialog. It types two keys, sees each activation
            ' refused, reads the status text and cancels.
            LicenseActivationDialog.TestResponder =
                Function(d As LicenseActivationDialog)
                    For Each key As String In New String() {"FENLA-FULL-0000-0000", "ABCD-EFGH-IJKL-MNOP"}
                        d.LicenseKeyText = key
                        typed.Add(key)
                        Assert.False(d.ActivateKey())
                    Next
                    status = d.StatusText
                    Return DialogResult.Cancel
                End Function
            Using dialog As New LicenseActivationDialog(l)
                dialog.AppName = "FenlaBex"
                dialog.InternetAvailable = True
                Assert.False(l.CheckLicense(dialog))
            End Using
            Assert.Equal(2, typed.Count)
            Assert.Contains("refused", status)
            Assert.False(l.IsTrialLicense())
            l.ClearLicenseObject()
            ' Nothing was stored for the user.
            Dim again As New IUsageStore(LicenseProductInfo.Current, "FenlaBex")
            again.ServiceUrl = _url
            Assert.False(again.ValidateLicense())
        End Sub

        <Fact>
        Public Sub StoredKeyIsNotValidWithoutTheService()
            Dim store As IUsageStore = NewStore()
            store.LicenseKey = "FENLA-FULL-0000-0000"
            ' Storing the key succeeds locally. Only the validation against the service fails.
            Assert.True(store.StoreLicense())
            Try
                Assert.False(store.ValidateLicense())
                Assert.Contains("refused", store.LastMessage)
                Assert.False(store.IsEvaluation())
                ' The service answers, and refuses to deactivate the key too.
                Assert.Null(store.TestConnection())
                Assert.False(store.Deactivate())
                ' An address where nothing answers refuses too.
                store.ServiceUrl = "http://127.0.0.1:" & FreePort().ToString() & "/"
                Assert.False(store.ValidateLicense())
                Assert.IsType(Of WebException)(store.TestConnection())
            Finally
                ' The stored key is cleared even if an assertion fails, so later tests start with
                ' no key.
                store.ClearLicense()
            End Try
        End Sub

    End Class

End Namespace
