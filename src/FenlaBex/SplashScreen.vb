Namespace FenlaBex
''' <summary>
''' Start-up splash: shown by AppMain before the licence check and closed by MainForm once it has
''' loaded.
''' </summary>
Public Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The designer's title stays when the assembly names no product.
        If My.Application.Info.ProductName <> "" Then uxApplicationTitle.Text = My.Application.Info.ProductName
        uxVersion.Text = "Version " & My.Application.Info.Version.ToString(3)
        uxCopyright.Text = My.Application.Info.Copyright
    End Sub

End Class
End Namespace
