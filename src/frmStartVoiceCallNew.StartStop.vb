Partial Public Class frmStartVoiceCallNew
    Inherits System.Windows.Forms.Form

    ' Disposes the component list with the form, so that a closed screen's timers stop.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Starts line n: its start button and volume off, its stop button on, and a VoiceCallClass
    ' dialling the outbox on the line's own thread until the line is stopped.
    Private Sub StartLine(ByVal n As Integer)
        Controls.Find("cmdstart" & n, True)(0).Enabled = False
        Controls.Find("cmdstop" & n, True)(0).Enabled = True
        Controls.Find("cmbvol" & n, True)(0).Enabled = False
        Voiceflag(n) = False
        objVoiceCallClass(n) = New VoiceCallClass(n)
        thrVoiceCall(n) = New Threading.Thread(AddressOf objVoiceCallClass(n).PlaceCalls)
        thrVoiceCall(n).IsBackground = True
        thrVoiceCall(n).Start()
    End Sub

    ' Stops line n as the handlers of lines 24 to 32 do.
    Private Sub StopLine(ByVal n As Integer)
        Try
            Controls.Find("cmdstart" & n, True)(0).Enabled = True
            Controls.Find("cmdstop" & n, True)(0).Enabled = False
            Controls.Find("cmbvol" & n, True)(0).Enabled = True
            Voiceflag(n) = True
            CType(Controls.Find("PBSignal" & n, True)(0), PictureBox).Load(AppPath & "/Resources/Signal_strength_0.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Public Sub cmdstart1_Click(sender As Object, e As EventArgs) Handles cmdstart1.Click
        StartLine(1)
    End Sub

    Public Sub cmdstart2_Click(sender As Object, e As EventArgs) Handles cmdstart2.Click
        StartLine(2)
    End Sub

    Public Sub cmdstart3_Click(sender As Object, e As EventArgs) Handles cmdstart3.Click
        StartLine(3)
    End Sub

    Public Sub cmdstart4_Click(sender As Object, e As EventArgs) Handles cmdstart4.Click
        StartLine(4)
    End Sub

    Public Sub cmdstart5_Click(sender As Object, e As EventArgs) Handles cmdstart5.Click
        StartLine(5)
    End Sub

    Public Sub cmdstart6_Click(sender As Object, e As EventArgs) Handles cmdstart6.Click
        StartLine(6)
    End Sub

    Public Sub cmdstart7_Click(sender As Object, e As EventArgs) Handles cmdstart7.Click
        StartLine(7)
    End Sub

    Public Sub cmdstart8_Click(sender As Object, e As EventArgs) Handles cmdstart8.Click
        StartLine(8)
    End Sub

    Public Sub cmdstart9_Click(sender As Object, e As EventArgs) Handles cmdstart9.Click
        StartLine(9)
    End Sub

    Public Sub cmdstart10_Click(sender As Object, e As EventArgs) Handles cmdstart10.Click
        StartLine(10)
    End Sub

    Public Sub cmdstart11_Click(sender As Object, e As EventArgs) Handles cmdstart11.Click
        StartLine(11)
    End Sub

    Public Sub cmdstart12_Click(sender As Object, e As EventArgs) Handles cmdstart12.Click
        StartLine(12)
    End Sub

    Public Sub cmdstart13_Click(sender As Object, e As EventArgs) Handles cmdstart13.Click
        StartLine(13)
    End Sub

    Public Sub cmdstart14_Click(sender As Object, e As EventArgs) Handles cmdstart14.Click
        StartLine(14)
    End Sub

    Public Sub cmdstart15_Click(sender As Object, e As EventArgs) Handles cmdstart15.Click
        StartLine(15)
    End Sub

    Public Sub cmdstart16_Click(sender As Object, e As EventArgs) Handles cmdstart16.Click
        StartLine(16)
    End Sub

    Public Sub cmdstart17_Click(sender As Object, e As EventArgs) Handles cmdstart17.Click
        StartLine(17)
    End Sub

    Public Sub cmdstart18_Click(sender As Object, e As EventArgs) Handles cmdstart18.Click
        StartLine(18)
    End Sub

    Public Sub cmdstart19_Click(sender As Object, e As EventArgs) Handles cmdstart19.Click
        StartLine(19)
    End Sub

    Public Sub cmdstart20_Click(sender As Object, e As EventArgs) Handles cmdstart20.Click
        StartLine(20)
    End Sub

    Public Sub cmdstart21_Click(sender As Object, e As EventArgs) Handles cmdstart21.Click
        StartLine(21)
    End Sub

    Public Sub cmdstart22_Click(sender As Object, e As EventArgs) Handles cmdstart22.Click
        StartLine(22)
    End Sub

    Public Sub cmdstart23_Click(sender As Object, e As EventArgs) Handles cmdstart23.Click
        StartLine(23)
    End Sub

    Public Sub cmdstart24_Click(sender As Object, e As EventArgs) Handles cmdstart24.Click
        StartLine(24)
    End Sub

    Public Sub cmdstart25_Click(sender As Object, e As EventArgs) Handles cmdstart25.Click
        StartLine(25)
    End Sub

    Public Sub cmdstart26_Click(sender As Object, e As EventArgs) Handles cmdstart26.Click
        StartLine(26)
    End Sub

    Public Sub cmdstart27_Click(sender As Object, e As EventArgs) Handles cmdstart27.Click
        StartLine(27)
    End Sub

    Public Sub cmdstart28_Click(sender As Object, e As EventArgs) Handles cmdstart28.Click
        StartLine(28)
    End Sub

    Public Sub cmdstart29_Click(sender As Object, e As EventArgs) Handles cmdstart29.Click
        StartLine(29)
    End Sub

    Public Sub cmdstart30_Click(sender As Object, e As EventArgs) Handles cmdstart30.Click
        StartLine(30)
    End Sub

    Public Sub cmdstart31_Click(sender As Object, e As EventArgs) Handles cmdstart31.Click
        StartLine(31)
    End Sub

    Public Sub cmdstart32_Click(sender As Object, e As EventArgs) Handles cmdstart32.Click
        StartLine(32)
    End Sub

    Public Sub cmdstop1_Click(sender As Object, e As EventArgs) Handles cmdstop1.Click
        StopLine(1)
    End Sub

    Public Sub cmdstop2_Click(sender As Object, e As EventArgs) Handles cmdstop2.Click
        StopLine(2)
    End Sub

    Public Sub cmdstop3_Click(sender As Object, e As EventArgs) Handles cmdstop3.Click
        StopLine(3)
    End Sub

    Public Sub cmdstop4_Click(sender As Object, e As EventArgs) Handles cmdstop4.Click
        StopLine(4)
    End Sub

    Public Sub cmdstop5_Click(sender As Object, e As EventArgs) Handles cmdstop5.Click
        StopLine(5)
    End Sub

    Public Sub cmdstop6_Click(sender As Object, e As EventArgs) Handles cmdstop6.Click
        StopLine(6)
    End Sub

    Public Sub cmdstop7_Click(sender As Object, e As EventArgs) Handles cmdstop7.Click
        StopLine(7)
    End Sub

    Public Sub cmdstop8_Click(sender As Object, e As EventArgs) Handles cmdstop8.Click
        StopLine(8)
    End Sub

    Public Sub cmdstop9_Click(sender As Object, e As EventArgs) Handles cmdstop9.Click
        StopLine(9)
    End Sub

    Public Sub cmdstop10_Click(sender As Object, e As EventArgs) Handles cmdstop10.Click
        StopLine(10)
    End Sub

    Public Sub cmdstop11_Click(sender As Object, e As EventArgs) Handles cmdstop11.Click
        StopLine(11)
    End Sub

    Public Sub cmdstop12_Click(sender As Object, e As EventArgs) Handles cmdstop12.Click
        StopLine(12)
    End Sub

    Public Sub cmdstop13_Click(sender As Object, e As EventArgs) Handles cmdstop13.Click
        StopLine(13)
    End Sub

    Public Sub cmdstop14_Click(sender As Object, e As EventArgs) Handles cmdstop14.Click
        StopLine(14)
    End Sub

    Public Sub cmdstop15_Click(sender As Object, e As EventArgs) Handles cmdstop15.Click
        StopLine(15)
    End Sub

    Public Sub cmdstop16_Click(sender As Object, e As EventArgs) Handles cmdstop16.Click
        StopLine(16)
    End Sub

    Public Sub cmdstop17_Click(sender As Object, e As EventArgs) Handles cmdstop17.Click
        StopLine(17)
    End Sub

    Public Sub cmdstop18_Click(sender As Object, e As EventArgs) Handles cmdstop18.Click
        StopLine(18)
    End Sub

    Public Sub cmdstop19_Click(sender As Object, e As EventArgs) Handles cmdstop19.Click
        StopLine(19)
    End Sub

    Public Sub cmdstop20_Click(sender As Object, e As EventArgs) Handles cmdstop20.Click
        StopLine(20)
    End Sub

    Public Sub cmdstop21_Click(sender As Object, e As EventArgs) Handles cmdstop21.Click
        StopLine(21)
    End Sub

    Public Sub cmdstop22_Click(sender As Object, e As EventArgs) Handles cmdstop22.Click
        StopLine(22)
    End Sub

    Public Sub cmdstop23_Click(sender As Object, e As EventArgs) Handles cmdstop23.Click
        StopLine(23)
    End Sub

End Class
