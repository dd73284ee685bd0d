' Saves the form's dialing and playback settings to the settings table, and lets the user pick a
' wav file for the default entry and for each of ten channels. The save button clears the table,
' then writes a Default row plus one row for each visible channel whose delay box is filled. Every
' row goes through MakeEntry inside the single transaction held in the shared trans field, so
' MakeEntry must run only while that transaction is open. Each audio button reuses
' OpenFileDialog1, checks the chosen file's extension and puts the path into its own file box,
' which the next save stores as that row's file.
Imports System.Data.OleDb
Imports System.IO


Partial Public Class frmSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters: the delete runs first in the same transaction, so the only rows MakeEntry can
    ''' find are ones written during this click.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click

        ' Every save starts from an empty table, so a channel that is skipped below loses any row
        ' it had before. The save runs as one transaction: if a MakeEntry call throws, for a box
        ' that is empty or not a number, the rows already cleared are put back.
        trans = con.BeginTransaction(IsolationLevel.ReadCommitted)
        Try
            ' The command is bound to trans, as every command in this save is, because a command
            ' on a connection with an open transaction must join that transaction.
            com = New OleDbCommand("delete * from settings", con, trans)
            com.ExecuteNonQuery()
            'main
            MakeEntry("Default", txtdelayd.Text, txtfiled.Text, cmbtyped.Text, txtmaxd.Text, txtindelayd.Text, cmbvol.Text, chkdtmf.Checked, txtdtmfthr.Text, txtdtmfinv.Text, txtcdelay.Text)


            ' A channel is written only when its panel is shown and its delay box has text.
            ' Example: if Panel3 is visible but txtdelay3 is empty, no Channel3 row exists after
            ' the save. If txtdelay3 is "4" but txtmax3 is empty, converting txtmax3 throws and
            ' the whole save is rolled back, Default row included.
            If Panel1.Visible = True And txtdelay1.Text <> "" Then
                MakeEntry("Channel1", txtdelay1.Text, txtfile1.Text, cmbtype1.Text, txtmax1.Text, txtindelay1.Text, cmbvol1.Text, chkdtmf1.Checked, txtdtmfthr1.Text, txtdtmfinv1.Text, txtcdelay1.Text)
            End If

            If Panel2.Visible = True And txtdelay2.Text <> "" Then
                MakeEntry("Channel2", txtdelay2.Text, txtfile2.Text, cmbtype2.Text, txtmax2.Text, txtindelay2.Text, cmbvol2.Text, chkdtmf2.Checked, txtdtmfthr2.Text, txtdtmfinv2.Text, txtcdelay2.Text)
            End If

            If Panel3.Visible = True And txtdelay3.Text <> "" Then

                MakeEntry("Channel3", txtdelay3.Text, txtfile3.Text, cmbtype3.Text, txtmax3.Text, txtindelay3.Text, cmbvol3.Text, chkdtmf3.Checked, txtdtmfthr3.Text, txtdtmfinv3.Text, txtcdelay3.Text)
            End If
            If Panel4.Visible = True And txtdelay4.Text <> "" Then
                MakeEntry("Channel4", txtdelay4.Text, txtfile4.Text, cmbtype4.Text, txtmax4.Text, txtindelay4.Text, cmbvol4.Text, chkdtmf4.Checked, txtdtmfthr4.Text, txtdtmfinv4.Text, txtcdelay4.Text)


            End If


            If Panel5.Visible = True And txtdelay5.Text <> "" Then
                MakeEntry("Channel5", txtdelay5.Text, txtfile5.Text, cmbtype5.Text, txtmax5.Text, txtindelay5.Text, cmbvol5.Text, chkdtmf5.Checked, txtdtmfthr5.Text, txtdtmfinv5.Text, txtcdelay5.Text)

            End If

            If Panel6.Visible = True And txtdelay6.Text <> "" Then
                MakeEntry("Channel6", txtdelay6.Text, txtfile6.Text, cmbtype6.Text, txtmax6.Text, txtindelay6.Text, cmbvol6.Text, chkdtmf6.Checked, txtdtmfthr6.Text, txtdtmfinv6.Text, txtcdelay6.Text)


            End If
            If Panel7.Visible = True And txtdelay7.Text <> "" Then
                MakeEntry("Channel7", txtdelay7.Text, txtfile7.Text, cmbtype7.Text, txtmax7.Text, txtindelay7.Text, cmbvol7.Text, chkdtmf7.Checked, txtdtmfthr7.Text, txtdtmfinv7.Text, txtcdelay7.Text)

            End If
            If Panel8.Visible = True And txtdelay8.Text <> "" Then

                MakeEntry("Channel8", txtdelay8.Text, txtfile8.Text, cmbtype8.Text, txtmax8.Text, txtindelay8.Text, cmbvol8.Text, chkdtmf8.Checked, txtdtmfthr8.Text, txtdtmfinv8.Text, txtcdelay8.Text)


            End If
            If Panel9.Visible = True And txtdelay9.Text <> "" Then
                MakeEntry("Channel9", txtdelay9.Text, txtfile9.Text, cmbtype9.Text, txtmax9.Text, txtindelay9.Text, cmbvol9.Text, chkdtmf9.Checked, txtdtmfthr9.Text, txtdtmfinv9.Text, txtcdelay9.Text)


            End If
            If Panel10.Visible = True And txtdelay10.Text <> "" Then
                MakeEntry("Channel10", txtdelay10.Text, txtfile10.Text, cmbtype10.Text, txtmax10.Text, txtindelay10.Text, cmbvol10.Text, chkdtmf10.Checked, txtdtmfthr10.Text, txtdtmfinv10.Text, txtcdelay10.Text)

            End If
            ' Commit runs only after the Default row and every selected channel row were written,
            ' so a partly written set of rows is not kept.
            trans.Commit()
        Catch ex As Exception
            ' Rollback brings back the rows deleted above and drops any rows written before the
            ' failure. Only ex.Message is shown, and Exit Sub skips the success box.
            trans.Rollback()
            MsgBox(ex.Message, , "Error")
            Exit Sub
        End Try
        ' This is reached only if every MakeEntry call succeeded. Any exception is shown instead.
        MsgBox("Record Saved", , "Save")

    End Sub
    ''' <summary>
    ''' Writes one settings row for channel ch inside trans, which the caller must already have
    ''' opened. The row is looked up by channel name: an existing row is updated, otherwise a new
    ''' one is inserted. When called from cmdsave_Click, the table was just emptied and each name is
    ''' used once, so the insert branch is the one that runs there.
    ''' </summary>
    Private Sub MakeEntry(ByVal ch As String, ByVal dly As Integer, ByVal fl As String, ByVal typ As String, ByVal max As Integer, ByVal indly As Integer, ByVal volm As Integer, ByVal dtmf As Boolean, ByVal thr As Integer, ByVal intrv As Integer, ByVal cdelay As Integer)
        com = New OleDbCommand("select * from settings where channel='" & ch & "' ", con, trans)
        dr = com.ExecuteReader
        If dr.Read Then
            ' Each column is named here. Only playtype is passed as a parameter; the other values
            ' are joined into the SQL text, with dtmf written as True or False by VB's string
            ' conversion.
            com1 = New OleDbCommand("update settings set dialdelay='" & dly & "',defaultfile='" & Rep(fl) & "',playtype=?,playdelay=" & max & ",indelay=" & indly & ",volume=" & volm & ",connectdelay=" & cdelay & ",enable=" & dtmf & ",dtmfthresold=" & thr & ",dtmfinterval=" & intrv & " where channel='" & ch & "' ", con, trans)
            ' OleDb matches parameters by position, not by name, so this single ? receives typ.
            com1.Parameters.AddWithValue("?", typ)

        Else
            ' No column names are listed, so the values must follow the table's column order:
            ' channel, dial delay, file, play type, play delay, in delay, volume, connect delay,
            ' enable flag, threshold and interval. Adding or reordering a table column breaks this
            ' statement.
            com1 = New OleDbCommand("insert into settings values('" & ch & "'," & dly & ",'" & Rep(fl) & "',?," & max & "," & indly & "," & volm & "," & cdelay & "," & dtmf & "," & thr & "," & intrv & ")", con, trans)
            com1.Parameters.AddWithValue("?", typ)

        End If
        com1.ExecuteNonQuery()
        ' dr is a shared field, so it is closed here before the next MakeEntry call assigns it
        ' again.
        dr.Close()
    End Sub

    Private Sub cmdaudiod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudiod.Click
        ' Browsing starts on the desktop each time, and FileName is cleared so the previous pick
        ' is not offered again.
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' The filter only limits what the dialog lists, and a typed name can still carry another
        ' extension, which is why the extension is checked below.
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        ' A cancel leaves txtfiled as it was.
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' str is a form-level field shared by all the audio buttons and holds only the latest
        ' pick.
        str = OpenFileDialog1.FileName

        ' Only a wav file is placed in the box; a rejected file leaves the previous path there.
        If str <> "" Then
            Try
                ' Compares the text after the last dot, ignoring case. Example: Ring.WAV gives
                ' WAV, which lower-cases to wav and is accepted. A name with no dot gives
                ' LastIndexOf = -1, so the whole name is compared.
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    txtfiled.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                ' The box shows the full exception text, including the stack trace, followed by
                ' the message again.
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the default button, but the result goes to Channel1's file box.
    ''' </summary>
    Private Sub cmdaudio1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio1.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' txtfile1 is stored only if Panel1 is visible and txtdelay1 has text when
                    ' Save is clicked.
                    txtfile1.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel2's file box.
    ''' </summary>
    Private Sub cmdaudio2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio2.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel2 is visible and txtdelay2 is filled at save time.
                    txtfile2.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel3's file box.
    ''' </summary>
    Private Sub cmdaudio3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio3.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel3 is visible and txtdelay3 is filled at save time.
                    txtfile3.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel4's file box.
    ''' </summary>
    Private Sub cmdaudio4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio4.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel4 is visible and txtdelay4 is filled at save time.
                    txtfile4.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel5's file box.
    ''' </summary>
    Private Sub cmdaudio5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio5.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel5 is visible and txtdelay5 is filled at save time.
                    txtfile5.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel6's file box.
    ''' </summary>
    Private Sub cmdaudio6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio6.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel6 is visible and txtdelay6 is filled at save time.
                    txtfile6.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel7's file box.
    ''' </summary>
    Private Sub cmdaudio7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio7.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel7 is visible and txtdelay7 is filled at save time.
                    txtfile7.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel8's file box.
    ''' </summary>
    Private Sub cmdaudio8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio8.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel8 is visible and txtdelay8 is filled at save time.
                    txtfile8.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel9's file box.
    ''' </summary>
    Private Sub cmdaudio9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio9.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel9 is visible and txtdelay9 is filled at save time.
                    txtfile9.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps, filling Channel10's file box, which is the last channel the save button writes.
    ''' </summary>
    Private Sub cmdaudio10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaudio10.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog1.Filter = "Audio Files(*.wav)|*.wav"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName

        If str <> "" Then
            Try
                If LCase(str.Substring(str.LastIndexOf(".") + 1)) = "wav" Then
                    ' Stored only when Panel10 is visible and txtdelay10 is filled at save time.
                    txtfile10.Text = str
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If


            Catch ex As Exception
                MsgBox(ex.ToString() & vbCrLf & ex.Message)
            End Try
        End If
    End Sub
End Class
