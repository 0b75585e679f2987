Imports System.Net
Imports System.Threading

''' <summary>
''' Serves the tests' pages on this machine and, as the proxy of every web request, stands in for
''' the hosts that the program names. A page's title is its host and path; /missing is a 404.
''' Every .png and /favicon.ico is the same small PNG; /slow comes after half a second. Like most web
''' servers, it sends each length.
''' </summary>
Friend Class PageServer
    Implements IDisposable

    Private ReadOnly Listener As New HttpListener
    Private ReadOnly OldProxy As IWebProxy = WebRequest.DefaultWebProxy
    Public ReadOnly Requests As New Concurrent.ConcurrentQueue(Of String)
    Public Shared ReadOnly Png As Byte() = MakePng()

    Private Shared Function MakePng() As Byte()
        Using image As New Drawing.Bitmap(2, 2), stream As New IO.MemoryStream
            image.Save(stream, Drawing.Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    Public Sub New()
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Listener.Prefixes.Add("http://*:" & port & "/")
        Listener.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port & "/")
        Dim t As New Thread(AddressOf Answer) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Answer()
        Try
            Do
                Dim c As HttpListenerContext = Listener.GetContext()
                Dim url As Uri = c.Request.Url
                Requests.Enqueue(url.Host & url.PathAndQuery)
                If url.AbsolutePath = "/slow" Then Thread.Sleep(500)
                Dim body As Byte()
                If url.AbsolutePath.EndsWith(".png") OrElse url.AbsolutePath = "/favicon.ico" Then
                    body = Png
                Else
                    If url.AbsolutePath = "/missing" Then c.Response.StatusCode = 404
                    body = Text.Encoding.UTF8.GetBytes("<html><head><title>" & url.Host & url.PathAndQuery & "</title></head><body>" &
                        "<a href=""/next"">next</a> <a href=""/popup"" target=""_blank"">popup</a> <img src=""/one.png""><img src=""two.png""><img src=""three.png""> Proxies: 127.0.0.2:8080, 127.0.0.3:3128, 127.0.0.4:10080</body></html>")
                End If
                c.Response.ContentLength64 = body.Length
                c.Response.OutputStream.Write(body, 0, body.Length)
                c.Response.Close()
            Loop
        Catch
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = OldProxy
        Listener.Close()
    End Sub

End Class
