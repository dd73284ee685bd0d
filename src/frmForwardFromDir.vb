Public Class frmForwardFromDir

    ' Each file from a known contact dropped in the folder is logged to the inbox and forwarded to
    ' the numbers it names (ForwardOutboxClass), until Stop.
    Private Sub cmdstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstart.Click
        fOutFlag = False
        objFOutbox = New ForwardOutboxClass(txtfolder.Text, txtaudio.Text, txtprofile.Text)
        thrFOutbox = New Threading.Thread(AddressOf objFOutbox.CheckForwardDir)
        thrFOutbox.IsBackground = True
        thrFOutbox.Start()
        cmdstart.Enabled = False
        cmdstop.Enabled = True
    End Sub

    Private Sub cmdstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop.Click
        fOutFlag = True
        cmdstart.Enabled = True
        cmdstop.Enabled = False
    End Sub

End Class
