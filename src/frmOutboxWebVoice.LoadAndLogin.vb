' Loads the saved settings of up to ten numbered outbox slots into their panels, checks that a
' device is connected at each ticked slot's channel, and logs a slot in to a web service. On load,
' the channel lists are filled and every box is unticked and every panel hidden. The audio and web
' paths are read next, then each voiceweboutbox row with autono 1 to 10; a found row shows its
' panel, fills its fields and ticks its box. Ticking chk1 to chk4 raises handlers that read the
' device id for that channel from portsetting and reload the saved row, or untick and hide the
' panel when no device is there. LoginStatus sends a slot's user, password and device id to a page
' under txtweb and returns the reply text before its first colon. The commands, readers and
' connection con are form fields shared by all these methods, not locals.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.IO
Partial Public Class frmOutboxWebVoice
    Inherits System.Windows.Forms.Form

    Private Sub frmOutboxWebVoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FillChannel runs before any saved channel value is assigned, so the channel combos
        ' already hold "Any" and the configured channels when the rows below set their text.
        FillChannel()
        path = "c:\brasatix\sms\"
        ' Only the start button is enabled at load, so the form always opens in the stopped state.
        cmdstartread.Enabled = True
        cmdstopread.Enabled = False
        ' Setting Checked to False on a box that is already unticked raises no CheckedChanged, so
        ' these lines only fix the starting state; a box ticked in the designer would run its
        ' handler's hide branch instead.
        chk1.Checked = False
        chk2.Checked = False
        chk3.Checked = False
        chk4.Checked = False
        chk5.Checked = False
        chk6.Checked = False
        chk7.Checked = False
        chk8.Checked = False
        chk9.Checked = False
        chk10.Checked = False


        ' Every panel starts hidden; below, only the slots that have a saved row are shown again.
        Panel1.Hide()
        Panel2.Hide()
        Panel3.Hide()
        Panel4.Hide()
        Panel5.Hide()
        Panel6.Hide()
        Panel7.Hide()
        Panel8.Hide()
        Panel9.Hide()
        Panel10.Hide()

        ' Only the first row of voicewebaudio is read; when the table is empty, txtpath and txtweb
        ' keep their designer text. LoginStatus later uses txtweb as the base of its request URL.
        com = New OleDb.OleDbCommand("select * from voicewebaudio", con)
        dr = com.ExecuteReader
        If dr.Read Then
            txtpath.Text = dr("audiopath")
            txtweb.Text = dr("webpath")
        End If
        dr.Close()

        ' Each slot's saved row is keyed by autono, 1 to 10. When no row exists, that panel stays
        ' hidden and its box stays unticked. A Null column in a found row cannot be converted to
        ' text and raises an exception, which stops the rest of the load.
        com2 = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=1", con)
        dr2 = com2.ExecuteReader
        If dr2.Read Then
            Panel1.Show()
            txtmobid1.Text = dr2("imeino")
            txtuser1.Text = dr2("username")
            txtpass1.Text = dr2("password")
            txtfetch1.Text = dr2("fetchsize")
            txtmaxqsize1.Text = dr2("queuesize")
            txtwebdelay1.Text = dr2("webdelay")
            txtqdelay1.Text = dr2("queuedelay")
            cmbchannel1.Text = dr2("channel")
            cmbpriority1.Text = dr2("priority")
            ' Setting Checked to True, once the saved row is read, raises chk1_CheckedChanged: it
            ' takes the device id from portsetting, or unticks and hides the panel when no device is
            ' connected at the channel.
            chk1.Checked = True
        End If
        dr2.Close()

        ' Slot 2 repeats slot 1's steps with the other command field, and the slots keep
        ' alternating the same way up to slot 10.
        com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=2", con)
        dr = com.ExecuteReader
        If dr.Read Then
            Panel2.Show()
            txtmobid2.Text = dr("imeino")
            txtuser2.Text = dr("username")
            txtpass2.Text = dr("password")
            txtfetch2.Text = dr("fetchsize")
            txtmaxqsize2.Text = dr("queuesize")
            txtwebdelay2.Text = dr("webdelay")
            txtqdelay2.Text = dr("queuedelay")
            cmbchannel2.Text = dr("channel")
            cmbpriority2.Text = dr("priority")
            chk2.Checked = True
        End If
        dr.Close()

        com2 = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=3", con)
        dr2 = com2.ExecuteReader
        If dr2.Read Then
            Panel3.Show()
            txtmobid3.Text = dr2("imeino")
            txtuser3.Text = dr2("username")
            txtpass3.Text = dr2("password")
            txtfetch3.Text = dr2("fetchsize")
            txtmaxqsize3.Text = dr2("queuesize")
            txtwebdelay3.Text = dr2("webdelay")
            txtqdelay3.Text = dr2("queuedelay")
            cmbchannel3.Text = dr2("channel")
            cmbpriority3.Text = dr2("priority")
            chk3.Checked = True
        End If
        dr2.Close()
        com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=4", con)
        dr = com.ExecuteReader
        If dr.Read Then
            Panel4.Show()
            txtmobid4.Text = dr("imeino")
            txtuser4.Text = dr("username")
            txtpass4.Text = dr("password")
            txtfetch4.Text = dr("fetchsize")
            txtmaxqsize4.Text = dr("queuesize")
            txtwebdelay4.Text = dr("webdelay")
            txtqdelay4.Text = dr("queuedelay")
            cmbchannel4.Text = dr("channel")
            cmbpriority4.Text = dr("priority")
            chk4.Checked = True
        End If
        dr.Close()

        com2 = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=5", con)
        dr2 = com2.ExecuteReader
        If dr2.Read Then
            Panel5.Show()
            txtmobid5.Text = dr2("imeino")
            txtuser5.Text = dr2("username")
            txtpass5.Text = dr2("password")
            txtfetch5.Text = dr2("fetchsize")
            txtmaxqsize5.Text = dr2("queuesize")
            txtwebdelay5.Text = dr2("webdelay")
            txtqdelay5.Text = dr2("queuedelay")
            cmbchannel5.Text = dr2("channel")
            cmbpriority5.Text = dr2("priority")
            chk5.Checked = True
        End If
        dr2.Close()
        com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=6", con)
        dr = com.ExecuteReader
        If dr.Read Then
            Panel6.Show()
            txtmobid6.Text = dr("imeino")
            txtuser6.Text = dr("username")
            txtpass6.Text = dr("password")
            txtfetch6.Text = dr("fetchsize")
            txtmaxqsize6.Text = dr("queuesize")
            txtwebdelay6.Text = dr("webdelay")
            txtqdelay6.Text = dr("queuedelay")
            cmbchannel6.Text = dr("channel")
            cmbpriority6.Text = dr("priority")
            chk6.Checked = True
        End If
        dr.Close()

        com2 = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=7", con)
        dr2 = com2.ExecuteReader
        If dr2.Read Then
            Panel7.Show()
            txtmobid7.Text = dr2("imeino")
            txtuser7.Text = dr2("username")
            txtpass7.Text = dr2("password")
            txtfetch7.Text = dr2("fetchsize")
            txtmaxqsize7.Text = dr2("queuesize")
            txtwebdelay7.Text = dr2("webdelay")
            txtqdelay7.Text = dr2("queuedelay")
            cmbchannel7.Text = dr2("channel")
            cmbpriority7.Text = dr2("priority")
            chk7.Checked = True
        End If
        dr2.Close()
        com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=8", con)
        dr = com.ExecuteReader
        If dr.Read Then
            Panel8.Show()
            txtmobid8.Text = dr("imeino")
            txtuser8.Text = dr("username")
            txtpass8.Text = dr("password")
            txtfetch8.Text = dr("fetchsize")
            txtmaxqsize8.Text = dr("queuesize")
            txtwebdelay8.Text = dr("webdelay")
            txtqdelay8.Text = dr("queuedelay")
            cmbchannel8.Text = dr("channel")
            cmbpriority8.Text = dr("priority")
            chk8.Checked = True
        End If
        dr.Close()

        com2 = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=9", con)
        dr2 = com2.ExecuteReader
        If dr2.Read Then
            Panel9.Show()
            txtmobid9.Text = dr2("imeino")
            txtuser9.Text = dr2("username")
            txtpass9.Text = dr2("password")
            txtfetch9.Text = dr2("fetchsize")
            txtmaxqsize9.Text = dr2("queuesize")
            txtwebdelay9.Text = dr2("webdelay")
            txtqdelay9.Text = dr2("queuedelay")
            cmbchannel9.Text = dr2("channel")
            cmbpriority9.Text = dr2("priority")
            chk9.Checked = True
        End If
        dr2.Close()
        com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=10", con)
        dr = com.ExecuteReader
        If dr.Read Then
            Panel10.Show()
            txtmobid10.Text = dr("imeino")
            txtuser10.Text = dr("username")
            txtpass10.Text = dr("password")
            txtfetch10.Text = dr("fetchsize")
            txtmaxqsize10.Text = dr("queuesize")
            txtwebdelay10.Text = dr("webdelay")
            txtqdelay10.Text = dr("queuedelay")
            cmbchannel10.Text = dr("channel")
            cmbpriority10.Text = dr("priority")
            chk10.Checked = True
        End If
        dr.Close()


    End Sub

    ''' <summary>
    ''' Rebuilds all ten channel lists the same way: "Any" first, then each comma-separated entry of
    ''' ChannelStr in order. For example, ChannelStr "Channel1,Channel2" gives Any, Channel1,
    ''' Channel2.
    ''' </summary>
    Private Sub FillChannel()
        ' Clearing first means a second call replaces the lists instead of adding duplicate
        ' entries.
        cmbchannel1.Items.Clear()
        cmbchannel2.Items.Clear()
        cmbchannel3.Items.Clear()
        cmbchannel4.Items.Clear()
        cmbchannel5.Items.Clear()
        cmbchannel6.Items.Clear()
        cmbchannel7.Items.Clear()
        cmbchannel8.Items.Clear()
        cmbchannel9.Items.Clear()
        cmbchannel10.Items.Clear()
        cmbchannel1.Items.Add("Any")
        cmbchannel2.Items.Add("Any")
        cmbchannel3.Items.Add("Any")
        cmbchannel4.Items.Add("Any")
        cmbchannel5.Items.Add("Any")
        cmbchannel6.Items.Add("Any")
        cmbchannel7.Items.Add("Any")
        cmbchannel8.Items.Add("Any")
        cmbchannel9.Items.Add("Any")
        cmbchannel10.Items.Add("Any")
        Dim channelary() As String
        ' Entries are not trimmed, so "Channel1, Channel2" would add " Channel2" with a leading
        ' space.
        channelary = ChannelStr.Split(",")
        For i = 0 To UBound(channelary)
            cmbchannel1.Items.Add(channelary(i))
            cmbchannel2.Items.Add(channelary(i))
            cmbchannel3.Items.Add(channelary(i))
            cmbchannel4.Items.Add(channelary(i))
            cmbchannel5.Items.Add(channelary(i))
            cmbchannel6.Items.Add(channelary(i))
            cmbchannel7.Items.Add(channelary(i))
            cmbchannel8.Items.Add(channelary(i))
            cmbchannel9.Items.Add(channelary(i))
            cmbchannel10.Items.Add(channelary(i))
        Next
    End Sub

    ''' <summary>
    ''' Lets the user pick an existing folder for the audio path; no new folder can be made from the
    ''' dialog.
    ''' </summary>
    Private Sub cmdselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdselect.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = 0
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A backslash is appended so txtpath always ends in a separator; on Cancel, txtpath
            ' keeps its old value.
            txtpath.Text = FolderBrowserDialog1.SelectedPath & "\"
        End If
    End Sub

    ''' <summary>
    ''' Ticking the box checks that a device is registered at Channel1 before the slot's panel is
    ''' used; unticking just hides the panel.
    ''' </summary>
    Private Sub chk1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk1.CheckedChanged
        If chk1.Checked = True Then
            ' The device is looked up by the fixed name 'Channel1', not by whatever cmbchannel1
            ' shows.
            com1 = New OleDb.OleDbCommand("select * from portsetting where channel='Channel1' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                ' The device id from portsetting replaces the imeino that Load read from
                ' voiceweboutbox, so the id registered for the channel is the one shown.
                txtmobid1.Text = dr1("imeino")
                ' This reader is closed before the next command runs on the same connection, so
                ' only one reader from this handler is open at a time.
                dr1.Close()
                Panel1.Show()
                ' The saved slot 1 row is read again; when there is none, the fields keep whatever
                ' text they already hold.
                com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=1", con)
                dr = com.ExecuteReader
                If dr.Read Then

                    ' Controls are found by name only among Panel1's direct children; a name that
                    ' isn't found returns Nothing, and setting its Text would raise a
                    ' NullReferenceException.
                    Panel1.Controls("txtuser1").Text = dr("username")
                    Panel1.Controls("txtpass1").Text = dr("password")
                    Panel1.Controls("txtfetch1").Text = dr("fetchsize")
                    Panel1.Controls("txtmaxqsize1").Text = dr("queuesize")
                    Panel1.Controls("txtwebdelay1").Text = dr("webdelay")
                    Panel1.Controls("txtqdelay1").Text = dr("queuedelay")
                    Panel1.Controls("cmbchannel1").Text = dr("Channel")
                    Panel1.Controls("cmbpriority1").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                ' The message box blocks until it is closed, and only then are the panel hidden
                ' and the box unticked.
                MsgBox("No Device Connected at Channel1", , "No Device")
                Panel1.Hide()
                ' Unticking here raises this handler again, which takes the Else branch and hides
                ' the already hidden panel.
                chk1.Checked = False
            End If
        Else
            ' Hiding keeps the field values, and nothing is removed from voiceweboutbox.
            Panel1.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The status box gets the reply prefix from LoginStatus, for example "OK" from a reply of
    ''' "OK:15". After an error it gets Nothing and shows empty.
    ''' </summary>
    Private Sub cmdlogin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin1.Click
        txtstatus1.Text = LoginStatus(txtuser1.Text, txtpass1.Text, txtmobid1.Text)

    End Sub

    ''' <summary>
    ''' Takes raw textbox values and returns the trimmed reply up to its first colon. It returns
    ''' Nothing when the request or the parsing throws.
    ''' </summary>
    Public Function LoginStatus(ByVal username, ByVal password, ByVal mobileid) As String
        ' answer is a form field that is reset on each call, so it keeps the last reply text after
        ' the call returns.
        answer = ""
        Dim newurl As String
        ' Each value is escaped so characters such as &, = or spaces can't break the query string.
        ' For example, a password "a&b" is sent as "a%26b".
        newurl = txtweb.Text & "/MobileNewlogin.jsp?username=" + Uri.EscapeDataString(username) + "&password=" + Uri.EscapeDataString(password) + "&mobileid=" + Uri.EscapeDataString(mobileid)
        Try
            Dim webreq = Net.WebRequest.Create(newurl)
            ' For an HTTP URL, GetResponse throws a WebException on an error status or a failed
            ' connection, and the Catch below handles it.
            Dim response As Net.HttpWebResponse = webreq.GetResponse()
            Dim st = response.GetResponseStream()
            Dim sr As New IO.StreamReader(st)
            answer = sr.ReadToEnd()
            sr.Close()
            ' VB's Trim removes only spaces, so the line feeds are removed separately on the next
            ' line.
            answer = Trim(answer)
            answer = answer.Replace(vbLf, "")
            ' Worked case: a reply of " OK:15" followed by a line feed becomes "OK:15", then "OK".
            ' A reply with no colon gives IndexOf -1, and Substring(0, -1) throws
            ' ArgumentOutOfRangeException, which the Catch below handles.
            answer = answer.Substring(0, answer.IndexOf(":"))
            Return answer
        Catch ex As Exception
            ' After the message the function ends without a Return, so the caller receives
            ' Nothing.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, , "Error")
        End Try
    End Function

    ''' <summary>
    ''' Same steps as chk1_CheckedChanged, for Channel2, slot 2 and Panel2.
    ''' </summary>
    Private Sub chk2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2.CheckedChanged
        If chk2.Checked = True Then
            com1 = New OleDb.OleDbCommand("select * from portsetting where channel='Channel2' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                txtmobid2.Text = dr1("imeino")
                dr1.Close()
                Panel2.Show()
                com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=2", con)
                dr = com.ExecuteReader
                If dr.Read Then

                    Panel2.Controls("txtuser2").Text = dr("username")
                    Panel2.Controls("txtpass2").Text = dr("password")
                    Panel2.Controls("txtfetch2").Text = dr("fetchsize")
                    Panel2.Controls("txtmaxqsize2").Text = dr("queuesize")
                    Panel2.Controls("txtwebdelay2").Text = dr("webdelay")
                    Panel2.Controls("txtqdelay2").Text = dr("queuedelay")
                    Panel2.Controls("cmbchannel2").Text = dr("Channel")
                    Panel2.Controls("cmbpriority2").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                MsgBox("No Device Connected at Channel2", , "No Device")
                Panel2.Hide()
                chk2.Checked = False
            End If
        Else
            Panel2.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Same steps as chk1_CheckedChanged, for Channel3, slot 3 and Panel3.
    ''' </summary>
    Private Sub chk3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3.CheckedChanged
        If chk3.Checked = True Then
            com1 = New OleDb.OleDbCommand("select * from portsetting where channel='Channel3' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                txtmobid3.Text = dr1("imeino")
                dr1.Close()
                Panel3.Show()
                com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=3", con)
                dr = com.ExecuteReader
                If dr.Read Then

                    Panel3.Controls("txtuser3").Text = dr("username")
                    Panel3.Controls("txtpass3").Text = dr("password")
                    Panel3.Controls("txtfetch3").Text = dr("fetchsize")
                    Panel3.Controls("txtmaxqsize3").Text = dr("queuesize")
                    Panel3.Controls("txtwebdelay3").Text = dr("webdelay")
                    Panel3.Controls("txtqdelay3").Text = dr("queuedelay")
                    Panel3.Controls("cmbchannel3").Text = dr("Channel")
                    Panel3.Controls("cmbpriority3").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                MsgBox("No Device Connected at Channel3", , "No Device")
                Panel3.Hide()
                chk3.Checked = False
            End If
        Else
            Panel3.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Same steps as chk1_CheckedChanged, for Channel4, slot 4 and Panel4.
    ''' </summary>
    Private Sub chk4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk4.CheckedChanged
        If chk4.Checked = True Then
            com1 = New OleDb.OleDbCommand("select * from portsetting where channel='Channel4' ", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                txtmobid4.Text = dr1("imeino")
                dr1.Close()
                Panel4.Show()
                com = New OleDb.OleDbCommand("select * from voiceweboutbox where autono=4", con)
                dr = com.ExecuteReader
                If dr.Read Then

                    Panel4.Controls("txtuser4").Text = dr("username")
                    Panel4.Controls("txtpass4").Text = dr("password")
                    Panel4.Controls("txtfetch4").Text = dr("fetchsize")
                    Panel4.Controls("txtmaxqsize4").Text = dr("queuesize")
                    Panel4.Controls("txtwebdelay4").Text = dr("webdelay")
                    Panel4.Controls("txtqdelay4").Text = dr("queuedelay")
                    Panel4.Controls("cmbchannel4").Text = dr("Channel")
                    Panel4.Controls("cmbpriority4").Text = dr("Priority")
                End If
                dr.Close()
            Else
                dr1.Close()
                MsgBox("No Device Connected at Channel4", , "No Device")
                Panel4.Hide()
                chk4.Checked = False
            End If
        Else
            Panel4.Hide()
        End If
    End Sub

End Class
