Public Class ScheduleTests
    <Fact>
    Public Sub DueCallMovesToTheOutboxOnceAndAFutureCallStays()
        Fresh()
        Query("insert into schedule values(1,'9876543210','a.wav','Channel1',2,'" & Now.AddMinutes(-1).ToString("yyyy-MM-dd") & "','" & Now.AddMinutes(-1).ToString("HH:mm") & "','UnProcessed')")
        Query("insert into schedule values(2,'9876543211','b.wav','Any',1,'" & Now.AddDays(1).ToString("yyyy-MM-dd") & "','10:30','UnProcessed')")
        scheduleflag = False
        Dim t As New Threading.Thread(AddressOf New ScheduleThread().CheckSchedule)
        t.Start()
        Assert.True(WaitFor(Function() Query("select autono from outbox").Count = 1))
        Threading.Thread.Sleep(1500)
        scheduleflag = True
        Assert.True(t.Join(5000))

        Assert.Equal({"9876543210|a.wav|Channel1|2|Pending"}, Query("select mobileno||'|'||audiofile||'|'||channel||'|'||priority||'|'||status from outbox"))
        Assert.Equal({"Processed", "UnProcessed"}, Query("select status from schedule order by autono"))
    End Sub

    ' An outbox entry that cannot be written, here for want of its audio file, fails at once.
    <Fact>
    Public Sub OutboxEntryThatCannotBeWrittenIsNotRetriedForEver()
        Fresh()
        Dim failed As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              CreateOutBoxEntry(1, "9876543210", Nothing, "Any", 1, 1)
                                          Catch ex As Exception
                                              failed = ex
                                          End Try
                                      End Sub) With {.IsBackground = True}
        t.Start()
        Assert.True(t.Join(5000))
        Assert.NotNull(failed)
        Assert.Empty(Query("select autono from outbox"))
    End Sub
End Class
