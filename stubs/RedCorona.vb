' Stand-in for RedCorona.Net, the small HTTP server library that the program's API runs on, which no
' registry serves: a server on a localhost port that hands each request to its handler's Process.
Imports System.Net
Imports System.Threading

Namespace Global.RedCorona.Net

    Public Class HttpServer
        Private ReadOnly listener As New HttpListener
        Private ReadOnly handler As SubstitutingFileReader
        Public ReadOnly Port As Integer

        Public Sub New(ByVal port As Integer, ByVal handler As SubstitutingFileReader)
            Me.handler = handler
            Me.Port = port
            listener.Prefixes.Add("http://localhost:" & port & "/")
            listener.Start()
            listener.BeginGetContext(AddressOf Serve, Nothing)
        End Sub

        Private Sub Serve(ByVal result As IAsyncResult)
            Dim context As HttpListenerContext
            Try
                context = listener.EndGetContext(result)
                listener.BeginGetContext(AddressOf Serve, Nothing)
            Catch ex As Exception
                Exit Sub
            End Try
            Dim response As New HttpResponse
            handler.Process(Me, New HttpRequest(context.Request.RawUrl), response)
            Dim body As Byte() = Text.Encoding.UTF8.GetBytes(If(response.Content, ""))
            context.Response.ContentType = "text/html"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        End Sub

        Public Sub Close()
            listener.Close()
        End Sub
    End Class

    Public Class SubstitutingFileReader
        Public Overridable Function Process(ByVal server As HttpServer, ByVal request As HttpRequest, ByVal response As HttpResponse) As Boolean
            Return False
        End Function
    End Class

    Public Class HttpRequest
        ' The path and query as the client sent them.
        Public ReadOnly Url As String

        Public Sub New(ByVal url As String)
            Me.Url = url
        End Sub

        ' The value of a query parameter as sent, still URL-encoded; Nothing when it is absent.
        Public Function Query(ByVal name As String) As String
            Dim q As Integer = Url.IndexOf("?"c)
            If q < 0 Then Return Nothing
            For Each pair As String In Url.Substring(q + 1).Split("&"c)
                Dim kv() As String = pair.Split(New Char() {"="c}, 2)
                If kv(0) = name Then Return If(kv.Length > 1, kv(1), "")
            Next
            Return Nothing
        End Function
    End Class

    Public Class HttpResponse
        Public Content As String
    End Class

End Namespace
