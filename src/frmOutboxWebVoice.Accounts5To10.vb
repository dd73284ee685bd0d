' Channels 5 to 10 each get a checkbox that loads and shows that channel's web voice outbox
' settings panel, a login button per account passes that account's user name, password and device
' id to LoginStatus, and a stop button ends web reading. Every checkbox handler follows the same
' order: look up the channel's device in portsetting, close that reader, then read the matching
' voiceweboutbox row. The handlers share the connection con and the command and reader variables
' com, com1, dr and dr1, so each reader must be closed before the next query runs.
Imports System.Data.OleDb
Partial Public Class frmOutboxWebVoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking chk5 follows this path: the Channel5 row in portsetting supplies txtmobid5, Panel5
    ''' is shown, and the voiceweboutbox row with autono 5 fills the panel's fields. Unchecking it
    ''' only hides the panel and leaves the loaded values in place.
    ''' </summary>
    Private Sub chk5_CheckedChanged(sender As Object, e As EventArgs) Handles chk5.CheckedChanged
        If chk5.Checked = True Then
            com1 = New OleDbCommand("select * from portsetting where channel='Channel5' ", con)
            dr1 = com1.ExecuteReader
            ' Only the first matching portsetting row is read. If there is no row, the channel
            ' counts as having no device and the checkbox is turned back off.
            If dr1.Read Then
                txtmobid5.Text = dr1("imeino")
                ' The reader is closed before the next ExecuteReader on the same connection,
                ' because an OleDb connection allows only one open data reader at a time. Without
                ' this, the next query would throw.
                dr1.Close()
                Panel5.Show()
                com = New OleDbCommand("select * from voiceweboutbox where autono=5", con)
                dr = com.ExecuteReader
                If dr.Read Then
                    ' Panel.Controls("name") looks up a direct child of the panel by its Name. A
                    ' control that is renamed or moved into a nested container is not found, and
                    ' setting .Text on the result then fails. A DBNull column value also fails the
                    ' conversion to text.
                    Panel5.Controls("txtuser5").Text = dr("username")
                    Panel5.Controls("txtpass5").Text = dr("password")
                    Panel5.Controls("txtfetch5").Text = dr("fetchsize")
                    Panel5.Controls("txtmaxqsize5").Text = dr("queuesize")
                    Panel5.Controls("txtwebdelay5").Text = dr("webdelay")
                    Panel5.Controls("txtqdelay5").Text = dr("queuedelay")
                    Panel5.Controls("cmbchannel5").Text = dr("Channel")
                    Panel5.Controls("cmbpriority5").Text = dr("Priority")
                End If
                dr.Close()
            Else
                ' On this branch the reader is still open, so it has to be closed here as well
                ' before the handler returns.
                dr1.Close()
                MsgBox("No Device Connected at Channel5", , "No Device")
                Panel5.Hide()
                ' Setting Checked to False inside its own handler raises CheckedChanged again.
                ' That second call takes the Else branch and hides the panel a second time, which
                ' is harmless.
                chk5.Checked = False
            End If
        Else
            Panel5.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as chk6 for channel 6. The checkbox number, the channel name in the query, the
    ''' autono key and the control suffixes must all stay in step; a mismatch loads another
    ''' channel's settings into this panel.
    ''' </summary>
    Private Sub chk6_CheckedChanged(sender As Object, e As EventArgs) Handles chk6.CheckedChanged
        If chk6.Checked = True Then
            com1 = New OleDbCommand("select * from portsetting where channel='Channel6' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                txtmobid6.Text = dr1("imeino")
                dr1.Close()
                Panel6.Show()
                ' The autono value matches the panel number. For example, panel 6 reads the row
                ' whose autono is 6, so each account's settings live in a fixed row.
                com = New OleDbCommand("select * from voiceweboutbox where autono=6", con)
                dr = com.ExecuteReader
                If dr.Read Then
                    Panel6.Controls("txtuser6").Text = dr("username")
                    Panel6.Controls("txtpass6").Text = dr("password")
                    Panel6.Controls("txtfetch6").Text = dr("fetchsize")
                    Panel6.Controls("txtmaxqsize6").Text = dr("queuesize")
                    Panel6.Controls("txtwebdelay6").Text = dr("webdelay")
                    Panel6.Controls("txtqdelay6").Text = dr("queuedelay")
                    Panel6.Controls("cmbchannel6").Text = dr("Channel")
                    Panel6.Controls("cmbpriority6").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                MsgBox("No Device Connected at Channel6", , "No Device")
                Panel6.Hide()
                chk6.Checked = False
            End If
        Else
            Panel6.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Channel 7 version: checking it reads Channel7 from portsetting, then loads the autono 7 row
    ''' into Panel7.
    ''' </summary>
    Private Sub chk7_CheckedChanged(sender As Object, e As EventArgs) Handles chk7.CheckedChanged
        If chk7.Checked = True Then
            com1 = New OleDbCommand("select * from portsetting where channel='Channel7' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                txtmobid7.Text = dr1("imeino")
                dr1.Close()
                Panel7.Show()
                com = New OleDbCommand("select * from voiceweboutbox where autono=7", con)
                dr = com.ExecuteReader
                If dr.Read Then
                    Panel7.Controls("txtuser7").Text = dr("username")
                    Panel7.Controls("txtpass7").Text = dr("password")
                    Panel7.Controls("txtfetch7").Text = dr("fetchsize")
                    Panel7.Controls("txtmaxqsize7").Text = dr("queuesize")
                    Panel7.Controls("txtwebdelay7").Text = dr("webdelay")
                    Panel7.Controls("txtqdelay7").Text = dr("queuedelay")
                    Panel7.Controls("cmbchannel7").Text = dr("Channel")
                    Panel7.Controls("cmbpriority7").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                MsgBox("No Device Connected at Channel7", , "No Device")
                Panel7.Hide()
                chk7.Checked = False
            End If
        Else
            Panel7.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Channel 8 version of the same load, show, or reject sequence.
    ''' </summary>
    Private Sub chk8_CheckedChanged(sender As Object, e As EventArgs) Handles chk8.CheckedChanged
        If chk8.Checked = True Then
            com1 = New OleDbCommand("select * from portsetting where channel='Channel8' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                txtmobid8.Text = dr1("imeino")
                dr1.Close()
                Panel8.Show()
                com = New OleDbCommand("select * from voiceweboutbox where autono=8", con)
                dr = com.ExecuteReader
                If dr.Read Then
                    Panel8.Controls("txtuser8").Text = dr("username")
                    Panel8.Controls("txtpass8").Text = dr("password")
                    Panel8.Controls("txtfetch8").Text = dr("fetchsize")
                    Panel8.Controls("txtmaxqsize8").Text = dr("queuesize")
                    Panel8.Controls("txtwebdelay8").Text = dr("webdelay")
                    Panel8.Controls("txtqdelay8").Text = dr("queuedelay")
                    Panel8.Controls("cmbchannel8").Text = dr("Channel")
                    Panel8.Controls("cmbpriority8").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                MsgBox("No Device Connected at Channel8", , "No Device")
                Panel8.Hide()
                chk8.Checked = False
            End If
        Else
            Panel8.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Channel 9 version of the same sequence.
    ''' </summary>
    Private Sub chk9_CheckedChanged(sender As Object, e As EventArgs) Handles chk9.CheckedChanged
        If chk9.Checked = True Then
            com1 = New OleDbCommand("select * from portsetting where channel='Channel9' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                txtmobid9.Text = dr1("imeino")
                dr1.Close()
                Panel9.Show()
                com = New OleDbCommand("select * from voiceweboutbox where autono=9", con)
                dr = com.ExecuteReader
                If dr.Read Then
                    Panel9.Controls("txtuser9").Text = dr("username")
                    Panel9.Controls("txtpass9").Text = dr("password")
                    Panel9.Controls("txtfetch9").Text = dr("fetchsize")
                    Panel9.Controls("txtmaxqsize9").Text = dr("queuesize")
                    Panel9.Controls("txtwebdelay9").Text = dr("webdelay")
                    Panel9.Controls("txtqdelay9").Text = dr("queuedelay")
                    Panel9.Controls("cmbchannel9").Text = dr("Channel")
                    Panel9.Controls("cmbpriority9").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                MsgBox("No Device Connected at Channel9", , "No Device")
                Panel9.Hide()
                chk9.Checked = False
            End If
        Else
            Panel9.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Channel 10 version. The query uses the literal 'Channel10', so a longer channel name with
    ''' the same prefix is not matched by mistake.
    ''' </summary>
    Private Sub chk10_CheckedChanged(sender As Object, e As EventArgs) Handles chk10.CheckedChanged
        If chk10.Checked = True Then
            com1 = New OleDbCommand("select * from portsetting where channel='Channel10' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                txtmobid10.Text = dr1("imeino")
                dr1.Close()
                Panel10.Show()
                ' Because autono is compared as a number, the row key here is 10 and not a text
                ' value.
                com = New OleDbCommand("select * from voiceweboutbox where autono=10", con)
                dr = com.ExecuteReader
                If dr.Read Then
                    Panel10.Controls("txtuser10").Text = dr("username")
                    Panel10.Controls("txtpass10").Text = dr("password")
                    Panel10.Controls("txtfetch10").Text = dr("fetchsize")
                    Panel10.Controls("txtmaxqsize10").Text = dr("queuesize")
                    Panel10.Controls("txtwebdelay10").Text = dr("webdelay")
                    Panel10.Controls("txtqdelay10").Text = dr("queuedelay")
                    Panel10.Controls("cmbchannel10").Text = dr("Channel")
                    Panel10.Controls("cmbpriority10").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                MsgBox("No Device Connected at Channel10", , "No Device")
                Panel10.Hide()
                chk10.Checked = False
            End If
        Else
            Panel10.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Each login button sends its own account's user name, password and device id text to
    ''' LoginStatus and shows the returned string in that account's status box. The device id comes
    ''' from txtmobid, which the matching checkbox handler fills from portsetting. Until that box is
    ''' checked, txtmobid keeps its earlier text.
    ''' </summary>
    Private Sub cmdlogin2_Click(sender As Object, e As EventArgs) Handles cmdlogin2.Click
        txtstatus2.Text = LoginStatus(txtuser2.Text, txtpass2.Text, txtmobid2.Text)
    End Sub

    Private Sub cmdlogin3_Click(sender As Object, e As EventArgs) Handles cmdlogin3.Click
        txtstatus3.Text = LoginStatus(txtuser3.Text, txtpass3.Text, txtmobid3.Text)
    End Sub

    Private Sub cmdlogin4_Click(sender As Object, e As EventArgs) Handles cmdlogin4.Click
        txtstatus4.Text = LoginStatus(txtuser4.Text, txtpass4.Text, txtmobid4.Text)
    End Sub

    ''' <summary>
    ''' For accounts 5 to 10, txtmobid is filled only after the matching checkbox has found a
    ''' device, so logging in first sends whatever text the box held before.
    ''' </summary>
    Private Sub cmdlogin5_Click(sender As Object, e As EventArgs) Handles cmdlogin5.Click
        txtstatus5.Text = LoginStatus(txtuser5.Text, txtpass5.Text, txtmobid5.Text)
    End Sub

    Private Sub cmdlogin6_Click(sender As Object, e As EventArgs) Handles cmdlogin6.Click
        txtstatus6.Text = LoginStatus(txtuser6.Text, txtpass6.Text, txtmobid6.Text)
    End Sub

    Private Sub cmdlogin7_Click(sender As Object, e As EventArgs) Handles cmdlogin7.Click
        txtstatus7.Text = LoginStatus(txtuser7.Text, txtpass7.Text, txtmobid7.Text)
    End Sub

    Private Sub cmdlogin8_Click(sender As Object, e As EventArgs) Handles cmdlogin8.Click
        txtstatus8.Text = LoginStatus(txtuser8.Text, txtpass8.Text, txtmobid8.Text)
    End Sub

    Private Sub cmdlogin9_Click(sender As Object, e As EventArgs) Handles cmdlogin9.Click
        txtstatus9.Text = LoginStatus(txtuser9.Text, txtpass9.Text, txtmobid9.Text)
    End Sub

    Private Sub cmdlogin10_Click(sender As Object, e As EventArgs) Handles cmdlogin10.Click
        txtstatus10.Text = LoginStatus(txtuser10.Text, txtpass10.Text, txtmobid10.Text)
    End Sub

    ''' <summary>
    ''' Stopping only sets VoiceWebReadFlag to True and swaps which button is enabled. No reader or
    ''' connection is closed here.
    ''' </summary>
    Private Sub cmdstopread_Click(sender As Object, e As EventArgs) Handles cmdstopread.Click
        VoiceWebReadFlag = True
        ' Start becomes clickable again and stop is disabled, so the two buttons never both accept
        ' a click after a stop.
        cmdstartread.Enabled = True
        cmdstopread.Enabled = False
    End Sub

End Class
