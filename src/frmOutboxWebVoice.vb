' Reads queued voice calls from a web address into an outbox folder, with one background reader
' for each ticked account. Each account number has its own panel of input controls.
' cmdstartread_Click finds those controls by their name plus the account number, so every control
' name must keep that pattern. Readers and their threads are kept in shared arrays indexed by
' account number. They are stopped through the shared VoiceWebReadFlag.
Partial Public Class frmOutboxWebVoice
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbpriority3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbchannel3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtstatus3 As System.Windows.Forms.TextBox
    Friend WithEvents txtmobid3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdlogin3 As System.Windows.Forms.Button
    Friend WithEvents txtuser3 As System.Windows.Forms.TextBox
    Friend WithEvents txtqdelay3 As System.Windows.Forms.TextBox
    Friend WithEvents txtpass3 As System.Windows.Forms.TextBox
    Friend WithEvents txtfetch3 As System.Windows.Forms.TextBox
    Friend WithEvents txtwebdelay3 As System.Windows.Forms.TextBox
    Friend WithEvents txtmaxqsize3 As System.Windows.Forms.TextBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmbpriority2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbchannel2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtstatus2 As System.Windows.Forms.TextBox
    Friend WithEvents txtmobid2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdlogin2 As System.Windows.Forms.Button
    Friend WithEvents txtuser2 As System.Windows.Forms.TextBox
    Friend WithEvents txtqdelay2 As System.Windows.Forms.TextBox
    Friend WithEvents txtpass2 As System.Windows.Forms.TextBox
    Friend WithEvents txtfetch2 As System.Windows.Forms.TextBox
    Friend WithEvents txtwebdelay2 As System.Windows.Forms.TextBox
    Friend WithEvents txtmaxqsize2 As System.Windows.Forms.TextBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdstopread As System.Windows.Forms.Button
    Friend WithEvents cmdstartread As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtstatus1 As System.Windows.Forms.TextBox
    Friend WithEvents txtmobid1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdlogin1 As System.Windows.Forms.Button
    Friend WithEvents txtuser1 As System.Windows.Forms.TextBox
    Friend WithEvents txtqdelay1 As System.Windows.Forms.TextBox
    Friend WithEvents txtpass1 As System.Windows.Forms.TextBox
    Friend WithEvents txtfetch1 As System.Windows.Forms.TextBox
    Friend WithEvents txtwebdelay1 As System.Windows.Forms.TextBox
    Friend WithEvents txtmaxqsize1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbchannel1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpriority1 As System.Windows.Forms.ComboBox
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdselect As System.Windows.Forms.Button
    Friend WithEvents txtpath As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtweb As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Dim path As String
    Dim answer As String

    ' Reads each ticked account's queued calls from the web portal into the outbox, one
    ' VoiceWebRead thread an account, until Stop Reading sets VoiceWebReadFlag.
    Private Sub cmdstartread_Click(sender As Object, e As EventArgs) Handles cmdstartread.Click
        ' The flag is cleared before any thread starts. Otherwise a flag left True by an earlier
        ' Stop would still be set when the new readers begin.
        VoiceWebReadFlag = False
        For k As Integer = 1 To 10
            ' The panel is looked up before the checkbox is tested, so this happens for unticked
            ' accounts too. Find also searches nested children, but the account's fields are then
            ' read by name as direct children of this panel, so each field must sit directly
            ' inside its own numbered panel.
            Dim p As Control = Controls.Find("Panel" & k, True)(0)
            If CType(Controls.Find("chk" & k, True)(0), CheckBox).Checked Then
                ' Val reads the leading number of each text, so "250ms" gives 250 and blank or
                ' non-numeric text gives 0. The priority combo's text is converted the same way.
                ' All values are taken when Start is pressed, so later edits on the form are not
                ' passed to a running reader.
                objVoiceWebRead(k) = New VoiceWebRead(txtweb.Text, txtpath.Text, p.Controls("txtuser" & k).Text, p.Controls("txtpass" & k).Text, p.Controls("txtmobid" & k).Text,
                                                      Val(p.Controls("txtfetch" & k).Text), Val(p.Controls("txtmaxqsize" & k).Text), Val(p.Controls("txtwebdelay" & k).Text),
                                                      Val(p.Controls("txtqdelay" & k).Text), p.Controls("cmbchannel" & k).Text, Val(p.Controls("cmbpriority" & k).Text))
                ' Each account's thread runs ReadWeb on its own reader object and replaces any
                ' earlier entry at that index.
                thrVoiceWebRead(k) = New Threading.Thread(AddressOf objVoiceWebRead(k).ReadWeb)
                ' Background threads don't keep the process alive, so readers end when the
                ' application exits even if Stop was never pressed.
                thrVoiceWebRead(k).IsBackground = True
                thrVoiceWebRead(k).Start()
            End If
        Next
        ' Start is disabled so that a second click cannot launch duplicate readers for the same
        ' accounts and overwrite their array slots.
        cmdstartread.Enabled = False
        cmdstopread.Enabled = True
    End Sub

    Private Sub cmdclose_Click(sender As Object, e As EventArgs) Handles cmdclose.Click
        ' Closing the form does not set VoiceWebReadFlag.
        Me.Close()
    End Sub

    Private Sub frmOutboxWebVoice_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' This runs on every activation, so a window the user restored or resized is maximized
        ' again whenever it regains focus.
        Me.WindowState = FormWindowState.Maximized

    End Sub

End Class
