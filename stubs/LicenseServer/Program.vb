' Stand-in for the licence service FenlaBex activates and validates its licence with: a small HTTP
' server on 127.0.0.1 that refuses every request. Usage: LicenseServer.exe [port] (default 8737).
Imports System.IO
Imports System.Net
Imports System.Text

Namespace LicenseServer

    Public Module Program

        Public Const DefaultPort As Integer = 8737

        Public Function Main(ByVal args() As String) As Integer
            Dim port As Integer = DefaultPort
            If args.Length > 0 AndAlso Not Integer.TryParse(args(0), port) Then
                Console.Error.WriteLine("Usage: LicenseServer.exe [port]")
                Return 2
            End If
            Dim listener As New HttpListener()
            listener.Prefixes.Add("http://127.0.0.1:" & port.ToString() & "/")
            listener.Start()
            Console.WriteLine("Licence service stand-in on http://127.0.0.1:" & port.ToString() & "/ (refuses every request)")
            While listener.IsListening
                Dim context As HttpListenerContext = listener.GetContext()
                Refuse(context)
            End While
            Return 0
        End Function

        ''' <summary>
        ''' Answers an activation, validation or any other request with a refusal (403).
        ''' </summary>
        Public Sub Refuse(ByVal context As HttpListenerContext)
            Try
                Using reader As New StreamReader(context.Request.InputStream)
                    reader.ReadToEnd()
                End Using
                Dim body() As Byte = Encoding.UTF8.GetBytes("REFUSED" & vbLf & "The licence service refused the request: no licence is issued for this key." & vbLf)
                context.Response.StatusCode = 403
                context.Response.ContentType = "text/plain; charset=utf-8"
                context.Response.ContentLength64 = body.Length
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.OutputStream.Close()
                Console.WriteLine(DateTime.Now.ToString("s") & " " & context.Request.HttpMethod & " " & context.Request.Url.AbsolutePath & " refused")
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        End Sub

    End Module

End Namespace
