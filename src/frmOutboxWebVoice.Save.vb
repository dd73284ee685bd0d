' Saves the outbox voice web settings form into two tables over the shared connection con. If a
' path is entered, the voicewebaudio table is emptied and refilled with a single row, and
' OutboxWebPath is updated. Then, for each of the ten numbered rows whose check box is ticked, the
' row's values are written to voiceweboutbox under autono 1 to 10. A row that already exists is
' updated and a missing row is inserted, and both cases get their nine values from
' AddOutboxParameters. Nothing here handles errors or uses a transaction. A failing command stops
' the handler, so rows already written stay saved, while later rows and the confirmation message
' are skipped.
Imports System.Data.OleDb

Partial Public Class frmOutboxWebVoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the nine field values of one outbox row to an update or insert command. Every value is
    ''' the string taken from a text box or combo box.
    ''' </summary>
    Private Sub AddOutboxParameters(cmd As OleDbCommand, mobid As String, user As String, pass As String, fetch As String, qsize As String, webdelay As String, qdelay As String, channel As String, priority As String)
        ' OleDb matches the ? placeholders by position and ignores these names. The order of the
        ' calls below must therefore stay imeino, username, password, fetchsize, queuesize,
        ' webdelay, queuedelay, channel, priority, which is the order used by both the update and
        ' the insert statements.
        cmd.Parameters.AddWithValue("@imeino", mobid)
        cmd.Parameters.AddWithValue("@username", user)
        cmd.Parameters.AddWithValue("@password", pass)
        cmd.Parameters.AddWithValue("@fetchsize", fetch)
        cmd.Parameters.AddWithValue("@queuesize", qsize)
        cmd.Parameters.AddWithValue("@webdelay", webdelay)
        cmd.Parameters.AddWithValue("@queuedelay", qdelay)
        cmd.Parameters.AddWithValue("@channel", channel)
        cmd.Parameters.AddWithValue("@priority", priority)
    End Sub

    ''' <summary>
    ''' Saves the audio path row first and then each ticked outbox row in order from 1 to 10. It
    ''' reuses the shared com, com1 and dr1 variables for every step.
    ''' </summary>
    Private Sub cmdsave_Click(sender As System.Object, e As System.EventArgs) Handles cmdsave.Click
        ' When the path box is empty, voicewebaudio and OutboxWebPath are left unchanged and
        ' txtweb is ignored.
        If txtpath.Text <> "" Then

            ' Deleting every row before inserting keeps voicewebaudio at exactly one row after
            ' each save.
            com = New OleDbCommand("delete from voicewebaudio", con)
            com.ExecuteNonQuery()

            ' The insert gives no column list, so the values fill the table's columns in order:
            ' the path first, then the web value.
            com1 = New OleDbCommand("insert into voicewebaudio values (?,?) ", con)
            com1.Parameters.AddWithValue("@path", txtpath.Text)
            com1.Parameters.AddWithValue("@web", txtweb.Text)
            com1.ExecuteNonQuery()
            ' This assignment runs only after the insert succeeds, because an exception from the
            ' insert leaves the handler before it is reached.
            OutboxWebPath = txtweb.Text
        End If

        ' Unticked rows are neither written nor deleted, so their earlier database values are
        ' kept.
        If chk1.Checked = True Then

            ' This select only checks whether row 1 exists. It decides between update and insert,
            ' and no data from it is used.
            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=1", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 1 ", con)
            Else
                ' The autono value is written as a literal, and the other nine columns follow in
                ' the same order as in the update. For example, if row 1 is missing, a row (1,
                ' txtmobid1, txtuser1, …, cmbpriority1) is created.
                com = New OleDbCommand("insert into voiceweboutbox values (1,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            ' The reader is closed before the write runs on the same connection, so the reader is
            ' no longer holding that connection when the next command executes.
            dr1.Close()
            ' The same helper fills either statement, because the update's SET list and the
            ' insert's values after autono use the same nine-column order.
            AddOutboxParameters(com, txtmobid1.Text, txtuser1.Text, txtpass1.Text, txtfetch1.Text, txtmaxqsize1.Text, txtwebdelay1.Text, txtqdelay1.Text, cmbchannel1.Text, cmbpriority1.Text)
            com.ExecuteNonQuery()
        End If

        ' Rows 2 to 10 repeat the row 1 steps: a select to check existence, then an update or
        ' insert, with only the autono number and the suffix on the control names changing.
        If chk2.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=2", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 2 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (2,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid2.Text, txtuser2.Text, txtpass2.Text, txtfetch2.Text, txtmaxqsize2.Text, txtwebdelay2.Text, txtqdelay2.Text, cmbchannel2.Text, cmbpriority2.Text)
            com.ExecuteNonQuery()
        End If

        If chk3.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=3", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 3 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (3,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid3.Text, txtuser3.Text, txtpass3.Text, txtfetch3.Text, txtmaxqsize3.Text, txtwebdelay3.Text, txtqdelay3.Text, cmbchannel3.Text, cmbpriority3.Text)
            com.ExecuteNonQuery()
        End If

        ' For example, if chk4 is ticked and no row has autono 4, the reader finds nothing and row
        ' 4 is inserted from the txt…4 and cmb…4 controls.
        If chk4.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=4", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 4 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (4,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid4.Text, txtuser4.Text, txtpass4.Text, txtfetch4.Text, txtmaxqsize4.Text, txtwebdelay4.Text, txtqdelay4.Text, cmbchannel4.Text, cmbpriority4.Text)
            com.ExecuteNonQuery()
        End If

        If chk5.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=5", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 5 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (5,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid5.Text, txtuser5.Text, txtpass5.Text, txtfetch5.Text, txtmaxqsize5.Text, txtwebdelay5.Text, txtqdelay5.Text, cmbchannel5.Text, cmbpriority5.Text)
            com.ExecuteNonQuery()
        End If

        If chk6.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=6", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 6 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (6,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid6.Text, txtuser6.Text, txtpass6.Text, txtfetch6.Text, txtmaxqsize6.Text, txtwebdelay6.Text, txtqdelay6.Text, cmbchannel6.Text, cmbpriority6.Text)
            com.ExecuteNonQuery()
        End If

        If chk7.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=7", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 7 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (7,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid7.Text, txtuser7.Text, txtpass7.Text, txtfetch7.Text, txtmaxqsize7.Text, txtwebdelay7.Text, txtqdelay7.Text, cmbchannel7.Text, cmbpriority7.Text)
            com.ExecuteNonQuery()
        End If

        If chk8.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=8", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 8 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (8,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid8.Text, txtuser8.Text, txtpass8.Text, txtfetch8.Text, txtmaxqsize8.Text, txtwebdelay8.Text, txtqdelay8.Text, cmbchannel8.Text, cmbpriority8.Text)
            com.ExecuteNonQuery()
        End If

        If chk9.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=9", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 9 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (9,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid9.Text, txtuser9.Text, txtpass9.Text, txtfetch9.Text, txtmaxqsize9.Text, txtwebdelay9.Text, txtqdelay9.Text, cmbchannel9.Text, cmbpriority9.Text)
            com.ExecuteNonQuery()
        End If

        ' Row 10 is the last one. Any tenth-row control that is renamed must also be changed in
        ' the call to AddOutboxParameters below.
        If chk10.Checked = True Then

            com1 = New OleDbCommand("Select * from voiceweboutbox where autono=10", con)
            dr1 = com1.ExecuteReader
            If dr1.Read Then
                com = New OleDbCommand("update voiceweboutbox set imeino=?,username=?,[password]=?,fetchsize=?,queuesize=?,webdelay=?,queuedelay=?,channel=?,priority=? where autono = 10 ", con)
            Else
                com = New OleDbCommand("insert into voiceweboutbox values (10,?,?,?,?,?,?,?,?,? ) ", con)
            End If
            dr1.Close()
            AddOutboxParameters(com, txtmobid10.Text, txtuser10.Text, txtpass10.Text, txtfetch10.Text, txtmaxqsize10.Text, txtwebdelay10.Text, txtqdelay10.Text, cmbchannel10.Text, cmbpriority10.Text)
            com.ExecuteNonQuery()

        End If

        ' This message appears after every run that throws no exception, even when no box was
        ' ticked and the path was empty, so nothing was written.
        MsgBox("Data Saved.", MsgBoxStyle.OkOnly, "Save")


    End Sub

End Class
