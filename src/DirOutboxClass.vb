Imports System.IO
Imports System.Data.OleDb
Imports SpeechLib

Public Class DirOutboxClass
    Dim tcon1 As New OleDbConnection(ConStr)
    Dim tcom1 As OleDbCommand
    Dim tdr1 As OleDbDataReader
    Dim d As DirectoryInfo
    Dim f As FileInfo
    Dim sr As StreamReader
    Dim invalidMobile As Boolean
    Dim afile, fullname, filename, filename1, mobile, c As String
    Dim ono As Integer
    Dim myFolder, myChannel, myProfile, myAudioPath As String
    Dim myPrior As Integer
    Dim l, i As Int32
    Dim voiceperson(10) As String
    Dim Svoice As SpVoice
    Dim Token As ISpeechObjectToken
    Dim svsf As SpeechVoiceSpeakFlags
    Dim sw As StreamReader
    Dim person, speechtext As String
    Dim vol, rat, vformat As Integer
    Dim perindex As Integer
    Dim spfstream As SpFileStream

    Private Sub FillVoiceList()
        i = 0
        Svoice = New SpeechLib.SpVoice

        For Each Token In Svoice.GetVoices
            voiceperson(i) = Token.GetDescription(0)
            i = i + 1
        Next
    End Sub

    Public Sub New(ByRef FolPath As String, ByVal AudioPath As String, ByVal Channel As String, ByVal Priority As Integer, ByVal Profile As String)
        If tcon1.State = ConnectionState.Closed Then tcon1.Open()
        myFolder = FolPath
        myChannel = Channel
        myPrior = Priority
        myProfile = Profile
        myAudioPath = AudioPath

        Call FillVoiceList()

        tcom1 = New OleDbCommand("select * from voiceprofile where vprofilename=? ", con)
        tcom1.Parameters.AddWithValue("@vprofilename", If(myProfile, ""))
        tdr1 = tcom1.ExecuteReader
        If tdr1.Read Then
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

    Public Sub CheckOutboxDir()
        d = New DirectoryInfo(myFolder)
        ono = -1
        Do
            Try
                If d.GetFiles("*.txt").Length > 0 Then
                    For Each f In d.GetFiles("*.txt")
                        fullname = f.FullName : filename = f.Name
                        sr = New StreamReader(fullname)
                        afile = sr.ReadToEnd
                        afile = Trim(afile)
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
                                If ono = -1 Then
                                    ono = FindNextNo("outbox")
                                Else
                                    ono += 1
                                End If

                                If LCase(afile).Contains(".txt") Then
                                    If afile.Contains("/") = False Then afile = afile.Insert(0, myAudioPath)
                                    If File.Exists(afile) Then
                                        sw = New StreamReader(afile)
                                        speechtext = sw.ReadToEnd
                                        sw.Close()
                                        afile = afile.Substring(0, afile.LastIndexOf("\")) & "\" & mobile & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"

                                        Svoice = New SpVoice
                                        spfstream = New SpFileStream

                                        spfstream.Format.Type = vformat
                                        spfstream.Open(afile, SpeechStreamFileMode.SSFMCreateForWrite, False)
                                        Svoice.AudioOutputStream = spfstream
                                        Svoice.Rate = rat : Svoice.Volume = vol : Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                        Svoice.Speak(speechtext, svsf)
                                        spfstream.Close()
                                    Else : f.Delete() : Continue For
                                    End If

                                ElseIf LCase(afile).Contains(".wav") Then
                                    If afile.Contains("/") = False Then afile = afile.Insert(0, myAudioPath)
                                    If File.Exists(afile) = False Then f.Delete() : Continue For

                                ElseIf LCase(afile).Contains(".txt") = False And LCase(afile).Contains(".wav") = False Then
                                    speechtext = afile
                                    afile = AppPath & "/RecordedFiles/" & mobile & "_" & Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_") & ".wav"

                                    Svoice = New SpVoice
                                    spfstream = New SpFileStream

                                    spfstream.Format.Type = vformat
                                    spfstream.Open(afile, SpeechStreamFileMode.SSFMCreateForWrite, False)
                                    Svoice.AudioOutputStream = spfstream
                                    Svoice.Rate = rat : Svoice.Volume = vol : Svoice.Voice = Svoice.GetVoices.Item(perindex)
                                    Svoice.Speak(speechtext, svsf)
                                    spfstream.Close()

                                End If

                                com = New OleDbCommand("insert into outbox values(" & ono & ",'" & Rep(mobile) & "','" & Rep(afile) & "',?,'" & Now & "'," & myPrior & ",'Pending',0,1) ", con)
                                com.Parameters.AddWithValue("@channel", If(myChannel, ""))
                                com.ExecuteNonQuery()
                                f.Delete()
                                If dOutFlag = True Then Exit Sub
                            End If
                        End If
                    Next
                    If dOutFlag = True Then Exit Do
                End If
                If dOutFlag = True Then Exit Do
                Threading.Thread.Sleep(1000)
            Catch ex As Exception
                If dOutFlag = True Then Exit Do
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
