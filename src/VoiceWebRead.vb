Imports System.Data.OleDb
Imports System.Net

''' <summary>
''' Reads one web account's queued calls from the web portal into the outbox: each round fetches as
''' many as the account's fetch size and the room left under its queue size allow, downloads their
''' audio into the audio folder and adds a pending outbox call for each on the account's channel and
''' priority, then waits the web delay (the queue delay while the outbox is full; both in ms),
''' until reading is stopped with VoiceWebReadFlag.
''' </summary>
Public Class VoiceWebRead
    Dim web, folder, user, pass, mobid, channel As String
    Dim fetchsize, queuesize, webdelay, queuedelay, priority As Integer

    Public Sub New(ByVal web As String, ByVal folder As String, ByVal user As String, ByVal pass As String, ByVal mobid As String, ByVal fetchsize As Integer,
                   ByVal queuesize As Integer, ByVal webdelay As Integer, ByVal queuedelay As Integer, ByVal channel As String, ByVal priority As Integer)
        Me.web = web : Me.folder = folder : Me.user = user : Me.pass = pass : Me.mobid = mobid : Me.fetchsize = fetchsize
        Me.queuesize = queuesize : Me.webdelay = webdelay : Me.queuedelay = queuedelay : Me.channel = channel : Me.priority = priority
    End Sub

    ' Waits the milliseconds given, or until reading is stopped.
    Private Sub Wait(ByVal delay As Integer)
        Dim until As Date = Now.AddMilliseconds(delay)
        While Now < until And VoiceWebReadFlag = False
            Threading.Thread.Sleep(100)
        End While
    End Sub

    Public Sub ReadWeb()
        Dim client As New WebClient
        While VoiceWebReadFlag = False
            Try
                Dim room As Integer = queuesize - New OleDbCommand("select count(*) from outbox where status='Pending'", con).ExecuteScalar
                If room <= 0 Then
                    Wait(queuedelay)
                    Continue While
                End If
                Dim calls As String = client.DownloadString(web & "/MobileVoiceFetch.jsp?username=" & Uri.EscapeDataString(user) & "&password=" & Uri.EscapeDataString(pass) &
                                                            "&mobileid=" & Uri.EscapeDataString(mobid) & "&fetchsize=" & Math.Min(fetchsize, room))
                For Each queued As String In calls.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                    Dim parts() As String = queued.Trim.Split(","c)
                    Dim afile As String = folder & IO.Path.GetFileName(parts(1))
                    client.DownloadFile(web & "/audio/" & Uri.EscapeDataString(IO.Path.GetFileName(parts(1))), afile)
                    SyncLock ObjLock
                        CreateOutBoxEntry(FindNextNo("outbox"), parts(0), afile, channel, priority, 1)
                    End SyncLock
                Next
            Catch ex As Exception
                Console.WriteLine(user & ": " & ex.Message)
            End Try
            Wait(webdelay)
        End While
    End Sub

End Class
