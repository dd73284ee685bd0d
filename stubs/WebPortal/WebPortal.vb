' Stand-in for the web portal on which web accounts queue voice calls. Usage: WebPortal.exe PORT
' FOLDER; it serves HTTP on localhost:PORT from FOLDER, which holds accounts.txt (a line an account:
' user,password,id), a queue for each account in USER.txt (a line a call: mobile,audio file) and
' the audio files. /MobileNewlogin.jsp answers "Success:<id>" for a known user and password, else
' "Failed:0"; /MobileVoiceFetch.jsp hands out up to fetchsize of the account's queued calls, one
' "mobile,audio file" line each, and takes them off its queue; /audio/NAME is an audio file.
Imports System.IO

Module WebPortal
    Dim folder As String

    Sub Main(ByVal args() As String)
        folder = args(1)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:" & args(0) & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    ' The account's id when the user and password are known, else Nothing.
    Function Login(ByVal q As Specialized.NameValueCollection) As String
        For Each account As String In File.ReadAllLines(Path.Combine(folder, "accounts.txt"))
            Dim a() As String = account.Split(","c)
            If a.Length = 3 AndAlso a(0) = q("username") AndAlso a(1) = q("password") Then Return a(2)
        Next
        Return Nothing
    End Function

    Sub Answer(ByVal context As HttpListenerContext)
        Dim q = context.Request.QueryString
        Dim reply As Byte()
        Select Case context.Request.Url.AbsolutePath
            Case "/MobileNewlogin.jsp"
                Dim id As String = Login(q)
                reply = Text.Encoding.UTF8.GetBytes(If(id Is Nothing, "Failed:0", "Success:" & id) & vbLf)
            Case "/MobileVoiceFetch.jsp"
                Dim queue As String = Path.Combine(folder, Path.GetFileName(q("username")) & ".txt")
                Dim calls As New List(Of String)
                If Login(q) IsNot Nothing AndAlso File.Exists(queue) Then calls.AddRange(File.ReadAllLines(queue))
                Dim taken As Integer = Math.Min(calls.Count, CInt(Val(q("fetchsize"))))
                If taken > 0 Then File.WriteAllLines(queue, calls.Skip(taken))
                reply = Text.Encoding.UTF8.GetBytes(String.Join(vbLf, calls.Take(taken)))
            Case Else
                If Not context.Request.Url.AbsolutePath.StartsWith("/audio/") Then Throw New FileNotFoundException()
                reply = File.ReadAllBytes(Path.Combine(folder, Path.GetFileName(context.Request.Url.AbsolutePath)))
        End Select
        context.Response.OutputStream.Write(reply, 0, reply.Length)
    End Sub

End Module
