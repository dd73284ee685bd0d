Imports System.IO
Imports System.Data.OleDb
Imports SpeechLib

Public Class ForwardOutboxClass
    Dim tcon1 As New OleDbConnection(ConStr)
    Dim tcom1, tcom2, tcom3 As OleDbCommand
    Dim tdr1, tdr2 As OleDbDataReader
    Dim d As DirectoryInfo
    Dim f As FileInfo
    Dim sr As StreamReader
    Dim invalidMobile As Boolean
    Dim afile, fullname, filename, filename1, mobile, c As String
    Dim ono, ino As Integer
    Dim myFolder, myChannel, myProfile, myAudioPath As String
    Dim l, i, j As Int32
    Dim voiceperson(10) As String
    Dim Svoice As SpVoice
    Dim Token As ISpeechObjectToken
    Dim svsf As SpeechVoiceSpeakFlags
    Dim sw As StreamReader
    Dim person, speechtext As String
    Dim vol, rat, vformat As Integer
    Dim perindex As Integer
    Dim spfstream As SpFileStream
    Dim group, forwardchannel As String
    Dim mes(20), mobnums(20) As String
    Dim message, mobno, actmes As String
    Dim forwardprior As Integer
    Dim many As Boolean

    Private Sub FillVoiceList()
        i = 0
        Svoice = New SpeechLib.SpVoice

        For Each Token In Svoice.GetVoices
            voiceperson(i) = Token.GetDescription(0)
            i = i + 1
        Next
    End Sub

    Public Sub New(ByRef FolPath As String, ByVal AudioPath As String, ByVal Profile As String)
        If tcon1.State = ConnectionState.Closed Then tcon1.Open()
        myFolder = FolPath
        myProfile = Profile
        myAudioPath = AudioPath

        Call FillVoiceList()
        tcom1 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
        tcom1.Parameters.AddWithValue("@vprofilename", If(myProfile, ""))
        tdr1 = tcom1.ExecuteReader : If tdr1.Read Then
            person = tdr1("VPersonName")
            vol = tdr1("volume") : rat = tdr1("rate") : vformat = tdr1("ftype")
        End If
        tdr1.Close()
        For i = 0 To voiceperson.GetUpperBound(0)
            If person = voiceperson(i) Then
                perindex = i
                Exit For
            End If
        Next
    End Sub

    Public Sub CheckForwardDir()
        d = New DirectoryInfo(myFolder)
        ono = -1 : ino = -1
        Do
            Try
                If d.GetFiles("*.txt").Length > 0 Then
                    For Each f In d.GetFiles("*.txt")

                        fullname = f.FullName : filename = f.Name
                        sr = New StreamReader(fullname)
                        afile = sr.ReadToEnd
                        afile = Trim(afile) : actmes = afile
                        sr.Close()
                        If afile = "" Then
                            f.Delete()
                        Else

                            filename = filename.Replace("+91", "")
                            filename = filename.Trim
                            Call CheckMobile()
                            If invalidMobile = True Then
                                f.Delete()
                            Else
                                mobile = filename1

                                group = ""
                                tcom1 = New OleDbCommand("select * from contactmaster where mobileno=? ", tcon1)
                                tcom1.Parameters.AddWithValue("@mobileno", mobile)
                                tdr1 = tcom1.ExecuteReader : If tdr1.Read Then group = tdr1("groupname")
                                tdr1.Close()
                                If group <> "" Then
                                    tcom2 = New OleDbCommand("select * from forwardgroup where groupname=? ", tcon1)
                                    tcom2.Parameters.AddWithValue("@groupname", group)
                                    tdr2 = tcom2.ExecuteReader : If tdr2.Read Then
                                        forwardchannel = tdr2("channel") : forwardprior = tdr2("priority")
                                    Else : tdr2.Close() : f.Delete() : Continue For
                                    End If : tdr2.Close()
                                Else : f.Delete() : Continue For
                                End If

                                many = False
                                mes = afile.Split(" ")
                                If mes(0).Contains(",") Then
                                    mobnums = mes(0).Split(",")
                                    many = True
                                End If
                                message = afile.Substring(afile.IndexOf(" ") + 1)

                                If LCase(message).Contains(".txt") Then
                                    If message.Contains("/") = False Then message = message.Insert(0, myAudioPath)
                                    If File.Exists(message) Then
                                        sw = New StreamReader(message)
                                        speechtext = sw.ReadToEnd
                                        sw.Close()
                                        message = message.Substring(0, message.LastIndexOf("\")) & "\" & mobile & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"

                                        Svoice = New SpVoice
                                        spfstream = New SpFileStream

                                        spfstream.Format.Type = vformat
                                        spfstream.Open(message, SpeechStreamFileMode.SSFMCreateForWrite, False)
                                        Svoice.AudioOutputStream = spfstream
                                        Svoice.Rate = rat : Svoice.Volume = vol : Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                        Svoice.Speak(speechtext, svsf)
                                        spfstream.Close()
                                    Else : f.Delete() : Continue For
                                    End If

                                ElseIf LCase(message).Contains(".wav") Then
                                    If message.Contains("/") = False Then message = message.Insert(0, myAudioPath)
                                    If File.Exists(message) = False Then f.Delete() : Continue For

                                ElseIf LCase(message).Contains(".txt") = False And LCase(message).Contains(".wav") = False Then
                                    speechtext = message
                                    message = AppPath & "/RecordedFiles/" & mobile & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"

                                    Svoice = New SpVoice
                                    spfstream = New SpFileStream

                                    spfstream.Format.Type = vformat
                                    spfstream.Open(message, SpeechStreamFileMode.SSFMCreateForWrite, False)
                                    Svoice.AudioOutputStream = spfstream
                                    Svoice.Rate = rat : Svoice.Volume = vol : Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                    Svoice.Speak(speechtext, svsf)
                                    spfstream.Close()
                                End If

                                If ino = -1 Then ino = FindNextNo("inbox") Else ino += 1
                                tcom2 = New OleDbCommand("insert into inbox values(" & ino & ",?,'" & Rep(actmes) & "',?,'" & Now & "',0,False,'CALL_END',' ','AutoReply',' ')", tcon1)
                                tcom2.Parameters.AddWithValue("@mobileno", mobile)
                                tcom2.Parameters.AddWithValue("@channel", If(myChannel, ""))
                                tcom2.ExecuteNonQuery()

                                If many = True Then
                                    For j = 0 To UBound(mobnums)
                                        mobno = mobnums(j)
                                        If ono = -1 Then ono = FindNextNo("outbox") Else ono += 1
                                        tcom3 = New OleDbCommand("insert into outbox values(" & ono & ",?,'" & Rep(message) & "',?,'" & Now & "'," & forwardprior & ",'Pending',0,1) ", tcon1)
                                        tcom3.Parameters.AddWithValue("@mobileno", mobno)
                                        tcom3.Parameters.AddWithValue("@channel", If(forwardchannel, ""))
                                        tcom3.ExecuteNonQuery()
                                    Next
                                Else
                                    mobno = mes(0)
                                    If ono = -1 Then ono = FindNextNo("outbox") Else ono += 1
                                    tcom3 = New OleDbCommand("insert into outbox values(" & ono & ",?,'" & Rep(message) & "',?,'" & Now & "'," & forwardprior & ",'Pending',0,1) ", tcon1)
                                    tcom3.Parameters.AddWithValue("@mobileno", mobno)
                                    tcom3.Parameters.AddWithValue("@channel", If(forwardchannel, ""))
                                    tcom3.ExecuteNonQuery()
                                End If
                                f.Delete()
                                If fOutFlag = True Then Exit Sub
                            End If

                        End If
                    Next
                    If fOutFlag = True Then Exit Do
                End If
                If fOutFlag = True Then Exit Do
                Threading.Thread.Sleep(1000)
            Catch ex As Exception
                If fOutFlag = True Then Exit Do
            End Try
        Loop
    End Sub

    Public Sub CheckMobile()
        filename1 = Trim(Mid(filename, 1, InStr(1, filename, ".") - 1))
        l = Len(filename1)
        If l < 10 Then
            invalidMobile = True
            Exit Sub
        Else
            If l > 10 And InStr(1, filename1, "_") > 0 Then
                filename1 = Trim(Mid(filename1, 1, InStr(1, filename1, "_") - 1))
                l = Len(filename1)
            Else
                filename1 = Trim(Mid(filename, 1, InStr(1, filename, ".") - 1))
                l = Len(filename1)
            End If

            invalidMobile = False
            For i = 1 To l
                c = Mid(filename1, i, 1)
                If Asc(c) < 48 Or Asc(c) > 57 Then
                    invalidMobile = True
                End If
            Next
        End If
    End Sub

End Class
