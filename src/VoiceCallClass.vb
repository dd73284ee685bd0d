Imports System.Data.OleDb
Imports System.Net

''' <summary>
''' Places the calls of one line: until the line is stopped, it takes the next pending outbox call
''' for its channel (or for any channel), hands it to the SIP calling engine and follows the call
''' until it ends. The engine reports the result to the program's /updatevoicestatus, which moves
''' the TempCallRecord row written here to success or fail.
''' </summary>
Public Class VoiceCallClass
    Const Engine As String = "http://localhost:8090"
    Shared ReadOnly OutboxLock As New Object
    Dim line As Integer
    Dim channel As String
    Dim tcon As New OleDbConnection(ConStr)

    Public Sub New(ByVal n As Integer)
        line = n
        channel = "Channel" & n
    End Sub

    Public Sub PlaceCalls()
        Try
            tcon.Open()
            While Voiceflag(line) = False
                If PlaceNextCall() = False Then Threading.Thread.Sleep(1000)
            End While
        Catch ex As Exception
            Log(ex.Message)
        Finally
            tcon.Close()
            Voiceflag(line) = True
        End Try
    End Sub

    Private Sub Log(ByVal text As String)
        VoiceLog(line) = Now & " " & text & vbCrLf & VoiceLog(line)
    End Sub

    ' The line's settings row, else the default one.
    Private Function Setting(ByVal name As String) As Integer
        For Each row As String In {channel, "Default"}
            Dim tcom As New OleDbCommand("select * from settings where channel=?", tcon)
            tcom.Parameters.AddWithValue("?", row)
            Dim tdr As OleDbDataReader = tcom.ExecuteReader
            If tdr.Read Then Return Val(tdr(name) & "")
        Next
        Return 0
    End Function

    ' Moves the next pending call of this line from the outbox to TempCallRecord and places it;
    ' False when there is none.
    Private Function PlaceNextCall() As Boolean
        Dim uid, autono, priority As Integer
        Dim submitted As String
        SyncLock OutboxLock
            Dim tcom As New OleDbCommand("select * from outbox where status='Pending' and (channel=? or channel='Any') order by priority, autono", tcon)
            tcom.Parameters.AddWithValue("?", channel)
            Dim tdr As OleDbDataReader = tcom.ExecuteReader
            If tdr.Read = False Then Return False
            autono = tdr("autono") : priority = tdr("priority") : submitted = tdr("createddttm")
            MobNo(line) = tdr("mobileno") : AFile(line) = tdr("audiofile")
            Status(line) = "Dialing" : Durtn(line) = 0

            tcom = New OleDbCommand("select max(MessageId) from TempCallRecord", tcon)
            uid = Val(tcom.ExecuteScalar & "") + 1
            tcom = New OleDbCommand("insert into TempCallRecord values(" & uid & ",?,?,'',?,?,1,'" & Now & "',1,?,?,'Dialing',' ',1,'',?)", tcon)
            For Each value As Object In New Object() {MobNo(line), autono, channel, submitted, MobNo(line), AFile(line), priority}
                tcom.Parameters.AddWithValue("?", value)
            Next
            tcom.ExecuteNonQuery()
            tcom = New OleDbCommand("delete from outbox where autono=" & autono, tcon)
            tcom.ExecuteNonQuery()
        End SyncLock

        Log("Calling " & MobNo(line) & " with " & AFile(line))
        Threading.Thread.Sleep(Setting("dialdelay") * 1000)
        Dim client As New WebClient
        Try
            client.DownloadString(Engine & "/call?channel=" & line & "&number=" & Uri.EscapeDataString(MobNo(line)) & "&file=" & Uri.EscapeDataString(AFile(line)) &
                                  "&max=" & Setting("playdelay") & "&uid=" & uid & "&statusurl=" & Uri.EscapeDataString("http://localhost:" & If(http Is Nothing, 0, http.Port) & "/updatevoicestatus"))
            Do
                Threading.Thread.Sleep(500)
                Dim state As String = client.DownloadString(Engine & "/state?channel=" & line)
                If state <> Status(line) Then Status(line) = state : Log(state)
            Loop Until Status(line) = "Disconnected"
        Catch ex As Exception
            Status(line) = "Disconnected"
            Log("SIP engine: " & ex.Message)
        End Try
        Return True
    End Function

End Class
