' Shared state and helpers for the whole program: open database connections and reusable command
' and reader slots, references to each form, per-channel arrays for calls and web reads, and
' utility routines. Connect must run before any database helper, because it opens the connections
' and sets ConStr, AppPath and COMMAND_FILE. CreateOutBoxEntry, FindNextNo and RefreshCaption all
' use con and overwrite the shared com or com2/dr2 variables, so these calls should not overlap.
' GenerateSMS splits text into pieces and passes each to Generate, which picks an unused file name
' through fileexist.
Imports System.IO
Imports System.Data.OleDb
Module MainModule
    Public isRegisteredUser As Boolean

    Public con As New OleDbConnection
    Public con1 As New OleDbConnection
    Public con2 As New OleDbConnection
    Public con3 As New OleDbConnection
    Public condel As New OleDbConnection
    Public trans As OleDbTransaction
    Public trans1 As OleDbTransaction
    Public trans3 As OleDbTransaction
    Public transdel As OleDbTransaction
    Public com As OleDbCommand
    Public com1 As OleDbCommand
    Public com2 As OleDbCommand
    Public com5 As OleDbCommand
    Public com6 As OleDbCommand
    Public dr As OleDbDataReader
    Public dr1 As OleDbDataReader
    Public dr2 As OleDbDataReader
    Public dr5 As OleDbDataReader
    Public dr6 As OleDbDataReader
    Public da As OleDbDataAdapter
    Public Dia As Dialog
    Public Dia1 As Dialog1
    Public Dia2 As Dialog2


    Public ObjContact As frmContact
    Public ObjGroup As frmGroup
    Public ObjCompose As frmCompose
    Public ObjFormat As frmFormats
    Public ObjFileFormat As frmFileFormats
    Public ObjInbox As frmInbox
    Public ObjOutbox As frmOutbox
    Public ObjSent As frmSent
    Public ObjFailure As frmFailure
    Public ObjSchedule As frmSchedule

    Public ObjDetectDevice As frmDetectDevices

    Public ObjVoiceCall As frmStartVoiceCall
    Public ObjVoiceCallNew As frmStartVoiceCallNew
    Public ObjVoicePrfl As frmVoiceProfile
    Public ObjHttpSettings As frmHttpSettings
    Public ObjUserMgt As frmUserManagement


    Public http As RedCorona.Net.HttpServer

    Public ObjGroupAudio2 As frmGroupToAudiomain
    Public ObjForwardGroup As ForwardGroup
    Public ObjGroupAudioDtmf As frmGroupToAudio1
    Public ObjForwardDirectory As frmForwardFromDir
    Public ObjAboutUs As frmAboutUs1
    Public ObjMDI As MDIParent
    Public ObjDirOutbox As frmOutboxDirectory
    Public ObjWebOutbox As frmOutboxWeb
    Public ObjVoiceWebOutbox As frmOutboxWebVoice

    Public ObjSetting As frmSetting
    Public ObjSMSSetting As frmSMSSetting
    Public ObjSetting1 As frmSetting1
    Public ObjVOIPDTMFSetting As frmVoipSetting
    Public ObjReplyURL As frmReplyURL
    Public ObjSimMap As frmSimCardMap
    Public ObjActivate As frmActivate
    Public ObjFailError As FailError


    Public ScreenW As Integer
    Public ScreenH As Integer

    Public Mode As String
    Public FormatIndex As Integer

    Public MainMobile As String
    Public MainMessage As String

    Public Search As Boolean
    Public scheduleflag As Boolean
    Public dOutFlag As Boolean
    Public WebReadFlag As Boolean
    Public VoiceWebReadFlag As Boolean
    Public fOutFlag As Boolean
    Public ConStr As String
    Public AppPath As String
    Public OutboxWebPath As String
    Public ChannelStr As String
    Public GNo As String
    Public SNo As String
    Public FNo As String
    Public HSNo As String
    Public ObjLock As String

    Public FAuto As Integer
    Public SAuto As Integer
    Public IAuto As Integer
    Public OAuto As Integer

    Public FTry As Integer
    Public FPrior As Integer

    ''' <summary>
    ''' VB array bounds are upper indexes, so each of these per-channel arrays holds 33 slots (0 to
    ''' 32), and the two voice web read arrays below hold 11 slots (0 to 10).
    ''' </summary>
    Public Voiceflag(32) As Boolean
    Public Threadflag(32) As Boolean
    Public MobNo(32) As String
    Public AFile(32) As String
    Public Status(32) As String
    Public Durtn(32) As Integer
    Public objVoiceCallClass(32) As VoiceCallClass
    Public thrVoiceCall(32) As Threading.Thread
    Public thrWebRead(32) As Threading.Thread
    Public objWebRead(32) As WebRead
    Public thrVoiceWebRead(10) As Threading.Thread
    Public objVoiceWebRead(10) As VoiceWebRead
    Public VoiceLog(32) As String ' for maintaining logs of voice call
    Public ObjPBSignal(32) As String
    Public ObjMobNo(32) As String
    Public thrSchedule As System.Threading.Thread
    Public objSchThr As ScheduleThread
    Public thrDOutbox As System.Threading.Thread
    Public objDOutbox As DirOutboxClass
    Public thrFOutbox As System.Threading.Thread
    Public objFOutbox As ForwardOutboxClass

    Public http_flag As Boolean = False

    Public COMMAND_FILE As String 'command file read at startup
    Public jarCommand As String

    Public HTTPLog As String = "" 'to save log for HTTP Server

#Region "=================== Database Related Functions ======================"
    Sub Connect()
        Dim file As FileInfo

        ' Only con is closed before reopening; the other connections are opened below without a
        ' state check.
        If con.State = ConnectionState.Open Then
            con.Close()
        End If

        ' Strips a trailing bin\debug or bin\release, ignoring case, so the data folder resolves
        ' to the project root when running from a build folder; for example "C:\App\bin\Debug"
        ' becomes "C:\App".
        AppPath = Replace(Application.StartupPath, "\bin\debug", "", , , CompareMethod.Text)
        AppPath = Replace(AppPath, "\bin\release", "", , , CompareMethod.Text)

        Dim filepath As String
        filepath = AppPath & "\data\VoiceData.mdb"

        ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & filepath

        COMMAND_FILE = AppPath & "\Comfile.txt"

        ' All five connections share one connection string to the same Jet database file.
        con.ConnectionString = ConStr
        con.Open()
        con1.ConnectionString = ConStr
        con1.Open()
        con2.ConnectionString = ConStr
        con2.Open()
        con3.ConnectionString = ConStr
        con3.Open()
        condel.ConnectionString = ConStr
        condel.Open()

        ' Each of these globals ends up holding the one-character string "2", converted through a
        ' Char array.
        GNo = CType("2", Char())
        SNo = CType("2", Char())
        FNo = CType("2", Char())
        HSNo = CType("2", Char())
        ObjLock = CType("2", Char())

        'this block checks if the command file exists
        file = New FileInfo(COMMAND_FILE)

        ' If the command file is missing, jarCommand keeps whatever value it had before.
        If file.Exists = True Then
            Dim sr As StreamReader
            sr = New StreamReader(COMMAND_FILE)

            'read the lines from the file
            jarCommand = sr.ReadToEnd
            sr.Close()
        End If

    End Sub
    Sub CreateOutBoxEntry(ByVal ono As Integer, ByVal nm As String, ByVal ap As String, ByVal chnl As String, ByVal pr As Integer, ByVal atpt As Integer)

        Dim f As Boolean = False

        ' Loops until the insert succeeds. An error message containing "locked" adds a 20 ms pause
        ' before the next try; any other error is thrown to the caller.
        While (f = False)
            Try
                ' The time and priority are concatenated into the SQL text, while nm, ap and chnl
                ' are bound to the ? markers; OleDb binds those markers by position, so the three
                ' AddWithValue calls must stay in this order.
                com = New OleDbCommand("insert into outbox values(" & ono & ",?,?,?,'" & Now & "'," & pr & ",'Pending',0," & atpt & ") ", con)
                com.Parameters.AddWithValue("@nm", nm)
                ' First collapses each doubled backslash, then doubles every backslash, so
                ' "C:\\a\b" becomes "C:\a\b" and then "C:\\a\\b"; paths already doubled are not
                ' doubled twice.
                com.Parameters.AddWithValue("@ap", ap.Replace("\\", "\").Replace("\", "\\"))
                com.Parameters.AddWithValue("@chnl", chnl)
                com.ExecuteNonQuery()
                f = True
            Catch ex As Exception

                If ex.Message.Contains("locked") Then
                    Threading.Thread.Sleep(20)
                Else
                    Throw
                End If

            End Try
        End While
    End Sub
    Function Rep(ByVal s As String) As String
        ' Doubles single quotes so the text can sit inside a quoted SQL literal; "O'Neil" becomes
        ' "O''Neil".
        Return s.Replace("'", "''")
    End Function
    Function FindNextNo(ByVal tblname As String) As Integer
        ' Reads autono values in descending order and uses only the first row, so the result is
        ' the current maximum plus one; an empty table gives 1.
        com2 = New OleDbCommand("select autono from " & tblname & " order by autono desc", con)
        dr2 = com2.ExecuteReader

        If dr2.Read = False Then
            FindNextNo = 0
        Else
            FindNextNo = dr2("autono")
        End If

        dr2.Close()
        ' Assigning to the function name sets the return value, so this adds 1 to either the
        ' stored maximum or 0.
        FindNextNo = FindNextNo + 1

    End Function
#End Region

#Region "============== Mobile,Caption,missedcall functions ====================="
    Function Add91(ByVal mobno As String) As String
        Dim str As String = mobno
        Dim sPhone As String
        ' Keeps only the last 10 characters, then prefixes "91"; "001234567890" gives
        ' "911234567890", and a short input such as "12345" is kept whole as "9112345".
        If str.Length > 10 Then
            sPhone = str.Substring(str.Length - 10)
        Else
            sPhone = str
        End If
        sPhone = "91" + sPhone
        Return sPhone
    End Function
    Function NumbersOutString(ByVal Str As String) As Long
        Dim Result As String = ""

        ' Keeps each character that IsNumeric accepts and joins them; "a1b2c3" yields "123" and
        ' the number 123, and input with no digits gives Val("") = 0.
        For index As Integer = 0 To Str.Length - 1
            If (IsNumeric(Str.Substring(index, 1))) Then
                Result &= Str.Substring(index, 1)
            End If
        Next
        'return the result
        Return Val(Result)
    End Function
    Sub RefreshCaption()
        Dim c As Integer
        ' Needs ObjMDI to be set; any error is swallowed, so captions updated before the failure
        ' keep their new text and the rest keep their old text.
        Try
            com = New OleDbCommand("select count(*) from outbox", con)
            c = com.ExecuteScalar

            If c <> 0 Then
                ObjMDI.cmdoutbox.Text = "Outbox (" & c & ")"
            Else
                ObjMDI.cmdoutbox.Text = "Outbox"
            End If

            com = New OleDbCommand("select count(*) from inbox", con)
            c = com.ExecuteScalar

            If c <> 0 Then
                ObjMDI.cmdinbox.Text = "Inbox (" & c & ")"
            Else
                ObjMDI.cmdinbox.Text = "Inbox"
            End If

            com = New OleDbCommand("select count(*) from fail", con)
            c = com.ExecuteScalar

            If c <> 0 Then
                ObjMDI.cmdfailure.Text = "Fail (" & c & ")"
            Else
                ObjMDI.cmdfailure.Text = "Fail"
            End If
            com = New OleDbCommand("select count(*) from success", con)
            c = com.ExecuteScalar

            If c <> 0 Then
                ObjMDI.cmdsent.Text = "Success (" & c & ")"
            Else
                ObjMDI.cmdsent.Text = "Success"
            End If

            ' The "Today" counts compare a date formatted by the database with Now.Date turned
            ' into text by .NET, so they match only when both produce the same short date format.
            com = New OleDbCommand("select count(*) from outbox where Format (createddttm, 'Short Date') ='" & Now.Date & "'", con)
            c = com.ExecuteScalar
            If c <> 0 Then
                ObjMDI.lblout.Text = "Today (" & c & ")"
            Else
                ObjMDI.lblout.Text = "Today"
            End If

            com = New OleDbCommand("select count(*) from inbox where Format (createddttm, 'Short Date') ='" & Now.Date & "'", con)
            c = com.ExecuteScalar
            If c <> 0 Then
                ObjMDI.lblin.Text = "Today (" & c & ")"
            Else
                ObjMDI.lblin.Text = "Today"
            End If

            com = New OleDbCommand("select count(*) from fail where Format (CallDttm, 'Short Date') ='" & Now.Date & "'", con)
            c = com.ExecuteScalar
            If c <> 0 Then
                ObjMDI.lblfail.Text = "Today (" & c & ")"
            Else
                ObjMDI.lblfail.Text = "Today"
            End If

            com = New OleDbCommand("select count(*) from success where Format (CallDttm, 'Short Date') ='" & Now.Date & "'", con)
            c = com.ExecuteScalar
            If c <> 0 Then
                ObjMDI.lblsuc.Text = "Today (" & c & ")"
            Else
                ObjMDI.lblsuc.Text = "Today"
            End If

            com = New OleDbCommand("select count(*) from schedule", con)
            c = com.ExecuteScalar

            If c <> 0 Then
                ObjMDI.cmdschedule.Text = "Schedule (" & c & ")"
            Else
                ObjMDI.cmdschedule.Text = "Schedule"
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "============== SMS & LOCK FUNCTION ====================="
    Sub GenerateSMS(ByVal path As String, ByVal filename As String, ByVal message As String)
        Try
            ' Text of 160 characters or fewer is written as one file; longer text is cut into
            ' pieces of at most 159 characters.
            If message.Length > 160 Then
                Dim strMsg As String = message
                Dim pos As Integer
                Dim tempStr As String


                While (strMsg.Length > 0)

                    If strMsg.Length > 160 Then

                        ' Looks for the last space in the first 159 characters and cuts there;
                        ' with no usable space (position 0 or none), the cut is made at 159. For a
                        ' 200-character message with its last early space at 150, the first piece
                        ' is characters 0 to 149, and the remaining 50 characters, starting with
                        ' that space, form the second piece.
                        tempStr = strMsg.Substring(0, 159)
                        pos = tempStr.LastIndexOf(" ")
                        If pos <= 0 Then
                            pos = 159
                        End If
                        tempStr = strMsg.Substring(0, pos)
                        strMsg = strMsg.Substring(pos)

                    Else
                        tempStr = strMsg
                        strMsg = ""

                    End If

                    ' Each piece goes to its own file, so pieces of one message end up as
                    ' fname.txt, fname_1.txt, fname_2.txt and so on, if none of those exist yet.
                    Generate(path, filename, tempStr)
                End While
            Else
                Generate(path, filename, message)

            End If
        Catch ex As Exception
            ' Errors from splitting or writing are shown in a message box rather than passed to
            ' the caller.
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Sub Generate(ByVal path As String, ByVal fname As String, ByVal message As String)
        Dim sw As StreamWriter
        Dim swReplace As StreamWriter
        Dim num As Integer = 0
        Dim f = False

        ' If fname.txt exists, suffixes _1, _2 and so on are tried in turn until a free name is
        ' found; the path must already end with a separator, since it is joined directly to the
        ' name.
        If fileexist(path & fname & ".txt") = True Then

            num = num + 1

            While (f = False)
                If fileexist(path & fname & "_" & num & ".txt") = False Then
                    sw = New StreamWriter(path & fname & "_" & num & ".txt")
                    sw.Write(message)
                    f = True
                    sw.Close()
                Else
                    num = num + 1
                End If
            End While

        Else
            swReplace = New StreamWriter(path & fname & ".txt")
            swReplace.Write(message)
            swReplace.Close()

        End If

    End Sub
    Function fileexist(ByVal f As String) As Boolean
        Dim fi As FileInfo
        fi = New FileInfo(f)

        If fi.Exists = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Function RepSplChar(ByVal s As String) As String
        ' Removes every carriage return and line feed, joining the lines with no space between
        ' them.
        s = s.Replace(vbCr, "")
        s = s.Replace(vbLf, "")
        s = s.Replace(vbCrLf, "")
        Return s
    End Function
#End Region

#Region "======  Auto Complete Combo Box ======"
    'auto complete the combobox
    Sub AutoCompleteCombo(ByVal sender As Object)
        ' The sender must be a ComboBox, since it is assigned to one directly; Pos is the caret
        ' position, which is the number of characters typed so far.
        Dim cmbtemp As ComboBox = sender
        Dim s As String = cmbtemp.Text
        Dim Pos As Integer = cmbtemp.SelectionStart
        Dim Cn As Integer
        Dim cFound As Boolean

        'exit sub if the string is empty 

        If Pos = 0 Then
            Exit Sub
        End If

        'look for the match 
        cFound = False
        For Cn = 0 To cmbtemp.Items.Count - 1
            ' Compares the first Pos characters of each item with the typed text, ignoring case;
            ' the first match fills in the whole item while the caret stays after the typed part.
            If UCase(Mid(cmbtemp.Items(Cn), 1, Pos)) = UCase(Mid(s, 1, Pos)) Then
                cmbtemp.Text = cmbtemp.Items(Cn)
                cmbtemp.SelectionStart = Pos
                cFound = True
                Exit For
            End If
        Next

        'resort to just removing the last letter 

        If cFound = False Then
            ' With no match, the character just before the caret is removed: with Text "abx" and
            ' Pos 3, the result is "ab" with the caret at 2.
            cmbtemp.Text = Mid(s, 1, Pos - 1) + Mid(s, Pos + 1)
            cmbtemp.SelectionStart = Pos - 1
        End If

    End Sub
#End Region

End Module
