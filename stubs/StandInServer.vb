' The HTTP loop shared by the stand-in servers in stubs/ (MessagingApi, SmsSite): it answers one
' request at a time on localhost.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Public MustInherit Class StandInServer
    Implements IDisposable

    Private ReadOnly listener As New HttpListener()
    Private ReadOnly contentType As String

    Protected Sub New(port As Integer, contentType As String)
        listener.Prefixes.Add("http://localhost:" & port & "/")
        Me.contentType = contentType
    End Sub

    Public Sub Start()
        listener.Start()
        Dim serving As New Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub

    ''' <summary>The answer's text for a request and its body, or Nothing for 404.</summary>
    Protected MustOverride Function Answer(request As HttpListenerRequest, body As String) As String

    Private Sub Serve()
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit Do ' closed
            End Try
            Dim text As String
            Try
                text = Answer(context.Request, New StreamReader(context.Request.InputStream).ReadToEnd())
                If text Is Nothing Then
                    context.Response.StatusCode = 404
                    text = "Not found"
                End If
            Catch ex As Exception
                context.Response.StatusCode = 500
                text = ex.Message
            End Try
            Try
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(text)
                context.Response.ContentType = contentType
                context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                context.Response.Close()
            Catch ex As Exception
                ' The client went away, or the listener answered by itself (411 to a POST with no length).
            End Try
        Loop
    End Sub
End Class
