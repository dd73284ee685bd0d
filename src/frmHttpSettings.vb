Public Class frmHttpSettings

    ' The program's HTTP API: MyHandler answers each request on the port given.
    Private Sub cmdstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstart.Click
        Try
            http = New RedCorona.Net.HttpServer(CInt(txtport.Text), New MyHandler)
            http_flag = True
            cmdstart.Enabled = False
            cmdstop.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, , "HTTP Server")
        End Try
    End Sub

    Private Sub cmdstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop.Click
        http.Close()
        http_flag = False
        cmdstart.Enabled = True
        cmdstop.Enabled = False
    End Sub

    Private Sub frmHttpSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdstart.Enabled = Not http_flag
        cmdstop.Enabled = http_flag
    End Sub

End Class
