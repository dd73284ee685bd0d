Public Class FolderOutboxTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "drop" & Guid.NewGuid().ToString("N"))

    ' A fresh database with a voice profile naming an espeak-ng voice, and an empty folder.
    Public Sub New()
        Fresh()
        Query("insert into voiceprofile values('Default','English_(America)',100,0,18)")
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ' Drops the files in the folder and runs the folder outbox until it has taken them all.
    Private Sub DropInOutbox(ByVal ParamArray files() As String)
        For i As Integer = 0 To files.Length - 1 Step 2
            File.WriteAllText(Path.Combine(folder, files(i)), files(i + 1))
        Next
        dOutFlag = False
        Dim watcher As New DirOutboxClass(folder, folder & "/", "Channel3", 2, "Default")
        Dim t As New Threading.Thread(AddressOf watcher.CheckOutboxDir)
        t.Start()
        Assert.True(WaitFor(Function() Directory.GetFiles(folder, "*.txt").Length = 0))
        dOutFlag = True
        Assert.True(t.Join(5000))
    End Sub

    <Fact>
    Public Sub FileNamesMustHoldATenDigitMobile()
        DropInOutbox("12345.txt", "hi", "98765abcde.txt", "hi", "+919876543211.txt", "hi", "9876543212_2.txt", "hi")
        Assert.Equal({"9876543211", "9876543212"}, Query("select mobileno from outbox order by mobileno"))
    End Sub

    <Fact>
    Public Sub TextIsSpokenWaveNamedAndEmptyFilesDropped()
        Dim wave As String = Path.Combine(folder, "recorded.wav")
        File.WriteAllText(wave, "RIFF")
        DropInOutbox("9876543210.txt", "hello there", "9876543211.txt", wave, "9876543212.txt", "")
        Assert.Equal({"9876543210|Channel3|2|Pending", "9876543211|Channel3|2|Pending"},
                     Query("select mobileno||'|'||channel||'|'||priority||'|'||status from outbox order by mobileno"))
        Dim files = Query("select audiofile from outbox order by mobileno")
        Assert.Contains("/RecordedFiles/9876543210_", files(0))
        Assert.True(New FileInfo(files(0)).Length > 1000)
        Assert.Equal(wave, files(1))
    End Sub

    <Fact>
    Public Sub ForwardFolderLogsAKnownSenderAndCallsTheNumbersItNames()
        Query("insert into contactmaster values('9876500000','sales')")
        Query("insert into forwardgroup values('sales','Channel2',4)")
        File.WriteAllText(Path.Combine(folder, "9876500000.txt"), "9876500001,9876500002 call me")
        File.WriteAllText(Path.Combine(folder, "9876599999.txt"), "9876500003 hi")
        fOutFlag = False
        Dim watcher As New ForwardOutboxClass(folder, folder & "/", "Default")
        Dim t As New Threading.Thread(AddressOf watcher.CheckForwardDir)
        t.Start()
        Assert.True(WaitFor(Function() Directory.GetFiles(folder, "*.txt").Length = 0))
        fOutFlag = True
        Assert.True(t.Join(5000))

        Assert.Equal({"9876500000|9876500001,9876500002 call me"}, Query("select mobileno||'|'||message from inbox"))
        Assert.Equal({"9876500001|Channel2|4", "9876500002|Channel2|4"}, Query("select mobileno||'|'||channel||'|'||priority from outbox order by mobileno"))
        Assert.True(File.Exists(Query("select audiofile from outbox")(0)))
    End Sub
End Class
