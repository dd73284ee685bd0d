' Keeps per-slot call timers and file housekeeping for call slots numbered 1 to 32. On each Timer2
' tick, every slot whose start button is disabled is treated as active. Its counter in Durtn grows
' by one only while its Status entry reads Connected, and its duration label is refreshed either
' way. The two clear buttons walk the SipCall1 to SipCall32 folders under a fixed install path and
' delete the files directly inside each slot's media or logs folder. The timer reads Status, Durtn
' and the start buttons' Enabled flags but never sets Status, and none of these handlers resets
' Durtn.
Partial Public Class frmStartVoiceCallNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The cmdstartN buttons double as slot activity flags: Timer2_Tick reads a disabled button N
    ''' as slot N being in use, and only then touches Durtn(N) and lbldurationN.
    ''' </summary>
    Public WithEvents cmdstart1 As System.Windows.Forms.Button
    Public WithEvents cmdstart5 As System.Windows.Forms.Button
    Public WithEvents cmdstart4 As System.Windows.Forms.Button
    Public WithEvents cmdstart6 As System.Windows.Forms.Button
    Public WithEvents cmdstart10 As System.Windows.Forms.Button
    Public WithEvents cmdstart9 As System.Windows.Forms.Button
    Public WithEvents cmdstart7 As System.Windows.Forms.Button
    Public WithEvents cmdstart3 As System.Windows.Forms.Button
    Public WithEvents cmdstart8 As System.Windows.Forms.Button
    Public WithEvents cmdstart2 As System.Windows.Forms.Button
    Public WithEvents cmdstart11 As System.Windows.Forms.Button
    Public WithEvents cmdstart15 As System.Windows.Forms.Button
    Public WithEvents cmdstart14 As System.Windows.Forms.Button
    Public WithEvents cmdstart16 As System.Windows.Forms.Button
    Public WithEvents cmdstart20 As System.Windows.Forms.Button
    Public WithEvents cmdstart19 As System.Windows.Forms.Button
    Public WithEvents cmdstart17 As System.Windows.Forms.Button
    Public WithEvents cmdstart13 As System.Windows.Forms.Button
    Public WithEvents cmdstart18 As System.Windows.Forms.Button
    Public WithEvents cmdstart12 As System.Windows.Forms.Button
    Public WithEvents cmdstart21 As System.Windows.Forms.Button
    Public WithEvents cmdstart23 As System.Windows.Forms.Button
    Public WithEvents cmdstart22 As System.Windows.Forms.Button
    Public WithEvents cmdstart32 As System.Windows.Forms.Button

    ''' <summary>
    ''' Each block below repeats one step for one slot, so a change to the counting rule must be
    ''' made in all 32 blocks. Index N of Status, Durtn, cmdstartN and lbldurationN must all refer
    ''' to the same slot. Durtn counts ticks, not clock time, so the time it stands for depends on
    ''' Timer2's interval. Example: slot 4 is started, then Status(4) holds other text for 3 ticks
    ''' and then Connected for 5 ticks. If Durtn(4) began at 0, lblduration4 shows 0, 0, 0, then 1
    ''' up to 5.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' An enabled button skips both the count and the label refresh, so the label keeps
        ' whatever value it last showed.
        If cmdstart1.Enabled = False Then
            ' Only the exact text Connected counts. Any other status pauses counting without
            ' clearing Durtn(1), so a later Connected resumes from the stored value.
            If Status(1) = "Connected" Then
                Durtn(1) = Durtn(1) + 1
            End If
            ' The label is refreshed on every active tick, even when not counting, so it also
            ' reflects any change made to the shared Durtn(1) between ticks.
            lblduration1.Text = Durtn(1)
        End If

        If cmdstart2.Enabled = False Then
            If Status(2) = "Connected" Then
                Durtn(2) = Durtn(2) + 1
            End If
            lblduration2.Text = Durtn(2)
        End If

        If cmdstart3.Enabled = False Then
            If Status(3) = "Connected" Then
                Durtn(3) = Durtn(3) + 1
            End If
            lblduration3.Text = Durtn(3)
        End If

        If cmdstart4.Enabled = False Then
            If Status(4) = "Connected" Then
                Durtn(4) = Durtn(4) + 1
            End If
            lblduration4.Text = Durtn(4)
        End If

        If cmdstart5.Enabled = False Then
            If Status(5) = "Connected" Then
                Durtn(5) = Durtn(5) + 1
            End If
            lblduration5.Text = Durtn(5)
        End If

        If cmdstart6.Enabled = False Then
            If Status(6) = "Connected" Then
                Durtn(6) = Durtn(6) + 1
            End If
            lblduration6.Text = Durtn(6)
        End If

        If cmdstart7.Enabled = False Then
            If Status(7) = "Connected" Then
                Durtn(7) = Durtn(7) + 1
            End If
            lblduration7.Text = Durtn(7)
        End If

        If cmdstart8.Enabled = False Then
            If Status(8) = "Connected" Then
                Durtn(8) = Durtn(8) + 1
            End If
            lblduration8.Text = Durtn(8)
        End If

        If cmdstart9.Enabled = False Then
            If Status(9) = "Connected" Then
                Durtn(9) = Durtn(9) + 1
            End If
            lblduration9.Text = Durtn(9)
        End If

        If cmdstart10.Enabled = False Then
            If Status(10) = "Connected" Then
                Durtn(10) = Durtn(10) + 1
            End If
            lblduration10.Text = Durtn(10)
        End If

        If cmdstart11.Enabled = False Then
            If Status(11) = "Connected" Then
                Durtn(11) = Durtn(11) + 1
            End If
            lblduration11.Text = Durtn(11)
        End If

        If cmdstart12.Enabled = False Then
            If Status(12) = "Connected" Then
                Durtn(12) = Durtn(12) + 1
            End If
            lblduration12.Text = Durtn(12)
        End If

        If cmdstart13.Enabled = False Then
            If Status(13) = "Connected" Then
                Durtn(13) = Durtn(13) + 1
            End If
            lblduration13.Text = Durtn(13)
        End If

        If cmdstart14.Enabled = False Then
            If Status(14) = "Connected" Then
                Durtn(14) = Durtn(14) + 1
            End If
            lblduration14.Text = Durtn(14)
        End If

        If cmdstart15.Enabled = False Then
            If Status(15) = "Connected" Then
                Durtn(15) = Durtn(15) + 1
            End If
            lblduration15.Text = Durtn(15)
        End If

        If cmdstart16.Enabled = False Then
            If Status(16) = "Connected" Then
                Durtn(16) = Durtn(16) + 1
            End If
            lblduration16.Text = Durtn(16)
        End If

        If cmdstart17.Enabled = False Then
            If Status(17) = "Connected" Then
                Durtn(17) = Durtn(17) + 1
            End If
            lblduration17.Text = Durtn(17)
        End If

        If cmdstart18.Enabled = False Then
            If Status(18) = "Connected" Then
                Durtn(18) = Durtn(18) + 1
            End If
            lblduration18.Text = Durtn(18)
        End If

        If cmdstart19.Enabled = False Then
            If Status(19) = "Connected" Then
                Durtn(19) = Durtn(19) + 1
            End If
            lblduration19.Text = Durtn(19)
        End If

        If cmdstart20.Enabled = False Then
            If Status(20) = "Connected" Then
                Durtn(20) = Durtn(20) + 1
            End If
            lblduration20.Text = Durtn(20)
        End If

        If cmdstart21.Enabled = False Then
            If Status(21) = "Connected" Then
                Durtn(21) = Durtn(21) + 1
            End If
            lblduration21.Text = Durtn(21)
        End If

        If cmdstart22.Enabled = False Then
            If Status(22) = "Connected" Then
                Durtn(22) = Durtn(22) + 1
            End If
            lblduration22.Text = Durtn(22)
        End If

        If cmdstart23.Enabled = False Then
            If Status(23) = "Connected" Then
                Durtn(23) = Durtn(23) + 1
            End If
            lblduration23.Text = Durtn(23)
        End If

        If cmdstart24.Enabled = False Then
            If Status(24) = "Connected" Then
                Durtn(24) = Durtn(24) + 1
            End If
            lblduration24.Text = Durtn(24)
        End If

        If cmdstart25.Enabled = False Then
            If Status(25) = "Connected" Then
                Durtn(25) = Durtn(25) + 1
            End If
            lblduration25.Text = Durtn(25)
        End If

        If cmdstart26.Enabled = False Then
            If Status(26) = "Connected" Then
                Durtn(26) = Durtn(26) + 1
            End If
            lblduration26.Text = Durtn(26)
        End If

        If cmdstart27.Enabled = False Then
            If Status(27) = "Connected" Then
                Durtn(27) = Durtn(27) + 1
            End If
            lblduration27.Text = Durtn(27)
        End If

        If cmdstart28.Enabled = False Then
            If Status(28) = "Connected" Then
                Durtn(28) = Durtn(28) + 1
            End If
            lblduration28.Text = Durtn(28)
        End If

        If cmdstart29.Enabled = False Then
            If Status(29) = "Connected" Then
                Durtn(29) = Durtn(29) + 1
            End If
            lblduration29.Text = Durtn(29)
        End If

        If cmdstart30.Enabled = False Then
            If Status(30) = "Connected" Then
                Durtn(30) = Durtn(30) + 1
            End If
            lblduration30.Text = Durtn(30)
        End If

        If cmdstart31.Enabled = False Then
            If Status(31) = "Connected" Then
                Durtn(31) = Durtn(31) + 1
            End If
            lblduration31.Text = Durtn(31)
        End If

        ' Slot 32 follows the same rule as the others; its button is declared in this file along
        ' with the first 23.
        If cmdstart32.Enabled = False Then
            If Status(32) = "Connected" Then
                Durtn(32) = Durtn(32) + 1
            End If
            lblduration32.Text = Durtn(32)
        End If
    End Sub


    ''' <summary>
    ''' Only files directly inside each media folder are deleted; subfolders and their contents
    ''' stay, and a slot whose folder does not exist is skipped. Any failure, such as a file in use
    ''' or no write access under Program Files, jumps to the Catch and abandons the remaining files
    ''' and folders. Files already deleted stay deleted.
    ''' </summary>
    Private Sub cmdclrsipmedia_Click(sender As Object, e As EventArgs) Handles cmdclrsipmedia.Click
        Try
            Dim directory As String
            Dim n As Integer
            Dim file As String
            For n = 1 To 32
                ' n is appended to the folder name, so n = 7 gives SipCall7\media\ under the fixed
                ' install folder.
                directory = "C:\Program Files (x86)\Brasatix SIP Professional Voice Call Manager\SipCall" & n & "\media\"
                If System.IO.Directory.Exists(directory) Then
                    ' GetFiles returns each file's full path, which File.Delete takes as given.
                    ' The array is built before any deletion, so the loop does not see its own
                    ' removals.
                    For Each file In System.IO.Directory.GetFiles(directory)
                        System.IO.File.Delete(file)
                    Next
                End If
            Next
            ' This is reached only when every existing media folder was emptied without an
            ' exception.
            MsgBox("Deleted Successfully",, "Complete")
        Catch EX As Exception
            ' Message and Source are joined with no separator between them.
            MsgBox(EX.Message + EX.Source,, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' This repeats the walk in cmdclrsipmedia_Click, but over each slot's logs folder. The two
    ''' handlers are independent, so clearing one kind of file leaves the other untouched.
    ''' </summary>
    Private Sub cmdclrsiplog_Click(sender As Object, e As EventArgs) Handles cmdclrsiplog.Click
        Try
            Dim directory As String
            Dim n As Integer
            Dim file As String
            For n = 1 To 32
                ' For example, n = 12 targets SipCall12\logs\. A slot with no logs folder is
                ' passed over silently and does not count as an error.
                directory = "C:\Program Files (x86)\Brasatix SIP Professional Voice Call Manager\SipCall" & n & "\logs\"
                If System.IO.Directory.Exists(directory) Then
                    For Each file In System.IO.Directory.GetFiles(directory)
                        System.IO.File.Delete(file)
                    Next
                End If
            Next
            ' This is shown only if no deletion in any of the 32 slots threw an exception.
            MsgBox("Deleted Successfully",, "Complete")
        Catch EX As Exception
            MsgBox(EX.Message + EX.Source,, "Error")
        End Try
    End Sub
End Class
