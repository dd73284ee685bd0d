' Stand-in for SpeechLib, the Windows speech (SAPI) COM library: the members the program calls,
' speaking into the wave file with espeak-ng. Its voices are espeak-ng's own English ones.
Namespace Global.SpeechLib

    Public Enum SpeechStreamFileMode
        SSFMOpenForRead = 0
        SSFMOpenReadWrite = 1
        SSFMCreate = 2
        SSFMCreateForWrite = 3
    End Enum

    Public Enum SpeechVoiceSpeakFlags
        SVSFDefault = 0
    End Enum

    Public Interface ISpeechObjectToken
        Function GetDescription(Optional ByVal locale As Integer = 0) As String
    End Interface

    Friend Class EspeakVoice
        Implements ISpeechObjectToken
        Friend Name, Language As String

        Public Function GetDescription(Optional ByVal locale As Integer = 0) As String Implements ISpeechObjectToken.GetDescription
            Return Name
        End Function
    End Class

    Public Class SpAudioFormat
        ' Kept as set: espeak-ng writes its own wave format.
        Public Type As Integer
    End Class

    Public Class SpFileStream
        Public ReadOnly Format As New SpAudioFormat
        Friend FileName As String

        Public Sub Open(ByVal fileName As String, ByVal mode As SpeechStreamFileMode, ByVal doEvents As Boolean)
            Me.FileName = fileName.Replace("\", "/")
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class SpVoice
        Public AudioOutputStream As SpFileStream
        Public Rate As Integer
        Public Volume As Integer = 100
        Public Voice As ISpeechObjectToken

        Private Shared Function Espeak(ByVal args As String, Optional ByVal input As String = Nothing) As String
            Dim info As New ProcessStartInfo("espeak-ng", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True}
            Using p As Process = Process.Start(info)
                p.StandardInput.Write(input)
                p.StandardInput.Close()
                Dim output As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return output
            End Using
        End Function

        ' Each line of "espeak-ng --voices=en" past its header: priority, language, age/gender, name, file.
        Public Function GetVoices() As List(Of ISpeechObjectToken)
            Dim voices As New List(Of ISpeechObjectToken)
            For Each line As String In Espeak("--voices=en").Split(ControlChars.Lf).Skip(1)
                Dim cols() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If cols.Length >= 5 AndAlso cols(4).StartsWith("gmw/") Then voices.Add(New EspeakVoice With {.Language = cols(1), .Name = cols(3)})
            Next
            Return voices
        End Function

        ' SAPI's rate runs from -10 to 10 around espeak-ng's 175 words a minute; its volume, 0 to
        ' 100, is espeak-ng's amplitude.
        Public Sub Speak(ByVal text As String, ByVal flags As SpeechVoiceSpeakFlags)
            Dim language As String = If(Voice Is Nothing, "en", CType(Voice, EspeakVoice).Language)
            Espeak("--stdin -v " & language & " -s " & (175 + Rate * 15) & " -a " & Volume & " -w """ & AudioOutputStream.FileName & """", text)
        End Sub
    End Class

End Namespace
