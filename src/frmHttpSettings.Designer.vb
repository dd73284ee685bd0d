<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHttpSettings
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtport = New System.Windows.Forms.TextBox()
        Me.cmdstart = New System.Windows.Forms.Button()
        Me.cmdstop = New System.Windows.Forms.Button()
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Text = "Port :"
        Me.txtport.Location = New System.Drawing.Point(130, 20)
        Me.txtport.Text = "8080"
        Me.cmdstart.Location = New System.Drawing.Point(20, 60)
        Me.cmdstart.Text = "Start"
        Me.cmdstop.Location = New System.Drawing.Point(130, 60)
        Me.cmdstop.Text = "Stop"
        Me.ClientSize = New System.Drawing.Size(260, 110)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtport, Me.cmdstart, Me.cmdstop})
        Me.Text = "HTTP Server"
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtport As System.Windows.Forms.TextBox
    Friend WithEvents cmdstart As System.Windows.Forms.Button
    Friend WithEvents cmdstop As System.Windows.Forms.Button
End Class
