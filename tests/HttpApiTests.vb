Imports System.Net
Imports NAudio.Wave

Public Class HttpApiTests
    Implements IDisposable

    Private Const Port As Integer = 18081
    Private ReadOnly server As RedCorona.Net.HttpServer

    ' A fresh database with one active user, valid until next year with a credit of 5, whose voice
    ' profile names an espeak-ng voice, and a reply URL for call results; the API served as
    ' frmHttpSettings serves it.
    Public Sub New()
        Fresh()
        Query("insert into UserManagement values('amit','pw','" & Now.AddYears(1).ToString("yyyy-MM-dd") & "',5,1,1,'Channel1','Default')")
        Query("insert into voiceprofile values('Default','English_(America)',100,0,18)")
        Query("insert into replytable values('http://localhost:18098/Reply?ID=<MsgId>&Status=<CallStatus>')")
        File.WriteAllText(Path.Combine(AppPath, "WebFiles", "hello.txt"), "hello there")
        server = New RedCorona.Net.HttpServer(Port, New MyHandler)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Close()
    End Sub

    Private Shared Function Ask(ByVal pathAndQuery As String) As String
        Dim request = CType(WebRequest.Create("http://localhost:" & Port & pathAndQuery), HttpWebRequest)
        request.Timeout = 30000
        Using response = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
            Return reader.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub SendVoiceCallSpeaksTheTextIntoAPendingCall()
        Assert.Equal("Submitted Successfully...", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543210&typeofcall=text&voice=hello.txt"))
        Assert.Equal({"9876543210|Channel1|Pending"}, Query("select mobileno||'|'||channel||'|'||status from outbox"))
        Dim wave = Query("select audiofile from outbox")(0).Replace("\", "/")
        Assert.True(New FileInfo(wave).Length > 1000)
        Assert.Equal({"4"}, Query("select Credit from UserManagement"))

        ' A number shorter than ten digits is queued too.
        Assert.Equal("Submitted Successfully...", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=12345&typeofcall=text&voice=hello.txt"))
        Assert.Equal({"9876543210", "12345"}, Query("select mobileno from outbox order by autono"))
    End Sub

    ' An audio call names an MP3 (1.8 s, 22050 Hz stereo, three DTMF keys) that the web portal
    ' stand-in serves under a new name: the outbox gets its 8000 Hz, 16-bit, mono wave.
    <Fact>
    Public Sub SendVoiceCallTurnsAnMp3IntoAWaveForTheLine()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim name As String = Guid.NewGuid().ToString("N") & ".mp3"
        File.Copy(Path.Combine(Application.StartupPath, "promo.mp3"), Path.Combine(folder, name))
        File.WriteAllText(Path.Combine(folder, "not" & name), "not an mp3")
        Dim portal = Process.Start(New ProcessStartInfo("mono", "WebPortal.exe 18096 " & folder) With {.UseShellExecute = False, .WorkingDirectory = Application.StartupPath})
        Try
            Assert.True(WaitFor(Function() Responds("http://localhost:18096/audio/" & name)))
            Assert.Equal("Submitted Successfully...", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543210&typeofcall=audio&voice=http://localhost:18096/audio/" & name))
            ' A file that is not an MP3 gives no wave, whether just downloaded or already there.
            Assert.Equal("Invalid File.", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543211&typeofcall=audio&voice=http://localhost:18096/audio/not" & name))
            Assert.Equal("Invalid File.", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543211&typeofcall=audio&voice=http://localhost:18096/audio/not" & name))
        Finally
            portal.Kill()
            portal.WaitForExit()
            Directory.Delete(folder, True)
        End Try
        Assert.Equal({"9876543210|Pending"}, Query("select mobileno||'|'||status from outbox"))
        Dim wave = Query("select audiofile from outbox")(0).Replace("\", "/")
        Assert.EndsWith("/Webfiles/" & name & ".wav", wave)
        Using reader As New WaveFileReader(wave)
            Assert.Equal("8000 16 1", reader.WaveFormat.SampleRate & " " & reader.WaveFormat.BitsPerSample & " " & reader.WaveFormat.Channels)
            Assert.InRange(reader.TotalTime.TotalSeconds, 1.7, 2.0)
            Dim samples(CInt(reader.SampleCount) - 1) As Single
            reader.ToSampleProvider().Read(samples, 0, samples.Length)
            Assert.True(samples.Max() > 0.3)
        End Using
    End Sub

    <Fact>
    Public Sub CreditIsDeductedByTheNumbersQueuedAndCapsThem()
        Assert.Equal("Submitted Successfully...", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543210%2C9876543211%2C9876543212&typeofcall=text&voice=hello.txt"))
        Assert.Equal(3, Query("select autono from outbox where status='Pending'").Count)
        Assert.Equal({"2"}, Query("select Credit from UserManagement"))

        Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543213%2C9876543214%2C9876543215&typeofcall=text&voice=hello.txt")
        Assert.Equal(5, Query("select autono from outbox").Count)
        Assert.Equal({"0"}, Query("select Credit from UserManagement"))
    End Sub

    <Fact>
    Public Sub ScheduleVoiceCallStoresUnprocessedRowsForTheDateAndTime()
        Assert.Equal("Submitted Successfully...", Ask("/ScheduleVoiceCall?username=amit&password=pw&mobileno=9876543210%2C9876543211&typeofcall=text&voice=hello.txt&date=2030-01-02&time=10%3A30"))
        Assert.Equal({"9876543210|2030-01-02|10:30|UnProcessed", "9876543211|2030-01-02|10:30|UnProcessed"},
                     Query("select mobileno||'|'||scheduledate||'|'||scheduletime||'|'||status from schedule order by autono"))
        Assert.Empty(Query("select autono from outbox"))
    End Sub

    ' The SIP engine stand-in answers the DTMF keys of a connected call, and a listener takes the
    ' replies sent to the reply URL.
    <Fact>
    Public Sub UpdateVoiceStatusMovesTheCallToFailOrSuccess()
        Query("insert into TempCallRecord values(7,'t7','3','k','Channel1','" & Now & "',1,'" & Now & "',1,'9876543210','a.wav','Dialing',' ',1,'amit',1)")
        Query("insert into TempCallRecord values(8,'t8','4','k','Channel2','" & Now & "',1,'" & Now & "',1,'9876543211','b.wav','Dialing',' ',1,'amit',1)")
        Query("insert into TempCallRecord values(9,'t9','5','k','Channel3','" & Now & "',1,'" & Now & "',1,'9876543212','c.wav','Dialing',' ',1,'amit',1)")
        Dim replies As New List(Of String)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:18098/")
        listener.Start()
        Dim taker As New Threading.Thread(Sub()
                                              Try
                                                  While True
                                                      Dim context = listener.GetContext()
                                                      replies.Add(context.Request.RawUrl)
                                                      context.Response.Close()
                                                  End While
                                              Catch ex As Exception
                                              End Try
                                          End Sub)
        taker.Start()
        Dim engine = Process.Start(New ProcessStartInfo("mono", "SipEngine.exe") With {.UseShellExecute = False, .WorkingDirectory = Application.StartupPath})
        Try
            Assert.True(WaitFor(Function() Responds("http://localhost:8090/state?channel=1")))
            Assert.Equal("Voice Status Updated.", Ask("/updatevoicestatus?uid=7&calledon=now&calltime=0"))
            Assert.Equal("Voice Status Updated.", Ask("/updatevoicestatus?uid=8&calledon=now&calltime=12"))

            ' A result the database cannot take is answered as a failure, and the call stays.
            Query("alter table fail add column extra TEXT")
            Assert.NotEqual("Voice Status Updated.", Ask("/updatevoicestatus?uid=9&calledon=now&calltime=0"))
        Finally
            engine.Kill()
            engine.WaitForExit()
            listener.Close()
        End Try
        Assert.Equal({"t7|Channel1|0"}, Query("select transactionid||'|'||channel||'|'||calltime from fail"))
        Assert.Equal({"t8|Channel2|12"}, Query("select transactionid||'|'||channel||'|'||calltime from success"))
        Assert.Equal({"9"}, Query("select MessageId from TempCallRecord"))
        Assert.Equal({"/Reply?ID=7&Status=Fail", "/Reply?ID=8&Status=Success"}, replies)
    End Sub

    ' An outbox insert that fails for a reason other than a lock is answered, not retried for ever.
    <Fact>
    Public Sub AnOutboxThatCannotTakeTheCallAnswersTheError()
        Query("alter table outbox add column extra TEXT")
        Assert.NotEqual("Submitted Successfully...", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543210&typeofcall=text&voice=hello.txt"))
        Assert.Equal({"5"}, Query("select Credit from UserManagement"))
    End Sub

    <Fact>
    Public Sub RefusalsSayWhy()
        Assert.Equal("Incomplete Parameter.", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543210&typeofcall=text"))
        Assert.Equal("Invalid User Name Or Password", Ask("/SendVoiceCall?username=amit&password=no&mobileno=9876543210&typeofcall=text&voice=hello.txt"))
        Query("update UserManagement set Credit=0")
        Assert.Equal("Your Credit Is 0", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543210&typeofcall=text&voice=hello.txt"))
        Query("update UserManagement set Credit=5, CheckActive=1, Validity='2020-01-01'")
        Assert.Equal("Your Validity is Expired", Ask("/SendVoiceCall?username=amit&password=pw&mobileno=9876543210&typeofcall=text&voice=hello.txt"))
        Assert.Equal({"False"}, Query("select CheckActive from UserManagement"))
        Assert.Empty(Query("select autono from outbox"))
    End Sub
End Class
