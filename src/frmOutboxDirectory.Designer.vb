<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutboxDirectory
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Folder :", .Location = New System.Drawing.Point(20, 23)})
        Me.txtfolder = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(130, 20), .Width = 300}
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Audio Path :", .Location = New System.Drawing.Point(20, 53)})
        Me.txtaudio = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(130, 50), .Width = 300}
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Channel :", .Location = New System.Drawing.Point(20, 83)})
        Me.txtchannel = New System.Windows.Forms.TextBox With {.Text = "Any", .Location = New System.Drawing.Point(130, 80), .Width = 300}
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Priority :", .Location = New System.Drawing.Point(20, 113)})
        Me.txtpriority = New System.Windows.Forms.TextBox With {.Text = "1", .Location = New System.Drawing.Point(130, 110), .Width = 300}
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Voice Profile :", .Location = New System.Drawing.Point(20, 143)})
        Me.txtprofile = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(130, 140), .Width = 300}
        Me.cmdstart = New System.Windows.Forms.Button With {.Text = "Start", .Location = New System.Drawing.Point(130, 180)}
        Me.cmdstop = New System.Windows.Forms.Button With {.Text = "Stop", .Enabled = False, .Location = New System.Drawing.Point(240, 180)}
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtfolder, Me.txtaudio, Me.txtchannel, Me.txtpriority, Me.txtprofile, Me.cmdstart, Me.cmdstop})
        Me.ClientSize = New System.Drawing.Size(460, 220)
        Me.Text = "Outbox Directory"
    End Sub

    Friend WithEvents txtfolder As System.Windows.Forms.TextBox
    Friend WithEvents txtaudio As System.Windows.Forms.TextBox
    Friend WithEvents txtchannel As System.Windows.Forms.TextBox
    Friend WithEvents txtpriority As System.Windows.Forms.TextBox
    Friend WithEvents txtprofile As System.Windows.Forms.TextBox
    Friend WithEvents cmdstart As System.Windows.Forms.Button
    Friend WithEvents cmdstop As System.Windows.Forms.Button
End Class
