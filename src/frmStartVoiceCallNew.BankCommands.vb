' Handles the voice-call form's per-channel stop buttons for channels 24 to 32, clearing of the
' VoiceLog slots, whole-text selection in the log textboxes, and bank-wide start and stop buttons.
' Channels are grouped into four banks: 1–10, 11–20, 21–30 and 31–32. Each bank's start-all and
' stop-all button swaps its own enabled state with its partner's, then calls every per-channel
' Click handler in that bank in ascending order. The per-channel handlers share state through the
' form-level arrays Voiceflag and VoiceLog, which are indexed by channel number.
Imports System
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Newtonsoft
Imports Newtonsoft.Json
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Net.Sockets
Imports SpeechLib
Imports System.Threading.Thread
Imports System.Data.OleDb
Imports Newtonsoft.Json.Linq
Imports System.Drawing
Imports System.Web
Imports NAudio
Imports NAudio.Wave
Imports NAudio.Dmo
Imports NAudio.Wave.SampleProviders

Partial Public Class frmStartVoiceCallNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to them; the numeric suffix is the
    ''' channel number and matches the index used in Voiceflag, VoiceLog and the PBSignal/cmbvol
    ''' controls.
    ''' </summary>
    Public WithEvents cmdstop25 As System.Windows.Forms.Button
    Public WithEvents cmdstart25 As System.Windows.Forms.Button
    Public WithEvents cmdstop24 As System.Windows.Forms.Button
    Public WithEvents cmdstart24 As System.Windows.Forms.Button
    Public WithEvents cmdstop26 As System.Windows.Forms.Button
    Public WithEvents cmdstart26 As System.Windows.Forms.Button
    Public WithEvents cmdstop30 As System.Windows.Forms.Button
    Public WithEvents cmdstart30 As System.Windows.Forms.Button
    Public WithEvents cmdstop27 As System.Windows.Forms.Button
    Public WithEvents cmdstart27 As System.Windows.Forms.Button
    Public WithEvents cmdstop28 As System.Windows.Forms.Button
    Public WithEvents cmdstart28 As System.Windows.Forms.Button
    Public WithEvents cmdstop29 As System.Windows.Forms.Button
    Public WithEvents cmdstart29 As System.Windows.Forms.Button
    Public WithEvents cmdstop31 As System.Windows.Forms.Button
    Public WithEvents cmdstart31 As System.Windows.Forms.Button
    Public WithEvents cmdstop32 As System.Windows.Forms.Button

    ''' <summary>
    ''' Puts channel 24 back into its idle UI state: start re-enabled, stop disabled and the volume
    ''' combo unlocked, then Voiceflag(24) is set and the signal picture reset. Any exception is
    ''' shown in a message box with its stack trace instead of propagating, so a bank-wide stop
    ''' keeps going past a failing channel. The control changes run before the image load, so if the
    ''' load throws they are already applied.
    ''' </summary>
    Public Sub cmdstop24_Click(sender As Object, e As EventArgs) Handles cmdstop24.Click
        Try
            cmdstart24.Enabled = True
            cmdstop24.Enabled = False
            cmbvol24.Enabled = True
            ' The flag index equals the channel number, so Voiceflag must have an upper bound of
            ' at least 32 for the channels handled here; stopping sets the flag True.
            Voiceflag(24) = True
            ' PictureBox.Load reads the file immediately; a missing or unreadable file under
            ' AppPath throws, which the Catch below reports.
            PBSignal24.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as channel 24, applied to channel 25's controls and Voiceflag(25).
    ''' </summary>
    Public Sub cmdstop25_Click(sender As Object, e As EventArgs) Handles cmdstop25.Click
        Try
            cmdstart25.Enabled = True
            cmdstop25.Enabled = False
            cmbvol25.Enabled = True
            Voiceflag(25) = True
            PBSignal25.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for channel 26; only the controls and the array index change.
    ''' </summary>
    Public Sub cmdstop26_Click(sender As Object, e As EventArgs) Handles cmdstop26.Click
        Try
            cmdstart26.Enabled = True
            cmdstop26.Enabled = False
            cmbvol26.Enabled = True
            Voiceflag(26) = True
            PBSignal26.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for channel 27.
    ''' </summary>
    Public Sub cmdstop27_Click(sender As Object, e As EventArgs) Handles cmdstop27.Click
        Try
            cmdstart27.Enabled = True
            cmdstop27.Enabled = False
            cmbvol27.Enabled = True
            Voiceflag(27) = True
            PBSignal27.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for channel 28.
    ''' </summary>
    Public Sub cmdstop28_Click(sender As Object, e As EventArgs) Handles cmdstop28.Click
        Try
            cmdstart28.Enabled = True
            cmdstop28.Enabled = False
            cmbvol28.Enabled = True
            Voiceflag(28) = True
            PBSignal28.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for channel 29.
    ''' </summary>
    Public Sub cmdstop29_Click(sender As Object, e As EventArgs) Handles cmdstop29.Click
        Try
            cmdstart29.Enabled = True
            cmdstop29.Enabled = False
            cmbvol29.Enabled = True
            Voiceflag(29) = True
            PBSignal29.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for channel 30, the last channel of the third bank.
    ''' </summary>
    Public Sub cmdstop30_Click(sender As Object, e As EventArgs) Handles cmdstop30.Click
        Try
            cmdstart30.Enabled = True
            cmdstop30.Enabled = False
            cmbvol30.Enabled = True
            Voiceflag(30) = True
            PBSignal30.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for channel 31, first channel of the fourth bank.
    ''' </summary>
    Public Sub cmdstop31_Click(sender As Object, e As EventArgs) Handles cmdstop31.Click
        Try
            cmdstart31.Enabled = True
            cmdstop31.Enabled = False
            cmbvol31.Enabled = True
            Voiceflag(31) = True
            PBSignal31.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for channel 32, the highest index used, which fixes the minimum size of Voiceflag
    ''' at 33 elements when counted from zero.
    ''' </summary>
    Public Sub cmdstop32_Click(sender As Object, e As EventArgs) Handles cmdstop32.Click
        Try
            cmdstart32.Enabled = True
            cmdstop32.Enabled = False
            cmbvol32.Enabled = True
            Voiceflag(32) = True
            PBSignal32.Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

#Region "Code For Clear All Textboxes[MULTIPLE LINES IN EACH TEXTBOX]"


    ''' <summary>
    ''' Clears the third bank's log buffers, slots 21 to 30, by storing a single space in each
    ''' rather than an empty string. No Try block, so an out-of-range index would surface to the
    ''' caller.
    ''' </summary>
    Public Sub cmdclear3_Click(sender As Object, e As EventArgs) Handles cmdclear3.Click

        VoiceLog(21) = " "
        VoiceLog(22) = " "
        VoiceLog(23) = " "
        VoiceLog(24) = " "
        VoiceLog(25) = " "
        VoiceLog(26) = " "
        VoiceLog(27) = " "
        VoiceLog(28) = " "
        VoiceLog(29) = " "
        VoiceLog(30) = " "


    End Sub


    ''' <summary>
    ''' Clears the second bank's log buffers, slots 11 to 20, the same way as the third bank.
    ''' </summary>
    Public Sub cmdclear2_Click(sender As Object, e As EventArgs) Handles cmdclear2.Click


        VoiceLog(11) = " "
        VoiceLog(12) = " "
        VoiceLog(13) = " "
        VoiceLog(14) = " "
        VoiceLog(15) = " "
        VoiceLog(16) = " "
        VoiceLog(17) = " "
        VoiceLog(18) = " "
        VoiceLog(19) = " "
        VoiceLog(20) = " "


    End Sub


    ''' <summary>
    ''' Clears the first bank's slots 1 to 10 and, unlike the other clear buttons, also empties
    ''' HTTPLog, which gets "" rather than a space.
    ''' </summary>
    Public Sub cmdclear1_Click(sender As Object, e As EventArgs) Handles cmdclear1.Click

        VoiceLog(1) = " "
        VoiceLog(2) = " "
        VoiceLog(3) = " "
        VoiceLog(4) = " "
        VoiceLog(5) = " "
        VoiceLog(6) = " "
        VoiceLog(7) = " "
        VoiceLog(8) = " "
        VoiceLog(9) = " "
        VoiceLog(10) = " "
        HTTPLog = ""

    End Sub

    ''' <summary>
    ''' The fourth bank has only channels 31 and 32, so only those two slots are reset.
    ''' </summary>
    Private Sub cmdclear4_Click(sender As Object, e As EventArgs) Handles cmdclear4.Click
        VoiceLog(31) = " "
        VoiceLog(32) = " "
    End Sub

    ''' <summary>
    ''' Each txtlogN click handler selects the whole contents of its own box, so one click
    ''' highlights the entire log for that channel.
    ''' </summary>
    Private Sub txtlog1_Click(sender As Object, e As EventArgs) Handles txtlog1.Click
        txtlog1.SelectAll()
    End Sub

    Private Sub txtlog2_Click(sender As Object, e As EventArgs) Handles txtlog2.Click
        txtlog2.SelectAll()
    End Sub

    Private Sub txtlog3_Click(sender As Object, e As EventArgs) Handles txtlog3.Click
        txtlog3.SelectAll()
    End Sub

    Private Sub txtlog4_Click(sender As Object, e As EventArgs) Handles txtlog4.Click
        txtlog4.SelectAll()
    End Sub

    Private Sub txtlog5_Click(sender As Object, e As EventArgs) Handles txtlog5.Click
        txtlog5.SelectAll()
    End Sub

    Private Sub txtlog6_Click(sender As Object, e As EventArgs) Handles txtlog6.Click
        txtlog6.SelectAll()
    End Sub

    Private Sub txtlog7_Click(sender As Object, e As EventArgs) Handles txtlog7.Click
        txtlog7.SelectAll()
    End Sub

    Private Sub txtlog8_Click(sender As Object, e As EventArgs) Handles txtlog8.Click
        txtlog8.SelectAll()
    End Sub

    Private Sub txtlog9_Click(sender As Object, e As EventArgs) Handles txtlog9.Click
        txtlog9.SelectAll()
    End Sub

    Private Sub txtlog10_Click(sender As Object, e As EventArgs) Handles txtlog10.Click
        txtlog10.SelectAll()
    End Sub


    ''' <summary>
    ''' Channels 11 to 20, same select-all behaviour.
    ''' </summary>
    Private Sub txtlog11_Click(sender As Object, e As EventArgs) Handles txtlog11.Click
        txtlog11.SelectAll()
    End Sub

    Private Sub txtlog12_Click(sender As Object, e As EventArgs) Handles txtlog12.Click
        txtlog12.SelectAll()
    End Sub

    Private Sub txtlog13_Click(sender As Object, e As EventArgs) Handles txtlog13.Click
        txtlog13.SelectAll()
    End Sub

    Private Sub txtlog14_Click(sender As Object, e As EventArgs) Handles txtlog14.Click
        txtlog14.SelectAll()
    End Sub

    Private Sub txtlog15_Click(sender As Object, e As EventArgs) Handles txtlog15.Click
        txtlog15.SelectAll()
    End Sub

    Private Sub txtlog16_Click(sender As Object, e As EventArgs) Handles txtlog16.Click
        txtlog16.SelectAll()
    End Sub

    Private Sub txtlog17_Click(sender As Object, e As EventArgs) Handles txtlog17.Click
        txtlog17.SelectAll()
    End Sub

    Private Sub txtlog18_Click(sender As Object, e As EventArgs) Handles txtlog18.Click
        txtlog18.SelectAll()
    End Sub

    Private Sub txtlog19_Click(sender As Object, e As EventArgs) Handles txtlog19.Click
        txtlog19.SelectAll()
    End Sub

    Private Sub txtlog20_Click(sender As Object, e As EventArgs) Handles txtlog20.Click
        txtlog20.SelectAll()
    End Sub

    ''' <summary>
    ''' Channels 21 to 30, same select-all behaviour.
    ''' </summary>
    Private Sub txtlog21_Click(sender As Object, e As EventArgs) Handles txtlog21.Click
        txtlog21.SelectAll()
    End Sub

    Private Sub txtlog22_Click(sender As Object, e As EventArgs) Handles txtlog22.Click
        txtlog22.SelectAll()
    End Sub

    Private Sub txtlog23_Click(sender As Object, e As EventArgs) Handles txtlog23.Click
        txtlog23.SelectAll()
    End Sub

    Private Sub txtlog24_Click(sender As Object, e As EventArgs) Handles txtlog24.Click
        txtlog24.SelectAll()
    End Sub

    Private Sub txtlog25_Click(sender As Object, e As EventArgs) Handles txtlog25.Click
        txtlog25.SelectAll()
    End Sub

    Private Sub txtlog26_Click(sender As Object, e As EventArgs) Handles txtlog26.Click
        txtlog26.SelectAll()
    End Sub

    Private Sub txtlog27_Click(sender As Object, e As EventArgs) Handles txtlog27.Click
        txtlog27.SelectAll()
    End Sub

    Private Sub txtlog28_Click(sender As Object, e As EventArgs) Handles txtlog28.Click
        txtlog28.SelectAll()
    End Sub

    Private Sub txtlog29_Click(sender As Object, e As EventArgs) Handles txtlog29.Click
        txtlog29.SelectAll()
    End Sub

    Private Sub txtlog30_Click(sender As Object, e As EventArgs) Handles txtlog30.Click
        txtlog30.SelectAll()
    End Sub


    ''' <summary>
    ''' Channels 31 and 32, same select-all behaviour.
    ''' </summary>
    Private Sub txtlog31_Click(sender As Object, e As EventArgs) Handles txtlog31.Click
        txtlog31.SelectAll()
    End Sub

    Private Sub txtlog32_Click(sender As Object, e As EventArgs) Handles txtlog32.Click
        txtlog32.SelectAll()
    End Sub

#End Region
    ''' <summary>
    ''' Starts bank one. The start-all button is disabled and stop-all enabled before any channel is
    ''' started, so the toggle is applied even if a later call throws. The original sender and e are
    ''' passed through, so each per-channel handler sees the bank button, not its own button, as
    ''' sender.
    ''' </summary>
    Private Sub cmdstartall_Click(sender As Object, e As EventArgs) Handles cmdstartall.Click

        cmdstartall.Enabled = False
        cmdstopall.Enabled = True
        ' Channels start one after another on the UI thread, in order 1 to 10.
        cmdstart1_Click(sender, e)
        cmdstart2_Click(sender, e)
        cmdstart3_Click(sender, e)
        cmdstart4_Click(sender, e)
        cmdstart5_Click(sender, e)
        cmdstart6_Click(sender, e)
        cmdstart7_Click(sender, e)
        cmdstart8_Click(sender, e)
        cmdstart9_Click(sender, e)
        cmdstart10_Click(sender, e)

    End Sub


    ''' <summary>
    ''' Starts bank two, channels 11 to 20, with the same button swap done first.
    ''' </summary>
    Private Sub cmdstartall2_Click(sender As Object, e As EventArgs) Handles cmdstartall2.Click

        cmdstartall2.Enabled = False
        cmdstopall2.Enabled = True
        cmdstart11_Click(sender, e)
        cmdstart12_Click(sender, e)
        cmdstart13_Click(sender, e)
        cmdstart14_Click(sender, e)
        cmdstart15_Click(sender, e)
        cmdstart16_Click(sender, e)
        cmdstart17_Click(sender, e)
        cmdstart18_Click(sender, e)
        cmdstart19_Click(sender, e)
        cmdstart20_Click(sender, e)


    End Sub


    ''' <summary>
    ''' Starts bank three, channels 21 to 30, with the same button swap done first.
    ''' </summary>
    Private Sub cmdstartall3_Click(sender As Object, e As EventArgs) Handles cmdstartall3.Click

        cmdstartall3.Enabled = False
        cmdstopall3.Enabled = True
        cmdstart21_Click(sender, e)
        cmdstart22_Click(sender, e)
        cmdstart23_Click(sender, e)
        cmdstart24_Click(sender, e)
        cmdstart25_Click(sender, e)
        cmdstart26_Click(sender, e)
        cmdstart27_Click(sender, e)
        cmdstart28_Click(sender, e)
        cmdstart29_Click(sender, e)
        cmdstart30_Click(sender, e)


    End Sub

    ''' <summary>
    ''' Starts bank four, which has only two channels, 31 and 32.
    ''' </summary>
    Private Sub cmdstartall4_Click(sender As Object, e As EventArgs) Handles cmdstartall4.Click

        cmdstartall4.Enabled = False
        cmdstopall4.Enabled = True
        cmdstart31_Click(sender, e)
        cmdstart32_Click(sender, e)


    End Sub

