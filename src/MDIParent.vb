Public Class MDIParent

    Dim engine As Process

    ' Starts the scheduled calls' thread, and the SIP calling engine that Comfile.txt names from
    ' the program's folder.
    Private Sub MDIParent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Connect()
        ' The channels that have a device connected, offered by the outbox screens.
        Dim channels As New List(Of String)
        dr = New OleDb.OleDbCommand("select channel from portsetting order by channel", con).ExecuteReader
        While dr.Read
            channels.Add(dr("channel"))
        End While
        dr.Close()
        ChannelStr = String.Join(",", channels)
        RefreshCaption()
        Timer1.Start()
        scheduleflag = False
        objSchThr = New ScheduleThread
        thrSchedule = New Threading.Thread(AddressOf objSchThr.CheckSchedule)
        thrSchedule.IsBackground = True
        thrSchedule.Start()
        If Trim(jarCommand) <> "" Then
            Dim parts() As String = Trim(jarCommand).Split(New Char() {" "c}, 2)
            engine = Process.Start(New ProcessStartInfo(parts(0), If(parts.Length > 1, parts(1), "")) With {.WorkingDirectory = AppPath, .UseShellExecute = False})
        End If
    End Sub

    Private Sub MDIParent_FormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        scheduleflag = True
        If engine IsNot Nothing AndAlso Not engine.HasExited Then engine.Kill()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        RefreshCaption()
    End Sub

    ' Shows the screen as a child of this window, made anew once it has been closed.
    Private Sub ShowChild(Of T As {Form, New})(ByRef frm As T)
        If frm Is Nothing OrElse frm.IsDisposed Then frm = New T
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub mnusetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusetting.Click
        ShowChild(ObjSetting)
    End Sub

    Private Sub mnuvoicecall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvoicecall.Click
        ShowChild(ObjVoiceCallNew)
    End Sub

    Private Sub mnuweboutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuweboutbox.Click
        ShowChild(ObjVoiceWebOutbox)
    End Sub

    Private Sub mnudiroutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiroutbox.Click
        ShowChild(ObjDirOutbox)
    End Sub

    Private Sub mnuforward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuforward.Click
        ShowChild(ObjForwardDirectory)
    End Sub

    Private Sub mnuhttp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuhttp.Click
        ShowChild(ObjHttpSettings)
    End Sub

End Class
