' Stand-in for the project's web servers, reached through the http_proxy setting. It answers the
' connection check with 200, the update query with its own latest version and download link, and
' every activation request with a refusal: it stands in for a licence server, so no key passes.
' Usage: WebServer.exe <port> <latest version> <download link>
Imports System.Net

Public Module WebServer
    Sub Main(ByVal args() As String)
        Start(CInt(args(0)), args(1), args(2))
        Console.WriteLine("Web server stand-in listening on port " & args(0))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Starts answering on the port in the background; Stop the listener to end it.</summary>
    Public Function Start(ByVal port As Integer, ByVal version As String, ByVal link As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Dim serving As New Threading.Thread(Sub() Serve(listener, version, link)) With {.IsBackground = True}
        serving.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener, ByVal version As String, ByVal link As String)
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim answer As String = ""
            Select Case context.Request.Url.AbsolutePath
                Case "/update/softver.php"
                    answer = version & vbCrLf & link & vbCrLf
                Case "/mp3fsm.php"
                    answer = "refused"
            End Select
            Dim body As Byte() = Text.Encoding.UTF8.GetBytes(answer)
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
