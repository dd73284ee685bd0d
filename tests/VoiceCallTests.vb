Public Class VoiceCallTests
    Private Shared Sub Pending(ByVal autono As Integer, ByVal mobile As String, ByVal channel As String, ByVal priority As Integer)
        Query("insert into outbox values(" & autono & ",'" & mobile & "','/tmp/" & mobile & ".wav','" & channel & "','" & Now & "'," & priority & ",'Pending',0,1)")
    End Sub

    <Fact>
    Public Sub LineTakesItsOwnAndAnyChannelsCallsByPriority()
        Fresh()
        Pending(1, "9876500001", "Channel1", 2)
        Pending(2, "9876500002", "Channel2", 1)
        Pending(3, "9876500003", "Any", 1)
        Dim f As New frmStartVoiceCallNew
        f.cmdstart1_Click(Nothing, Nothing)
        Assert.True(WaitFor(Function() Query("select MessageId from TempCallRecord").Count = 2))
        f.cmdstop1_Click(Nothing, Nothing)
        Assert.True(thrVoiceCall(1).Join(5000))

        Assert.Equal({"1|9876500003|Channel1|/tmp/9876500003.wav", "2|9876500001|Channel1|/tmp/9876500001.wav"},
                     Query("select MessageId||'|'||mobileno||'|'||channel||'|'||audiofile from TempCallRecord order by MessageId"))
        Assert.Equal({"9876500002"}, Query("select mobileno from outbox"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub StoppedLineLeavesTheOutboxAndCanStartAgain()
        Fresh()
        Dim f As New frmStartVoiceCallNew
        f.cmdstart32_Click(Nothing, Nothing)
        Assert.False(f.cmdstart32.Enabled)
        f.cmdstop32_Click(Nothing, Nothing)
        Assert.True(thrVoiceCall(32).Join(5000))
        Assert.True(f.cmdstart32.Enabled)
        Assert.False(f.cmdstop32.Enabled)
        Assert.True(f.cmbvol32.Enabled)

        Pending(1, "9876500001", "Channel32", 1)
        Threading.Thread.Sleep(1500)
        Assert.Equal({"Pending"}, Query("select status from outbox"))
        f.Dispose()
    End Sub
End Class