#Region "Stop All Channels Code "

    ''' <summary>
    ''' Stops bank one by re-enabling start-all, disabling stop-all, then calling the stop handlers
    ''' for channels 1 to 10 in order, mirroring cmdstartall_Click.
    ''' </summary>
    Private Sub cmdstopall_Click(sender As Object, e As EventArgs) Handles cmdstopall.Click

        cmdstartall.Enabled = True
        cmdstopall.Enabled = False
        cmdstop1_Click(sender, e)
        cmdstop2_Click(sender, e)
        cmdstop3_Click(sender, e)
        cmdstop4_Click(sender, e)
        cmdstop5_Click(sender, e)
        cmdstop6_Click(sender, e)
        cmdstop7_Click(sender, e)
        cmdstop8_Click(sender, e)
        cmdstop9_Click(sender, e)
        cmdstop10_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Stops bank two, channels 11 to 20, with the same button swap done first.
    ''' </summary>
    Private Sub cmdstopall2_Click(sender As Object, e As EventArgs) Handles cmdstopall2.Click

        cmdstartall2.Enabled = True
        cmdstopall2.Enabled = False
        cmdstop11_Click(sender, e)
        cmdstop12_Click(sender, e)
        cmdstop13_Click(sender, e)
        cmdstop14_Click(sender, e)
        cmdstop15_Click(sender, e)
        cmdstop16_Click(sender, e)
        cmdstop17_Click(sender, e)
        cmdstop18_Click(sender, e)
        cmdstop19_Click(sender, e)
        cmdstop20_Click(sender, e)


    End Sub

    ''' <summary>
    ''' Stops bank three. The handlers for channels 24 to 30 in this file each catch and report
    ''' their own exceptions, so a failure on one of those channels does not prevent the remaining
    ''' stops.
    ''' </summary>
    Private Sub cmdstopall3_Click(sender As Object, e As EventArgs) Handles cmdstopall3.Click
        cmdstartall3.Enabled = True
        cmdstopall3.Enabled = False
        cmdstop21_Click(sender, e)
        cmdstop22_Click(sender, e)
        cmdstop23_Click(sender, e)
        ' From here on the calls reach the handlers defined at the top of this file; each sets its
        ' channel's Voiceflag and resets its signal image.
        cmdstop24_Click(sender, e)
        cmdstop25_Click(sender, e)
        cmdstop26_Click(sender, e)
        cmdstop27_Click(sender, e)
        cmdstop28_Click(sender, e)
        cmdstop29_Click(sender, e)
        cmdstop30_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Stops bank four, channels 31 and 32, after swapping the bank buttons back to their idle
    ''' state.
    ''' </summary>
    Private Sub cmdstopall4_Click(sender As Object, e As EventArgs) Handles cmdstopall4.Click
        cmdstartall4.Enabled = True
        cmdstopall4.Enabled = False
        cmdstop31_Click(sender, e)
        cmdstop32_Click(sender, e)
    End Sub

#End Region

End Class
