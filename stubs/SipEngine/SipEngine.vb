' Stand-in for the SIP calling engine, a host program that places the calls of each line over SIP.
' It serves HTTP on localhost:8090: /call starts a call on a channel, /state tells the channel's
' state, /GetLastWaveFileDTMFTone the DTMF digits heard in the channel's last played wave. A call
' rings for two seconds, then "connects" for the wave file's own length (at most the max play time
' given; no connect when the file is missing or not a wave), and ends by calling the status URL
' with uid, calledon and calltime.
Imports NAudio.Wave

Module SipEngine
    ReadOnly State As New Dictionary(Of String, String)
    ReadOnly Digits As New Dictionary(Of String, List(Of String))

    Sub Main()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:8090/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Answer(context))
        Loop
    End Sub

    Sub Answer(ByVal context As HttpListenerContext)
        Dim q = context.Request.QueryString
        Dim channel As String = q("channel")
        Dim reply As String = ""
        SyncLock State
            Select Case context.Request.Url.AbsolutePath
                Case "/call"
                    State(channel) = "Dialing"
                    Dim t As New Thread(Sub() PlaceCall(channel, q("file"), Val(q("max")), q("uid"), q("statusurl")))
                    t.Start()
                    reply = "OK"
                Case "/state"
                    reply = If(State.ContainsKey(channel), State(channel), "Disconnected")
                Case "/GetLastWaveFileDTMFTone"
                    reply = Newtonsoft.Json.JsonConvert.SerializeObject(New With {.Filter = If(Digits.ContainsKey(channel), Digits(channel), Nothing)})
            End Select
        End SyncLock
        Dim body As Byte() = Text.Encoding.UTF8.GetBytes(reply)
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    Sub PlaceCall(ByVal channel As String, ByVal file As String, ByVal max As Integer, ByVal uid As String, ByVal statusUrl As String)
        Dim seconds As Integer = 0
        Dim heard As New List(Of String)
        Thread.Sleep(2000)
        Try
            Using wave As New WaveFileReader(Text.RegularExpressions.Regex.Replace(file.Replace("\", "/"), "/+", "/"))
                seconds = CInt(Math.Ceiling(wave.TotalTime.TotalSeconds))
                If max > 0 Then seconds = Math.Min(seconds, max)
                heard = FindDigits(wave.ToSampleProvider(), wave.WaveFormat)
            End Using
        Catch ex As Exception
            Console.WriteLine("channel " & channel & ": " & ex.Message)
        End Try
        If seconds > 0 Then
            SyncLock State
                State(channel) = "Connected"
            End SyncLock
            Thread.Sleep(seconds * 1000)
        End If
        SyncLock State
            State(channel) = "Disconnected"
            Digits(channel) = heard
        End SyncLock
        Try
            Using client As New WebClient
                client.DownloadString(statusUrl & "?uid=" & uid & "&calledon=" & Uri.EscapeDataString(Now.ToString("yyyy-MM-dd HH:mm:ss")) & "&calltime=" & seconds)
            End Using
        Catch ex As Exception
            Console.WriteLine("channel " & channel & ": " & ex.Message)
        End Try
    End Sub

    ' The DTMF keys in the wave, block by block (40 ms): a key sounds where one row and one column
    ' tone each carry a good share of the block's energy (Goertzel). A key held over several
    ' blocks counts once.
    Function FindDigits(ByVal samples As ISampleProvider, ByVal format As WaveFormat) As List(Of String)
        Dim rows() As Double = {697, 770, 852, 941}
        Dim cols() As Double = {1209, 1336, 1477, 1633}
        Dim keys() As String = {"123A", "456B", "789C", "*0#D"}
        Dim size As Integer = format.SampleRate \ 25
        Dim buffer(size * format.Channels - 1) As Single
        Dim found As New List(Of String)
        Dim last As String = ""
        While samples.Read(buffer, 0, buffer.Length) = buffer.Length
            Dim x(size - 1) As Double
            Dim energy As Double = 0
            For i As Integer = 0 To size - 1
                x(i) = buffer(i * format.Channels)
                energy += x(i) * x(i)
            Next
            Dim key As String = ""
            If energy / size > 0.0001 Then
                Dim r As Integer = Strongest(x, rows, format.SampleRate)
                Dim c As Integer = Strongest(x, cols, format.SampleRate)
                If Power(x, rows(r), format.SampleRate) > 0.1 * energy * size And Power(x, cols(c), format.SampleRate) > 0.1 * energy * size Then key = keys(r)(c)
            End If
            If key <> "" And key <> last Then found.Add(key)
            last = key
        End While
        Return found
    End Function

    Function Strongest(ByVal x() As Double, ByVal tones() As Double, ByVal rate As Integer) As Integer
        Dim best As Integer = 0
        For i As Integer = 1 To tones.Length - 1
            If Power(x, tones(i), rate) > Power(x, tones(best), rate) Then best = i
        Next
        Return best
    End Function

    Function Power(ByVal x() As Double, ByVal tone As Double, ByVal rate As Integer) As Double
        Dim coeff As Double = 2 * Math.Cos(2 * Math.PI * tone / rate)
        Dim s1, s2 As Double
        For Each v As Double In x
            Dim s0 As Double = v + coeff * s1 - s2
            s2 = s1 : s1 = s0
        Next
        Return s1 * s1 + s2 * s2 - coeff * s1 * s2
    End Function

End Module
