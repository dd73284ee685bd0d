' Stand-in for NAudio's Mp3FileReader and WaveFormatConversionStream, which hand on to Windows' ACM
' codecs (Msacm32.dll) that Mono lacks: the members the program calls. MP3 frames are decoded by
' NLayer, the managed MPEG decoder, and the conversion uses NAudio's own managed sample providers.
' Compiled into the program, these types win over the package's of the same names.
Imports NAudio.Wave.SampleProviders
Imports NLayer

Namespace Global.NAudio.Wave

    ' An MP3 stream read as 32-bit float samples at its own rate and channel count.
    Public Class Mp3FileReader
        Inherits WaveStream

        Private ReadOnly mpeg As MpegFile
        Private ReadOnly format As WaveFormat

        Public Sub New(ByVal inputStream As IO.Stream)
            mpeg = New MpegFile(inputStream)
            format = NAudio.Wave.WaveFormat.CreateIeeeFloatWaveFormat(mpeg.SampleRate, mpeg.Channels)
        End Sub

        Public Overrides ReadOnly Property WaveFormat As WaveFormat
            Get
                Return format
            End Get
        End Property

        Public Overrides ReadOnly Property Length As Long
            Get
                Return mpeg.Length
            End Get
        End Property

        Public Overrides Property Position As Long
            Get
                Return mpeg.Position
            End Get
            Set(ByVal value As Long)
                mpeg.Position = value
            End Set
        End Property

        Public Overrides Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            Return mpeg.ReadSamples(buffer, offset, count)
        End Function
    End Class

    ' A wave stream resampled to the target format's rate, mixed down to mono where the target is
    ' mono, as 16-bit samples.
    Public Class WaveFormatConversionStream
        Inherits WaveStream

        Private ReadOnly sourceStream As WaveStream
        Private ReadOnly converted As IWaveProvider
        Private bytesRead As Long

        Public Sub New(ByVal targetFormat As WaveFormat, ByVal sourceStream As WaveStream)
            Me.sourceStream = sourceStream
            Dim samples As ISampleProvider = sourceStream.ToSampleProvider()
            If samples.WaveFormat.Channels = 2 And targetFormat.Channels = 1 Then samples = New StereoToMonoSampleProvider(samples)
            converted = New SampleToWaveProvider16(New WdlResamplingSampleProvider(samples, targetFormat.SampleRate))
        End Sub

        Public Overrides ReadOnly Property WaveFormat As WaveFormat
            Get
                Return converted.WaveFormat
            End Get
        End Property

        Public Overrides ReadOnly Property Length As Long
            Get
                Return CLng(sourceStream.Length / sourceStream.WaveFormat.AverageBytesPerSecond * WaveFormat.AverageBytesPerSecond)
            End Get
        End Property

        Public Overrides Property Position As Long
            Get
                Return bytesRead
            End Get
            Set(ByVal value As Long)
                Throw New NotSupportedException()
            End Set
        End Property

        Public Overrides Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            Dim n As Integer = converted.Read(buffer, offset, count)
            bytesRead += n
            Return n
        End Function
    End Class

End Namespace
