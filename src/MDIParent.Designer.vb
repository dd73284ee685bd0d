<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnusetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhttp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuvoicecall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuweboutbox = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudiroutbox = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuforward = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdoutbox = New System.Windows.Forms.Button()
        Me.lblout = New System.Windows.Forms.Label()
        Me.cmdinbox = New System.Windows.Forms.Button()
        Me.lblin = New System.Windows.Forms.Label()
        Me.cmdfailure = New System.Windows.Forms.Button()
        Me.lblfail = New System.Windows.Forms.Label()
        Me.cmdsent = New System.Windows.Forms.Button()
        Me.lblsuc = New System.Windows.Forms.Label()
        Me.cmdschedule = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusetting, Me.mnuvoicecall, Me.mnuweboutbox, Me.mnudiroutbox, Me.mnuforward, Me.mnuhttp})
        Me.mnusetting.Text = "Settings"
        Me.mnuhttp.Text = "HTTP Server"
        Me.mnuvoicecall.Text = "Start Voice Call"
        Me.mnuweboutbox.Text = "Web Voice Outbox"
        Me.mnudiroutbox.Text = "Outbox Directory"
        Me.mnuforward.Text = "Forward Directory"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Panel1.Width = 140
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdoutbox, Me.lblout, Me.cmdinbox, Me.lblin, Me.cmdfailure, Me.lblfail, Me.cmdsent, Me.lblsuc, Me.cmdschedule})
        Me.cmdoutbox.Size = New System.Drawing.Size(130, 28)
        Me.cmdoutbox.Text = "Outbox"
        Me.lblout.Text = "Today"
        Me.cmdinbox.Size = New System.Drawing.Size(130, 28)
        Me.cmdinbox.Text = "Inbox"
        Me.lblin.Text = "Today"
        Me.cmdfailure.Size = New System.Drawing.Size(130, 28)
        Me.cmdfailure.Text = "Fail"
        Me.lblfail.Text = "Today"
        Me.cmdsent.Size = New System.Drawing.Size(130, 28)
        Me.cmdsent.Text = "Success"
        Me.lblsuc.Text = "Today"
        Me.cmdschedule.Size = New System.Drawing.Size(130, 28)
        Me.cmdschedule.Text = "Schedule"
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'MDIParent
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Text = "SIP Professional Voice Call Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnusetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhttp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuvoicecall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuweboutbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudiroutbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuforward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdoutbox As System.Windows.Forms.Button
    Friend WithEvents lblout As System.Windows.Forms.Label
    Friend WithEvents cmdinbox As System.Windows.Forms.Button
    Friend WithEvents lblin As System.Windows.Forms.Label
    Friend WithEvents cmdfailure As System.Windows.Forms.Button
    Friend WithEvents lblfail As System.Windows.Forms.Label
    Friend WithEvents cmdsent As System.Windows.Forms.Button
    Friend WithEvents lblsuc As System.Windows.Forms.Label
    Friend WithEvents cmdschedule As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
