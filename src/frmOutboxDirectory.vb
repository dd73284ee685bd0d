Public Class frmOutboxDirectory

    ' Each <mobile>.txt dropped in the folder becomes an outbox call (DirOutboxClass), until Stop.
    Private Sub cmdstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstart.Click
        dOutFlag = False
        objDOutbox = New DirOutboxClass(txtfolder.Text, txtaudio.Text, txtchannel.Text, Val(txtpriority.Text), txtprofile.Text)
        thrDOutbox = New Threading.Thread(AddressOf objDOutbox.CheckOutboxDir)
        thrDOutbox.IsBackground = True
        thrDOutbox.Start()
        cmdstart.Enabled = False
        cmdstop.Enabled = True
    End Sub

    Private Sub cmdstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop.Click
        dOutFlag = True
        cmdstart.Enabled = True
        cmdstop.Enabled = False
    End Sub

End Class
