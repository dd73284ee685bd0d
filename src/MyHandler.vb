Imports System.Data.OleDb
Imports RedCorona.Net
Imports System.IO
Imports System.Threading
Imports SpeechLib
''' <summary>
''' Serves HTTP requests for voice calls by overriding Process. It takes call-status callbacks into
''' the success and fail tables, and queues or schedules calls after checking the user's credentials
''' and credit. Its instance fields carry state between helpers: FindPersonIndex fills person, vol,
''' rat, vformat and perindex, and the text-to-speech step in Process reads them.
''' </summary>
Public Class MyHandler
    Inherits SubstitutingFileReader

    ''' <summary>
    ''' person holds the voice description from the chosen profile and is matched against
    ''' voiceperson. speechtext holds the text read from the downloaded file. The pfname field is
    ''' hidden by the parameter of FindPersonIndex and by the local of the same name in Process.
    ''' </summary>
    Dim person, speechtext, pfname As String
    ''' <summary>
    ''' Set only when a voiceprofile row is found, so an unknown profile leaves the values from the
    ''' previous request (or zero) in place.
    ''' </summary>
    Dim vol, rat, vformat As Integer
    ''' <summary>
    ''' Index into Svoice.GetVoices for the profile's voice. If no description matches, it keeps its
    ''' earlier value, which is 0 on first use.
    ''' </summary>
    Dim perindex As Integer
    Dim spfstream As SpFileStream
    Dim i As Integer
    ''' <summary>
    ''' Declared with upper bound 10, so it has 11 slots. FillVoiceList writes one slot per
    ''' installed voice in GetVoices order.
    ''' </summary>
    Dim voiceperson(10) As String
    Dim Svoice As SpVoice
    Dim Token As ISpeechObjectToken
    Dim svsf As SpeechVoiceSpeakFlags
    ''' <summary>
    ''' Lock object for the success/fail inserts and the TempCallRecord delete that follows them.
    ''' </summary>
    Dim ObjLock As String = "2"
    ''' <summary>
    ''' Loaded by the constructor from replytable. While it is empty, SendReply sends nothing.
    ''' </summary>
    Dim replyUrlStr As String = ""

    ''' <summary>
    ''' Returns the next free autono for tblname by reading rows in descending autono order and
    ''' taking the first. For example, a largest autono of 41 gives 42. It uses the shared com5/dr5
    ''' on con, so the reader must be closed before those are reused.
    ''' </summary>
    Public Function FindNextNo(ByVal tblname As String) As Integer
        com5 = New OleDbCommand("select autono from " & tblname & " order by autono desc", con)
        dr5 = com5.ExecuteReader
        Dim a As Integer
        ' An empty table has no first row, so the result becomes 0 + 1 = 1.
        If dr5.Read = False Then
            a = 0
        Else
            a = dr5.Item("autono")
        End If
        dr5.Close()
        a = a + 1
        Return a
    End Function

    ''' <summary>
    ''' Fills voiceperson with the descriptions of the installed SAPI voices. Their order matches
    ''' GetVoices, so a slot index can later be passed to GetVoices.Item. It also resets the class
    ''' field i, which Process uses as a loop counter.
    ''' </summary>
    Private Sub FillVoiceList()
        i = 0
        Svoice = New SpVoice
        For Each Token In Svoice.GetVoices
            voiceperson(i) = Token.GetDescription
            i = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Loads the voice settings for profile pfname, then finds which installed voice has that
    ''' profile's VPersonName description. Process calls this only for text calls, just before
    ''' synthesis.
    ''' </summary>
    Private Sub FindPersonIndex(ByVal pfname As String)
        com5 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
        ' If() turns a Nothing profile name into an empty string, so the parameter is never null.
        com5.Parameters.AddWithValue("?", If(pfname, ""))
        dr5 = com5.ExecuteReader
        If dr5.Read Then
            person = dr5.Item("VPersonName")
            vol = dr5.Item("volume") : rat = dr5.Item("rate") : vformat = dr5.Item("ftype")
        End If
        dr5.Close()
        FillVoiceList()
        ' Scans all 11 slots and stops at the first description equal to person. Later duplicates
        ' are ignored.
        For i = 0 To voiceperson.GetUpperBound(0)
            If person = voiceperson(i) Then
                perindex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves remoteFilename to localFilename. It then rereads that same stream as MP3 and writes an
    ''' 8 kHz, 16-bit, mono WAV named after the local file plus ".wav" under StartupPath\Webfiles.
    ''' The return value is the number of bytes downloaded. Exceptions are only written to the
    ''' console, so a failure during conversion still returns the bytes already counted.
    ''' </summary>
    Public Function DownloadFile(ByVal remoteFilename As String, ByVal localFilename As String) As Integer
        Dim iBytesProcessed As Integer = 0
        Dim oResponseStream As Stream = Nothing
        Dim oFileStream As Stream = Nothing
        Dim oRequest As System.Net.WebRequest
        Dim oResponse As System.Net.WebResponse = Nothing
        Try
            oRequest = System.Net.WebRequest.Create(remoteFilename)
            If oRequest IsNot Nothing Then
                oResponse = oRequest.GetResponse
                If oResponse IsNot Nothing Then
                    oResponseStream = oResponse.GetResponseStream
                    oFileStream = File.Create(localFilename)
                    ' VB array bounds are inclusive, so this buffer holds 4097 bytes. Each Read
                    ' may fill fewer.
                    Dim buffer = New Byte(4096) {}
                    Dim bytesRead As Integer
                    ' Stops once Read returns 0. That last pass writes zero bytes and adds nothing
                    ' to the count.
                    Do
                        bytesRead = oResponseStream.Read(buffer, 0, buffer.Length)
                        oFileStream.Write(buffer, 0, bytesRead)
                        iBytesProcessed += bytesRead
                    Loop While bytesRead > 0
                End If
            End If
            ' File.Create opens the stream for read and write. Rewinding lets Mp3FileReader decode
            ' the file just written from its start.
            oFileStream.Position = 0
            ' Target format is 8000 Hz, 16 bits per sample, one channel.
            Dim outFormat As New NAudio.Wave.WaveFormat(8000, 16, 1)
            Dim ReaderObj As New NAudio.Wave.Mp3FileReader(oFileStream)
            Dim convstream As New NAudio.Wave.WaveFormatConversionStream(outFormat, ReaderObj)
            ' The name keeps the original extension, so "msg.mp3" becomes "msg.mp3.wav". Process
            ' rebuilds this exact path to find the converted file.
            NAudio.Wave.WaveFileWriter.CreateWaveFile(Application.StartupPath & "\Webfiles\" & New System.IO.FileInfo(localFilename).Name & ".wav", convstream)
        Catch exErr As Exception
            Console.WriteLine(exErr.Message)
        Finally
            ' Runs on success and on error, closing whichever of the three objects was created.
            If oResponse IsNot Nothing Then oResponse.Close()
            If oResponseStream IsNot Nothing Then oResponseStream.Close()
            If oFileStream IsNot Nothing Then oFileStream.Close()
        End Try
        Return iBytesProcessed
    End Function
    ''' <summary>
    ''' Runs the whole request inside SyncLock HSNo, so requests that lock the same object run one
    ''' at a time. The path in urlparts(0) picks the action. "/updatevoicestatus" records a finished
    ''' call without credentials. Otherwise the user is authenticated and "/SendVoiceCall" or
    ''' "/ScheduleVoiceCall" queues calls and deducts credit. Handled paths return True with a
    ''' message in response.Content, and exceptions become that message.
    ''' </summary>
    Overrides Function Process(ByVal server As HttpServer, ByVal request As HttpRequest, ByVal response As HttpResponse) As Boolean
        Dim tran As OleDbTransaction
        SyncLock HSNo
            Try
                Dim UserName, Password, MobileNo, TypeofCall, channel, pfname As String
                Dim voice, answer, webfolder As String
                Dim priority As String

                Dim tcon As OleDbConnection = New OleDbConnection
                Dim dr As OleDbDataReader
                Dim credit, callcount As Integer
                Dim com, com2 As OleDbCommand
                Dim msgid As Integer
                Dim filesizedownload As Long
                Dim tot As Integer
                Dim dtdate, dttime, webfile As String
                Dim urlparts() As String
                ' Turns both '?' and '&' into '=' before splitting, so element 0 is the path. For
                ' example, "/SendVoiceCall?username=a&password=b" gives
                ' {"/SendVoiceCall","username","a","password","b"}.
                urlparts = request.Url.Replace("?", "=").Replace("&", "=").Split("=")
                answer = ""
                ' -1 means no number has been fetched from the table yet; the first insert calls
                ' FindNextNo and later ones add 1. dno counts the calls queued in this request and
                ' is what gets deducted from credit.
                Dim outboxno As Integer = -1
                Dim scheduleno As Integer = -1
                Dim dno As Integer = 0
                webfolder = MainModule.AppPath & "\WebFiles\"
                ' Exit Function returns the default False with no content for an empty path and
                ' for favicon requests.
                If urlparts(0) = "" Then
                    Exit Function
                End If
                If urlparts(0) = "/favicon.ico" Then
                    Exit Function
                End If
                UserName = request.Query("username")
                Password = request.Query("password")
                MobileNo = request.Query("mobileno")
                TypeofCall = request.Query("typeofcall")
                voice = request.Query("voice")
                ' URL-decoding and then HTML-decoding restore escaped characters in the file
                ' location before it is split into a file name.
                voice = System.Web.HttpUtility.UrlDecode(voice)
                voice = System.Web.HttpUtility.HtmlDecode(voice)
                If urlparts(0) = "/updatevoicestatus" Then
                    Dim msgid1 As String = request.Query("uid").ToString()
                    Dim callondate As String = request.Query("calledon").ToString()
                    Dim calltime As String = request.Query("calltime").ToString()

                    ' HTTPLog grows at the front, so the newest entry comes first.
                    HTTPLog = HTTPLog.Insert(0, "Uid: " & msgid1 & " CallDone: " & callondate & " CallTime: " & calltime & vbCrLf)

                    Try
                        ' tcon is a separate connection that carries only the insert transactions.
                        ' The lookup and the later delete and update use con and con2.
                        tcon.ConnectionString = ConStr
                        tcon.Open()
                        Dim Cmd As OleDbCommand
                        ' Columns are read by position below, so TempCallRecord's column order
                        ' must stay fixed. Positions 9 to 11 are not used.
                        Cmd = New OleDbCommand("SELECT * FROM TempCallRecord WHERE MessageId=?", con)
                        Cmd.Parameters.AddWithValue("?", msgid1)
                        MainModule.dr = Cmd.ExecuteReader
                        If MainModule.dr.Read Then
                            Dim transactionid1 As String = MainModule.dr.GetValue(1)
                            Dim outboxidstr As String = MainModule.dr.GetValue(2)
                            Dim apikey1 As String = MainModule.dr.GetValue(3)
                            Dim mobileno1 As String = MainModule.dr.GetValue(4)
                            Dim submitdate As Date = MainModule.dr.GetValue(5)
                            Dim mulmob1 As Integer = MainModule.dr.GetValue(6)
                            Dim scheduledate As Date = MainModule.dr.GetValue(7)
                            Dim smsno1 As Integer = MainModule.dr.GetValue(8)
                            Dim smsrectype1 As String = MainModule.dr.GetValue(12)
                            Dim dno1 As Integer = MainModule.dr.GetValue(13)
                            Dim uname1 As String = MainModule.dr.GetValue(14)
                            Dim priority1 As Integer = MainModule.dr.GetValue(15)
                            ' The reader is closed before any write so the shared connections are
                            ' free for the commands that follow.
                            MainModule.dr.Close()
                            ' A calltime of "0" means the call never connected; such records go to
                            ' the fail table instead of success.
                            If calltime <> "0" Then                  'call connected
                                SyncLock ObjLock
                                    Try
                                        ' Retries until the insert commits. A "currently locked"
                                        ' error rolls back, undoes the counter step so the same
                                        ' number is tried again, waits 20 ms and loops. Any other
                                        ' error rolls back and is rethrown to the ex1 handler,
                                        ' which returns its message.
                                        While (True)
                                            Try
                                                tran = tcon.BeginTransaction(IsolationLevel.ReadCommitted)
                                                ' SAuto -1 means the success numbering has not been
                                                ' started yet. The first callback reads max+1 from
                                                ' the table and later ones increment in memory. For
                                                ' example, a largest autono of 41 gives 42, then 43.
                                                If SAuto = (-1) Then
                                                    SAuto = FindNextNo("success")
                                                Else
                                                    SAuto = SAuto + 1
                                                End If
                                                Dim qry As String
                                                ' Values are positional and must match the success
                                                ' table's column order. Only calltime is passed as a
                                                ' parameter; the fixed true and 'CALL_END' fill the
                                                ' status columns.
                                                qry = "insert into success values(" & SAuto & ",'" & transactionid1 & "','" & Rep(outboxidstr) & "','" & apikey1 & "','" & mobileno1 & "','" & submitdate & "'," & mulmob1 & ",'" & scheduledate & "'," & smsno1 & ",?,true,'CALL_END','" & smsrectype1 & "','" & dno1 & "','" & uname1 & "')"
                                                MainModule.com2 = New OleDbCommand(qry, tcon, tran)
                                                MainModule.com2.Parameters.AddWithValue("?", calltime)
                                                MainModule.com2.ExecuteNonQuery()
                                                tran.Commit()
                                                Exit While
                                            Catch ex As Exception
                                                If ex.Message.ToLower().Contains("currently locked") Then
                                                    tran.Rollback()
                                                    SAuto = SAuto - 1
                                                    Thread.Sleep(20)
                                                    Continue While
                                                End If
                                                tran.Rollback()
                                                Throw
                                            End Try

                                        End While
                                    Finally
                                        ' Closes tcon once the loop ends. The outer Finally closes
                                        ' it again, and OleDbConnection.Close may be called on a
                                        ' closed connection without error.
                                        tcon.Close()
                                    End Try
                                    ' The temporary record is removed only after its success row
                                    ' has committed, and still under ObjLock.
                                    MainModule.com2 = New OleDbCommand("DELETE FROM TempcallRecord WHERE MessageId=?", con2)
                                    MainModule.com2.Parameters.AddWithValue("?", msgid1)
                                    MainModule.com2.ExecuteNonQuery()
                                End SyncLock
                                HTTPLog = HTTPLog.Insert(0, "Success Entry." & vbCrLf)

                                ' The record's mobile-number value is passed as the channel for
                                ' the DTMF lookup. If that call throws, the committed success row
                                ' stays and the request answers with the exception message.
                                Dim Succres As String = ReceiveDTMF(mobileno1)
                                ' Uses SAuto as the key of the row just inserted. This holds
                                ' because the whole of Process runs under the HSNo lock.
                                MainModule.com2 = New OleDbCommand("update success set dtmfentry=? where autono=" & SAuto, con2)
                                MainModule.com2.Parameters.AddWithValue("?", Succres)
                                MainModule.com2.ExecuteNonQuery()
                                HTTPLog = HTTPLog.Insert(0, "DTMF Entry updated in Success Entry." & vbCrLf)
                                ' msgid1 is a String, so comparing it with 0 converts it to a
                                ' number. A non-numeric uid throws and is answered through the ex1
                                ' handler.
                                If msgid1 <> 0 Then
                                    SendReply(msgid1, "Success", calltime, "true", "CALL_END", smsrectype1, mobileno1, "")
                                End If
                            Else
                                SyncLock ObjLock
                                    Try
                                        While (True)
                                            Try
                                                tran = tcon.BeginTransaction(IsolationLevel.ReadCommitted)
                                                If FAuto = (-1) Then
                                                    FAuto = FindNextNo("fail")
                                                Else
                                                    FAuto = FAuto + 1
                                                End If
                                                Dim qry As String
                                                ' Unlike the success insert, calltime is
                                                ' concatenated as a number, a blank string fills one
                                                ' column, and priority1 is written last.
                                                qry = "insert into fail values(" & FAuto & ",'" & transactionid1 & "','" & Rep(outboxidstr) & "','" & apikey1 & "','" & mobileno1 & "','" & submitdate & "'," & mulmob1 & ",'" & scheduledate & "'," & calltime & ",'CALL_END','" & smsrectype1 & "',' ','" & dno1 & "'," & priority1 & ")"
                                                MainModule.com2 = New OleDbCommand(qry, tcon, tran)
                                                MainModule.com2.ExecuteNonQuery()
                                                tran.Commit()
                                                Exit While
                                            Catch ex As Exception
                                                If ex.Message.ToLower().Contains("currently locked") Then
                                                    tran.Rollback()
                                                    FAuto = FAuto - 1
                                                    Thread.Sleep(20)
                                                    Continue While
                                                End If
                                                tran.Rollback()
                                                Throw
                                            End Try

                                        End While
                                    Finally
                                        tcon.Close()
                                    End Try
                                    MainModule.com2 = New OleDbCommand("DELETE FROM TempcallRecord WHERE MessageId=?", con2)
                                    MainModule.com2.Parameters.AddWithValue("?", msgid1)
                                    MainModule.com2.ExecuteNonQuery()
                                End SyncLock
                                HTTPLog = HTTPLog.Insert(0, "Fail Entry." & vbCrLf)
                                If msgid1 <> 0 Then
                                    SendReply(msgid1, "Fail", calltime, "true", "CALL_END", smsrectype1, mobileno1, "")
                                End If

                            End If
                        Else
                            ' No matching temporary record: the reader is closed and the request
                            ' still answers "Voice Status Updated.".
                            MainModule.dr.Close()
                        End If

                    Catch ex1 As Exception
                        ' Returning inside Try still runs the Finally, so tcon gets closed.
                        response.Content = ex1.Message
                        Return True
                    Finally
                        tcon.Close()
                    End Try
                    response.Content = "Voice Status Updated."
                    HTTPLog = HTTPLog.Insert(0, "Voice Status Updated." & vbCrLf)

                    Return True
                End If

                ' VB string equality treats Nothing and "" as equal, so a missing or empty value
                ' for any of the five parameters is rejected.
                If UserName = Nothing Or Password = Nothing Or MobileNo = Nothing Or TypeofCall = Nothing Or voice = Nothing Then
                    response.Content = "Incomplete Parameter."
                    Return True
                End If
                ' Matches only users whose validity is later than now and whose credit is above
                ' zero. When nothing matches, the Else branch runs a second query to explain why.
                com = New OleDbCommand("select * from UserManagement where UserName=? and UPassword=? and Validity > #" & Now & "# and Credit > 0", con)
                com.Parameters.AddWithValue("?", UserName)
                com.Parameters.AddWithValue("?", Password)
                dr = com.ExecuteReader
                If dr.Read = True Then
                    ' Column 4 must be True for the user to submit. By position, column 3 is
                    ' credit and columns 5, 6 and 7 are the user's default priority, channel and
                    ' profile.
                    If dr.GetValue(4) = True Then
                        Try
                            ' A priority in the request overrides the user's default. Any
                            ' exception while reading it falls back to 1.
                            If request.Query("priority") = "" Then
                                priority = dr.GetValue(5)
                            Else
                                priority = request.Query("priority")
                            End If
                        Catch ex As Exception
                            priority = 1
                        End Try
                        Try
                            If request.Query("mobiledeviceid") = "" Then
                                channel = dr.GetValue(6)
                            Else
                                channel = request.Query("mobiledeviceid")
                            End If
                        Catch ex As Exception
                            channel = "Any"
                        End Try
                        ' ProperCase normalises the channel text, so "any" becomes "Any".
                        channel = StrConv(channel, VbStrConv.ProperCase)
                        Try
                            If request.Query("profile") = "" Then
                                pfname = dr.GetValue(7)
                            Else
                                pfname = request.Query("profile")
                            End If
                        Catch ex As Exception
                            pfname = ""
                        End Try
                        pfname = StrConv(pfname, VbStrConv.ProperCase)

                        Try
                            If request.Query("msgid") = "" Then
                                msgid = 0
                            Else
                                ' Assigning the query text to an Integer converts it. Non-numeric
                                ' text throws and the Catch sets msgid to 0.
                                msgid = request.Query("msgid")
                            End If
                        Catch ex As Exception
                            msgid = 0
                        End Try

                        ' For text calls, the downloaded file is read as plain text and spoken
                        ' into a new WAV with the profile's voice settings. Other types use the
                        ' WAV that DownloadFile converted.
                        If TypeofCall.ToLower = "text" Then
                            FindPersonIndex(pfname)
                            ' Keeps the part after the last slash, counting backslashes as
                            ' slashes. For example, "files\msg.txt" becomes "msg.txt", then
                            ' webfolder & "msg.txt".
                            webfile = voice.Substring(voice.Replace("\", "/").LastIndexOf("/") + 1)
                            webfile = webfile.Insert(0, webfolder)
                            ' A file already in the web folder is reused without downloading it
                            ' again.
                            If (File.Exists(webfile) = False) Then
                                filesizedownload = DownloadFile(voice, webfile)
                                ' Only a positive byte count is required here, because only the
                                ' raw downloaded file is read in this branch.
                                If filesizedownload > 0 Then
                                    voice = webfile
                                Else
                                    dr.Close()
                                    response.Content = "Invalid File."
                                    Return True
                                End If
                            Else
                                voice = webfile
                            End If
                            Dim sr As New StreamReader(voice)
                            speechtext = sr.ReadToEnd()
                            sr.Close()
                            ' The output name is the first 10 characters of MobileNo plus the
                            ' current date-time text, with '/', ':' and spaces changed to '_' so
                            ' it is a valid file name.
                            voice = webfolder & Left(MobileNo, 10) & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"

                            Svoice = New SpVoice
                            spfstream = New SpFileStream

                            ' The format type has to be set before Open, which creates the file in
                            ' that format.
                            spfstream.Format.Type = vformat
                            spfstream.Open(voice, SpeechStreamFileMode.SSFMCreateForWrite, False)
                            ' Sends synthesized audio to the file instead of the speakers. Rate,
                            ' volume and voice come from the values FindPersonIndex loaded.
                            Svoice.AudioOutputStream = spfstream
                            Svoice.Rate = rat
                            Svoice.Volume = vol
                            Svoice.Voice = Svoice.GetVoices.Item(perindex)
                            ' svsf is never assigned, so its value is 0 (default flags), and Speak
                            ' returns only after the whole text is spoken. That is why the stream
                            ' can be closed on the next line.
                            Svoice.Speak(speechtext, svsf)
                            spfstream.Close()
                        Else
                            ' For audio calls, voice becomes the path of the converted WAV, built
                            ' the same way as in DownloadFile.
                            webfile = voice.Substring(voice.Replace("\", "/").LastIndexOf("/") + 1)
                            webfile = webfile.Insert(0, webfolder)
                            If (File.Exists(webfile) = False) Then
                                filesizedownload = DownloadFile(voice, webfile)
                                If filesizedownload > 0 Then
                                    voice = Application.StartupPath & "\Webfiles\" & (New System.IO.FileInfo(webfile)).Name & ".wav"
                                Else
                                    dr.Close()
                                    response.Content = "Invalid File."
                                    Return True
                                End If
                            Else
                                voice = Application.StartupPath & "\Webfiles\" & (New System.IO.FileInfo(webfile)).Name & ".wav"
                            End If
                            ' A raw file can exist while its WAV does not, for example after a
                            ' failed conversion, so the WAV itself is checked before queuing.
                            If File.Exists(voice) = False Then
                                dr.Close()
                                response.Content = "Invalid File."
                                Return True
                            End If
                        End If
                        ' Path comparison is case-sensitive, so a path in other letter case queues
                        ' nothing but still returns True.
                        If urlparts(0) = "/SendVoiceCall" Then
                            If System.Web.HttpUtility.UrlDecode(request.Query("mobileno")).Contains(",") Then
                                Dim mobileArr() As String = System.Web.HttpUtility.UrlDecode(request.Query("mobileno")).Split(",")
                                tot = mobileArr.Length
                                credit = dr.GetValue(3)
                                ' Credit caps how many numbers are queued. For example, credit 3
                                ' with 5 numbers queues only the first 3.
                                If (credit < tot) Then
                                    callcount = dr.GetValue(3)
                                Else
                                    callcount = mobileArr.Length
                                End If
                                For i = 0 To callcount - 1
                                    MobileNo = mobileArr(i)

                                    ' Reads max+1 from outbox once, then counts up locally for
                                    ' each further number in this request.
                                    If (outboxno = -1) Then
                                        outboxno = FindNextNo("outbox")
                                    Else
                                        outboxno = outboxno + 1
                                    End If
                                    Dim inserted As Boolean = False
                                    ' On a "locked" error the same outboxno is retried every 20 ms
                                    ' until it inserts. Other errors go to the outer Catch.
                                    While (inserted = False)
                                        Try
                                            ' Outbox columns in order: id, number, WAV path,
                                            ' channel, submit time, priority, status 'Pending',
                                            ' msgid and 1.
                                            com = New OleDbCommand("insert into outbox values(" & outboxno & ",'" & Rep(MobileNo) & "','" & Rep(voice) & "',?,'" & Now & "',?,'Pending'," & msgid & ",1) ", con)
                                            com.Parameters.AddWithValue("?", channel)
                                            com.Parameters.AddWithValue("?", priority)
                                            com.ExecuteNonQuery()
                                            inserted = True
                                        Catch eri As Exception
                                            If eri.Message.Contains("locked") = True Then
                                                Thread.Sleep(20)
                                            Else
                                                Throw
                                            End If
                                        End Try
                                    End While

                                    ' Counts this call so its credit can be deducted after the
                                    ' loop.
                                    dno += 1

                                Next
                            Else
                                ' A single number is queued without comparing its count against
                                ' credit; only the credit > 0 check in the login query applies.
                                tot = 1
                                If (outboxno = -1) Then
                                    outboxno = FindNextNo("outbox")
                                Else
                                    outboxno = outboxno + 1
                                End If
                                Dim inserted As Boolean = False
                                While (inserted = False)
                                    Try
                                        com = New OleDbCommand("insert into outbox values(" & outboxno & ",'" & Rep(MobileNo) & "','" & Rep(voice) & "',?,'" & Now & "',?,'Pending'," & msgid & ",1) ", con)
                                        com.Parameters.AddWithValue("?", channel)
                                        com.Parameters.AddWithValue("?", priority)
                                        com.ExecuteNonQuery()
                                        inserted = True
                                    Catch eri As Exception
                                        If eri.Message.Contains("locked") = True Then
                                            Thread.Sleep(20)
                                        Else
                                            Throw
                                        End If
                                    End Try
                                End While

                                dno += 1
                            End If
                            credit = dr.GetValue(3)
                            ' Deducts the queued calls from the credit read at login. For example,
                            ' 10 - 3 is stored as '7'. Val returns a Double, which is written as a
                            ' quoted literal.
                            com2 = New OleDbCommand("UPDATE UserManagement SET Credit='" & Val(credit - dno) & "' WHERE UserName=?", con)
                            com2.Parameters.AddWithValue("?", UserName)
                            com2.ExecuteNonQuery()
                            response.Content = "Submitted Successfully..."
                        ElseIf urlparts(0) = "/ScheduleVoiceCall" Then
                            ' Date and time are stored as decoded text without parsing. If() turns
                            ' a missing value into "".
                            dtdate = request.Query("date")
                            dtdate = System.Web.HttpUtility.UrlDecode(dtdate)
                            dttime = request.Query("time")
                            dttime = System.Web.HttpUtility.UrlDecode(dttime)
                            If System.Web.HttpUtility.UrlDecode(request.Query("mobileno")).Contains(",") Then
                                Dim mobileArr() As String = System.Web.HttpUtility.UrlDecode(request.Query("mobileno")).Split(",")
                                tot = mobileArr.Length
                                credit = dr.GetValue(3)
                                If (credit < tot) Then
                                    callcount = dr.GetValue(3)
                                Else
                                    callcount = mobileArr.Length
                                End If
                                For i = 0 To callcount - 1
                                    MobileNo = mobileArr(i)

                                    If (scheduleno = -1) Then
                                        scheduleno = FindNextNo("schedule")
                                    Else
                                        scheduleno = scheduleno + 1
                                    End If

                                    ' Unlike outbox, schedule inserts have no lock-retry loop, so
                                    ' an error goes straight to the outer Catch.
                                    com2 = New OleDbCommand("insert into schedule values(" & scheduleno & ",'" & Rep(MobileNo) & "','" & Rep(voice) & "',?,?,?,?,'UnProcessed') ", con)
                                    com2.Parameters.AddWithValue("?", channel)
                                    com2.Parameters.AddWithValue("?", priority)
                                    com2.Parameters.AddWithValue("?", If(dtdate, ""))
                                    com2.Parameters.AddWithValue("?", If(dttime, ""))
                                    com2.ExecuteNonQuery()

                                    dno += 1

                                Next
                            Else
                                tot = 1

                                If (scheduleno = -1) Then
                                    scheduleno = FindNextNo("schedule")
                                Else
                                    scheduleno = scheduleno + 1
                                End If

                                com2 = New OleDbCommand("insert into schedule values(" & scheduleno & ",'" & Rep(MobileNo) & "','" & Rep(voice) & "',?,?,?,?,'UnProcessed') ", con)
                                com2.Parameters.AddWithValue("?", channel)
                                com2.Parameters.AddWithValue("?", priority)
                                com2.Parameters.AddWithValue("?", If(dtdate, ""))
                                com2.Parameters.AddWithValue("?", If(dttime, ""))
                                com2.ExecuteNonQuery()

                                dno += 1
                            End If
                            ' Same deduction as for immediate calls, using dno from the scheduling
                            ' loop.
                            credit = dr.GetValue(3)
                            com2 = New OleDbCommand("UPDATE UserManagement SET Credit='" & Val(credit - dno) & "' WHERE UserName=?", con)
                            com2.Parameters.AddWithValue("?", UserName)
                            com2.ExecuteNonQuery()
                            response.Content = "Submitted Successfully..."

                        End If

                    Else
                        response.Content = "InActive User"
                    End If
                    dr.Close()
                Else
                    dr.Close()
                    ' Looks the user up without the validity and credit filters to tell which
                    ' condition failed.
                    com = New OleDbCommand("select * from UserManagement where UserName=? and UPassword=?", con)
                    com.Parameters.AddWithValue("?", UserName)
                    com.Parameters.AddWithValue("?", Password)
                    dr = com.ExecuteReader
                    If dr.Read = True Then
                        If (dr.GetValue(0) = UserName And dr.GetValue(1) = Password) Then
                            ' Both checks can match. The credit message is set later and so
                            ' overrides the expiry message; either one also sets CheckActive to
                            ' False.
                            If Not dr.GetValue(2) > Now Then
                                answer = "Your Validity is Expired"
                                com2 = New OleDbCommand("Update UserManagement SET CheckActive=False WHERE UserName=?", con)
                                com2.Parameters.AddWithValue("?", UserName)
                                com2.ExecuteNonQuery()
                                com2.Dispose()
                            End If
                            If Not dr.GetValue(3) > 0 Then
                                answer = "Your Credit Is 0"
                                com2 = New OleDbCommand("Update UserManagement SET CheckActive=False WHERE UserName=?", con)
                                com2.Parameters.AddWithValue("?", UserName)
                                com2.ExecuteNonQuery()
                                com2.Dispose()
                            End If
                            ' If neither check matched, answer is still "" and the response is
                            ' empty.
                            response.Content = answer
                        End If
                        dr.Close()
                        Return True
                    Else
                        response.Content = "Invalid User Name Or Password"
                        Return True
                    End If
                End If
                Return True
            Catch ex As Exception
                ' Any exception not handled above is logged at the front of HTTPLog and returned
                ' as the response text.
                HTTPLog = HTTPLog.Insert(0, ex.Message & vbCrLf)
                response.Content = ex.Message
                Return True
            End Try
        End SyncLock
    End Function
    ''' <summary>
    ''' Fills the placeholders in replyUrlStr with URL-encoded values and sends a GET to the result,
    ''' reading the body and discarding it. Placeholders are matched case-insensitively, so
    ''' "&lt;MsgId&gt;" works too. Every error is swallowed, so a failed reply never affects the
    ''' caller.
    ''' </summary>
    Private Sub SendReply(ByVal msgid As Integer, ByVal callstatus As String, ByVal duration As Integer, ByVal callcom As Boolean, ByVal reason As String, ByVal detail As String, ByVal chnl As String, ByVal ftext As String)
        Try

            ' Always reports the moment of sending in day/month/year 24-hour form, not the time of
            ' the call.
            Dim newdate = Now.ToString("dd/MM/yyyy HH:mm")
            Dim callisue As String
            ' callcom becomes the text YES or NO for the <callcomplete> placeholder.
            If callcom = True Then
                callisue = "YES"
            Else
                callisue = "NO"
            End If

            If replyUrlStr <> "" Then

                Dim urlstr As String = replyUrlStr

                ' With Start and Count omitted, Replace substitutes every occurrence of the
                ' placeholder.
                urlstr = Replace(urlstr, "<msgid>", System.Web.HttpUtility.UrlEncode(msgid), , , CompareMethod.Text)


                urlstr = Replace(urlstr, "<callstatus>", System.Web.HttpUtility.UrlEncode(callstatus), , , CompareMethod.Text)

                urlstr = Replace(urlstr, "<calltime>", System.Web.HttpUtility.UrlEncode(newdate), , , CompareMethod.Text)

                urlstr = Replace(urlstr, "<duration>", System.Web.HttpUtility.UrlEncode(duration), , , CompareMethod.Text)

                urlstr = Replace(urlstr, "<callcomplete>", System.Web.HttpUtility.UrlEncode(callisue), , , CompareMethod.Text)

                urlstr = Replace(urlstr, "<reason>", System.Web.HttpUtility.UrlEncode(reason), , , CompareMethod.Text)

                urlstr = Replace(urlstr, "<detail>", System.Web.HttpUtility.UrlEncode(detail), , , CompareMethod.Text)

                urlstr = Replace(urlstr, "<failtext>", System.Web.HttpUtility.UrlEncode(ftext), , , CompareMethod.Text)

                urlstr = Replace(urlstr, "<channel>", System.Web.HttpUtility.UrlEncode(chnl), , , CompareMethod.Text)

                Dim webrequest As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(urlstr)
                Dim resp As System.Net.HttpWebResponse = webrequest.GetResponse()
                Dim content = resp.GetResponseStream()
                Dim reader As New StreamReader(content)
                reader.ReadToEnd()
                reader.Close()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks a local HTTP service for the DTMF tones of the last wave file on a channel and returns
    ''' them as one string. For example, a "Filter" array of "1" and "2" prints as indented JSON,
    ''' and removing quotes, brackets, line breaks and spaces leaves "1,2". Errors are not caught
    ''' here and reach the caller.
    ''' </summary>
    Public Function ReceiveDTMF(ByVal chnl As String) As String

        ' Drops the word "Channel" so only the identifier after it goes into the query, for
        ' example "Channel3" gives "3".
        chnl = chnl.Replace("Channel", "")
        Dim jsonres As String
        Dim dtmfstr As String
        Dim url As String = "http://localhost:8090/GetLastWaveFileDTMFTone?channel=" & chnl
        Dim webrequest As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(url)
        Dim resp As System.Net.HttpWebResponse = webrequest.GetResponse()
        Dim content = resp.GetResponseStream()
        Dim reader As New StreamReader(content)
        jsonres = reader.ReadToEnd()
        reader.Close()
        HTTPLog = HTTPLog.Insert(0, "URL = " & url & vbCrLf)

        ' DeserializeObject returns a Json.NET object, which is indexed late-bound by property
        ' name.
        Dim obres = Newtonsoft.Json.JsonConvert.DeserializeObject(jsonres)
        dtmfstr = obres("Filter").ToString().Replace(Chr(34), "")
        dtmfstr = dtmfstr.Replace("[", "")
        dtmfstr = dtmfstr.Replace("]", "")
        dtmfstr = dtmfstr.Replace(vbCrLf, "").Replace(vbLf, "")
        dtmfstr = dtmfstr.Replace(" ", "")
        ' A literal "null" left after cleanup is returned as an empty string.
        If dtmfstr = "null" Then
            dtmfstr = ""
        End If
        HTTPLog = HTTPLog.Insert(0, "DTMF Value = " & dtmfstr & vbCrLf)
        Return dtmfstr
    End Function
    ''' <summary>
    ''' Reads Replyurlstr from the first replytable row through con1, which must already be open.
    ''' Any error is ignored, leaving replyUrlStr empty so that no replies are sent.
    ''' </summary>
    Public Sub New()
        Try
            com1 = New OleDbCommand("select * from replytable", con1)
            dr1 = com1.ExecuteReader
            If dr1.Read = True Then
                replyUrlStr = dr1.Item("Replyurlstr")
            End If


            dr1.Close()
        Catch ex As Exception

        End Try
    End Sub

End Class
