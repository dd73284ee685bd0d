Public Class WebVoiceOutboxTests
    Implements IDisposable

    Private Const Portal As String = "http://localhost:18095"
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "portal" & Guid.NewGuid().ToString("N"))
    Private ReadOnly audio As String = folder & "/audio/"
    Private ReadOnly server As Process

    ' A fresh database with devices on Channel1 and Channel2, and the web portal stand-in holding
    ' one account with three queued calls.
    Public Sub New()
        Fresh()
        Query("insert into portsetting values('Channel1','IMEI-111')")
        Query("insert into portsetting values('Channel2','IMEI-222')")
        ChannelStr = "Channel1,Channel2"
        Directory.CreateDirectory(audio)
        File.WriteAllText(folder & "/accounts.txt", "web1,secret,501" & vbLf)
        File.WriteAllText(folder & "/web1.txt", "9876511111,m1.wav" & vbLf & "9876522222,m2.wav" & vbLf & "9876533333,m3.wav" & vbLf)
        For Each name In {"m1.wav", "m2.wav", "m3.wav"}
            File.WriteAllText(folder & "/" & name, "RIFF")
        Next
        server = Process.Start(New ProcessStartInfo("mono", "WebPortal.exe 18095 " & folder) With {.UseShellExecute = False, .WorkingDirectory = Application.StartupPath})
        Assert.True(WaitFor(Function() Responds(Portal & "/MobileNewlogin.jsp?username=x&password=x")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub LoginShowsThePortalsStatus()
        Dim f As New frmOutboxWebVoice
        f.txtweb.Text = Portal
        Assert.Equal("Success", f.LoginStatus("web1", "secret", "IMEI-111"))
        Assert.Equal("Failed", f.LoginStatus("web1", "bad", "IMEI-111"))

        ' The program's own API answers without a colon: an error, and no status.
        http = New RedCorona.Net.HttpServer(18082, New MyHandler)
        Try
            f.txtweb.Text = "http://localhost:18082"
            Dim status As String = "unset"
            Assert.Equal({"Error"}, Answering(Sub() status = f.LoginStatus("web1", "secret", "IMEI-111")))
            Assert.Null(status)
        Finally
            http.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TickingLooksUpTheChannelsDevice()
        Dim f As New frmOutboxWebVoice
        f.Show()
        f.chk1.Checked = True
        Assert.True(f.Panel1.Visible)
        Assert.Equal("IMEI-111", f.txtmobid1.Text)
        Assert.Equal({"No Device"}, Answering(Sub() f.chk3.Checked = True))
        Assert.False(f.chk3.Checked)
        Assert.False(f.Panel3.Visible)
        f.Close()
    End Sub

    ' The screen shown with the portal's paths, and account k ticked and filled in for Channel<k>.
    Private Function OpenWithAccount(ByVal k As Integer) As frmOutboxWebVoice
        Dim f As New frmOutboxWebVoice
        f.Show()
        f.txtpath.Text = audio
        f.txtweb.Text = Portal
        CType(f.Controls.Find("chk" & k, True)(0), CheckBox).Checked = True
        Dim values() As String = {"txtuser", "web1", "txtpass", "secret", "txtfetch", "5", "txtmaxqsize", "2", "txtwebdelay", "100", "txtqdelay", "100", "cmbchannel", "Channel" & k, "cmbpriority", "3"}
        For i As Integer = 0 To values.Length - 1 Step 2
            f.Controls.Find(values(i) & k, True)(0).Text = values(i + 1)
        Next
        Return f
    End Function

    <Fact>
    Public Sub SavedAccountsAndPathsLoadAgain()
        Dim f = OpenWithAccount(2)
        Assert.Equal({"Save"}, Answering(Sub() f.cmdsave.PerformClick()))
        f.Close()

        f = New frmOutboxWebVoice
        f.Show()
        Assert.Equal({audio, Portal}, {f.txtpath.Text, f.txtweb.Text})
        Assert.True(f.chk2.Checked)
        Assert.False(f.chk1.Checked)
        Assert.Equal({"IMEI-222", "web1", "secret", "5", "2", "100", "100", "Channel2", "3"},
                     {f.txtmobid2.Text, f.txtuser2.Text, f.txtpass2.Text, f.txtfetch2.Text, f.txtmaxqsize2.Text, f.txtwebdelay2.Text, f.txtqdelay2.Text, f.cmbchannel2.Text, f.cmbpriority2.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub ReadingFillsTheOutboxUpToTheQueueSize()
        Dim f = OpenWithAccount(1)
        f.cmdstartread.PerformClick()
        Assert.True(WaitFor(Function() Query("select autono from outbox").Count = 2))
        Threading.Thread.Sleep(500)
        f.cmdstopread.PerformClick()
        Assert.True(thrVoiceWebRead(1).Join(5000))
        Assert.True(f.cmdstartread.Enabled)
        f.Close()

        Assert.Equal({"9876511111|Channel1|3|Pending", "9876522222|Channel1|3|Pending"}, Query("select mobileno||'|'||channel||'|'||priority||'|'||status from outbox order by autono"))
        Assert.True(File.Exists(audio & "m2.wav"))
        Assert.Equal({"9876533333,m3.wav"}, File.ReadAllLines(folder & "/web1.txt"))
    End Sub
End Class
