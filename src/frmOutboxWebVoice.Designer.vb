<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutboxWebVoice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdsave = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.cmbpriority10 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel10 = New System.Windows.Forms.ComboBox()
        Me.txtstatus10 = New System.Windows.Forms.TextBox()
        Me.txtmobid10 = New System.Windows.Forms.TextBox()
        Me.cmdlogin10 = New System.Windows.Forms.Button()
        Me.txtuser10 = New System.Windows.Forms.TextBox()
        Me.txtqdelay10 = New System.Windows.Forms.TextBox()
        Me.txtpass10 = New System.Windows.Forms.TextBox()
        Me.txtfetch10 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay10 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize10 = New System.Windows.Forms.TextBox()
        Me.chk10 = New System.Windows.Forms.CheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmbpriority9 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel9 = New System.Windows.Forms.ComboBox()
        Me.txtstatus9 = New System.Windows.Forms.TextBox()
        Me.txtmobid9 = New System.Windows.Forms.TextBox()
        Me.cmdlogin9 = New System.Windows.Forms.Button()
        Me.txtuser9 = New System.Windows.Forms.TextBox()
        Me.txtqdelay9 = New System.Windows.Forms.TextBox()
        Me.txtpass9 = New System.Windows.Forms.TextBox()
        Me.txtfetch9 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay9 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize9 = New System.Windows.Forms.TextBox()
        Me.chk9 = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.cmbpriority8 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel8 = New System.Windows.Forms.ComboBox()
        Me.txtstatus8 = New System.Windows.Forms.TextBox()
        Me.txtmobid8 = New System.Windows.Forms.TextBox()
        Me.cmdlogin8 = New System.Windows.Forms.Button()
        Me.txtuser8 = New System.Windows.Forms.TextBox()
        Me.txtqdelay8 = New System.Windows.Forms.TextBox()
        Me.txtpass8 = New System.Windows.Forms.TextBox()
        Me.txtfetch8 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay8 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize8 = New System.Windows.Forms.TextBox()
        Me.chk8 = New System.Windows.Forms.CheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbpriority7 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel7 = New System.Windows.Forms.ComboBox()
        Me.txtstatus7 = New System.Windows.Forms.TextBox()
        Me.txtmobid7 = New System.Windows.Forms.TextBox()
        Me.cmdlogin7 = New System.Windows.Forms.Button()
        Me.txtuser7 = New System.Windows.Forms.TextBox()
        Me.txtqdelay7 = New System.Windows.Forms.TextBox()
        Me.txtpass7 = New System.Windows.Forms.TextBox()
        Me.txtfetch7 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay7 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize7 = New System.Windows.Forms.TextBox()
        Me.chk7 = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmbpriority6 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel6 = New System.Windows.Forms.ComboBox()
        Me.txtstatus6 = New System.Windows.Forms.TextBox()
        Me.txtmobid6 = New System.Windows.Forms.TextBox()
        Me.cmdlogin6 = New System.Windows.Forms.Button()
        Me.txtuser6 = New System.Windows.Forms.TextBox()
        Me.txtqdelay6 = New System.Windows.Forms.TextBox()
        Me.txtpass6 = New System.Windows.Forms.TextBox()
        Me.txtfetch6 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay6 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize6 = New System.Windows.Forms.TextBox()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbpriority5 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel5 = New System.Windows.Forms.ComboBox()
        Me.txtstatus5 = New System.Windows.Forms.TextBox()
        Me.txtmobid5 = New System.Windows.Forms.TextBox()
        Me.cmdlogin5 = New System.Windows.Forms.Button()
        Me.txtuser5 = New System.Windows.Forms.TextBox()
        Me.txtqdelay5 = New System.Windows.Forms.TextBox()
        Me.txtpass5 = New System.Windows.Forms.TextBox()
        Me.txtfetch5 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay5 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize5 = New System.Windows.Forms.TextBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbpriority4 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel4 = New System.Windows.Forms.ComboBox()
        Me.txtstatus4 = New System.Windows.Forms.TextBox()
        Me.txtmobid4 = New System.Windows.Forms.TextBox()
        Me.cmdlogin4 = New System.Windows.Forms.Button()
        Me.txtuser4 = New System.Windows.Forms.TextBox()
        Me.txtqdelay4 = New System.Windows.Forms.TextBox()
        Me.txtpass4 = New System.Windows.Forms.TextBox()
        Me.txtfetch4 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay4 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize4 = New System.Windows.Forms.TextBox()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbpriority3 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel3 = New System.Windows.Forms.ComboBox()
        Me.txtstatus3 = New System.Windows.Forms.TextBox()
        Me.txtmobid3 = New System.Windows.Forms.TextBox()
        Me.cmdlogin3 = New System.Windows.Forms.Button()
        Me.txtuser3 = New System.Windows.Forms.TextBox()
        Me.txtqdelay3 = New System.Windows.Forms.TextBox()
        Me.txtpass3 = New System.Windows.Forms.TextBox()
        Me.txtfetch3 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay3 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize3 = New System.Windows.Forms.TextBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbpriority2 = New System.Windows.Forms.ComboBox()
        Me.cmbchannel2 = New System.Windows.Forms.ComboBox()
        Me.txtstatus2 = New System.Windows.Forms.TextBox()
        Me.txtmobid2 = New System.Windows.Forms.TextBox()
        Me.cmdlogin2 = New System.Windows.Forms.Button()
        Me.txtuser2 = New System.Windows.Forms.TextBox()
        Me.txtqdelay2 = New System.Windows.Forms.TextBox()
        Me.txtpass2 = New System.Windows.Forms.TextBox()
        Me.txtfetch2 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay2 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize2 = New System.Windows.Forms.TextBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdstopread = New System.Windows.Forms.Button()
        Me.cmdstartread = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtstatus1 = New System.Windows.Forms.TextBox()
        Me.txtmobid1 = New System.Windows.Forms.TextBox()
        Me.cmdlogin1 = New System.Windows.Forms.Button()
        Me.txtuser1 = New System.Windows.Forms.TextBox()
        Me.txtqdelay1 = New System.Windows.Forms.TextBox()
        Me.txtpass1 = New System.Windows.Forms.TextBox()
        Me.txtfetch1 = New System.Windows.Forms.TextBox()
        Me.txtwebdelay1 = New System.Windows.Forms.TextBox()
        Me.txtmaxqsize1 = New System.Windows.Forms.TextBox()
        Me.cmbchannel1 = New System.Windows.Forms.ComboBox()
        Me.cmbpriority1 = New System.Windows.Forms.ComboBox()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.cmdselect = New System.Windows.Forms.Button()
        Me.txtpath = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtweb = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdsave
        '
        Me.cmdsave.Location = New System.Drawing.Point(129, 484)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(75, 23)
        Me.cmdsave.TabIndex = 108
        Me.cmdsave.Text = "Save"
        Me.cmdsave.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.cmbpriority10)
        Me.Panel10.Controls.Add(Me.cmbchannel10)
        Me.Panel10.Controls.Add(Me.txtstatus10)
        Me.Panel10.Controls.Add(Me.txtmobid10)
        Me.Panel10.Controls.Add(Me.cmdlogin10)
        Me.Panel10.Controls.Add(Me.txtuser10)
        Me.Panel10.Controls.Add(Me.txtqdelay10)
        Me.Panel10.Controls.Add(Me.txtpass10)
        Me.Panel10.Controls.Add(Me.txtfetch10)
        Me.Panel10.Controls.Add(Me.txtwebdelay10)
        Me.Panel10.Controls.Add(Me.txtmaxqsize10)
        Me.Panel10.Location = New System.Drawing.Point(29, 433)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(811, 32)
        Me.Panel10.TabIndex = 107
        '
        'cmbpriority10
        '
        Me.cmbpriority10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority10.FormattingEnabled = True
        Me.cmbpriority10.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority10.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority10.Name = "cmbpriority10"
        Me.cmbpriority10.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority10.TabIndex = 8
        '
        'cmbchannel10
        '
        Me.cmbchannel10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel10.FormattingEnabled = True
        Me.cmbchannel10.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel10.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel10.Name = "cmbchannel10"
        Me.cmbchannel10.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel10.TabIndex = 7
        '
        'txtstatus10
        '
        Me.txtstatus10.Enabled = False
        Me.txtstatus10.Location = New System.Drawing.Point(693, 4)
        Me.txtstatus10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus10.Name = "txtstatus10"
        Me.txtstatus10.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus10.TabIndex = 10
        '
        'txtmobid10
        '
        Me.txtmobid10.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid10.Name = "txtmobid10"
        Me.txtmobid10.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid10.TabIndex = 0
        '
        'cmdlogin10
        '
        Me.cmdlogin10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin10.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin10.Name = "cmdlogin10"
        Me.cmdlogin10.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin10.TabIndex = 9
        Me.cmdlogin10.Text = "Login"
        Me.cmdlogin10.UseVisualStyleBackColor = True
        '
        'txtuser10
        '
        Me.txtuser10.Location = New System.Drawing.Point(195, 5)
        Me.txtuser10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser10.Name = "txtuser10"
        Me.txtuser10.Size = New System.Drawing.Size(70, 22)
        Me.txtuser10.TabIndex = 1
        '
        'txtqdelay10
        '
        Me.txtqdelay10.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay10.Name = "txtqdelay10"
        Me.txtqdelay10.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay10.TabIndex = 6
        '
        'txtpass10
        '
        Me.txtpass10.Location = New System.Drawing.Point(268, 5)
        Me.txtpass10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass10.Name = "txtpass10"
        Me.txtpass10.Size = New System.Drawing.Size(70, 22)
        Me.txtpass10.TabIndex = 2
        '
        'txtfetch10
        '
        Me.txtfetch10.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch10.Name = "txtfetch10"
        Me.txtfetch10.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch10.TabIndex = 3
        '
        'txtwebdelay10
        '
        Me.txtwebdelay10.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay10.Name = "txtwebdelay10"
        Me.txtwebdelay10.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay10.TabIndex = 5
        '
        'txtmaxqsize10
        '
        Me.txtmaxqsize10.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize10.Name = "txtmaxqsize10"
        Me.txtmaxqsize10.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize10.TabIndex = 4
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.Location = New System.Drawing.Point(14, 442)
        Me.chk10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(15, 14)
        Me.chk10.TabIndex = 106
        Me.chk10.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.cmbpriority9)
        Me.Panel9.Controls.Add(Me.cmbchannel9)
        Me.Panel9.Controls.Add(Me.txtstatus9)
        Me.Panel9.Controls.Add(Me.txtmobid9)
        Me.Panel9.Controls.Add(Me.cmdlogin9)
        Me.Panel9.Controls.Add(Me.txtuser9)
        Me.Panel9.Controls.Add(Me.txtqdelay9)
        Me.Panel9.Controls.Add(Me.txtpass9)
        Me.Panel9.Controls.Add(Me.txtfetch9)
        Me.Panel9.Controls.Add(Me.txtwebdelay9)
        Me.Panel9.Controls.Add(Me.txtmaxqsize9)
        Me.Panel9.Location = New System.Drawing.Point(29, 399)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(811, 32)
        Me.Panel9.TabIndex = 105
        '
        'cmbpriority9
        '
        Me.cmbpriority9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority9.FormattingEnabled = True
        Me.cmbpriority9.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority9.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority9.Name = "cmbpriority9"
        Me.cmbpriority9.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority9.TabIndex = 8
        '
        'cmbchannel9
        '
        Me.cmbchannel9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel9.FormattingEnabled = True
        Me.cmbchannel9.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel9.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel9.Name = "cmbchannel9"
        Me.cmbchannel9.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel9.TabIndex = 7
        '
        'txtstatus9
        '
        Me.txtstatus9.Enabled = False
        Me.txtstatus9.Location = New System.Drawing.Point(693, 4)
        Me.txtstatus9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus9.Name = "txtstatus9"
        Me.txtstatus9.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus9.TabIndex = 10
        '
        'txtmobid9
        '
        Me.txtmobid9.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid9.Name = "txtmobid9"
        Me.txtmobid9.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid9.TabIndex = 0
        '
        'cmdlogin9
        '
        Me.cmdlogin9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin9.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin9.Name = "cmdlogin9"
        Me.cmdlogin9.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin9.TabIndex = 9
        Me.cmdlogin9.Text = "Login"
        Me.cmdlogin9.UseVisualStyleBackColor = True
        '
        'txtuser9
        '
        Me.txtuser9.Location = New System.Drawing.Point(195, 5)
        Me.txtuser9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser9.Name = "txtuser9"
        Me.txtuser9.Size = New System.Drawing.Size(70, 22)
        Me.txtuser9.TabIndex = 1
        '
        'txtqdelay9
        '
        Me.txtqdelay9.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay9.Name = "txtqdelay9"
        Me.txtqdelay9.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay9.TabIndex = 6
        '
        'txtpass9
        '
        Me.txtpass9.Location = New System.Drawing.Point(268, 5)
        Me.txtpass9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass9.Name = "txtpass9"
        Me.txtpass9.Size = New System.Drawing.Size(70, 22)
        Me.txtpass9.TabIndex = 2
        '
        'txtfetch9
        '
        Me.txtfetch9.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch9.Name = "txtfetch9"
        Me.txtfetch9.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch9.TabIndex = 3
        '
        'txtwebdelay9
        '
        Me.txtwebdelay9.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay9.Name = "txtwebdelay9"
        Me.txtwebdelay9.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay9.TabIndex = 5
        '
        'txtmaxqsize9
        '
        Me.txtmaxqsize9.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize9.Name = "txtmaxqsize9"
        Me.txtmaxqsize9.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize9.TabIndex = 4
        '
        'chk9
        '
        Me.chk9.AutoSize = True
        Me.chk9.Location = New System.Drawing.Point(14, 408)
        Me.chk9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(15, 14)
        Me.chk9.TabIndex = 104
        Me.chk9.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cmbpriority8)
        Me.Panel8.Controls.Add(Me.cmbchannel8)
        Me.Panel8.Controls.Add(Me.txtstatus8)
        Me.Panel8.Controls.Add(Me.txtmobid8)
        Me.Panel8.Controls.Add(Me.cmdlogin8)
        Me.Panel8.Controls.Add(Me.txtuser8)
        Me.Panel8.Controls.Add(Me.txtqdelay8)
        Me.Panel8.Controls.Add(Me.txtpass8)
        Me.Panel8.Controls.Add(Me.txtfetch8)
        Me.Panel8.Controls.Add(Me.txtwebdelay8)
        Me.Panel8.Controls.Add(Me.txtmaxqsize8)
        Me.Panel8.Location = New System.Drawing.Point(29, 365)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(811, 32)
        Me.Panel8.TabIndex = 103
        '
        'cmbpriority8
        '
        Me.cmbpriority8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority8.FormattingEnabled = True
        Me.cmbpriority8.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority8.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority8.Name = "cmbpriority8"
        Me.cmbpriority8.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority8.TabIndex = 8
        '
        'cmbchannel8
        '
        Me.cmbchannel8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel8.FormattingEnabled = True
        Me.cmbchannel8.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel8.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel8.Name = "cmbchannel8"
        Me.cmbchannel8.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel8.TabIndex = 7
        '
        'txtstatus8
        '
        Me.txtstatus8.Enabled = False
        Me.txtstatus8.Location = New System.Drawing.Point(693, 5)
        Me.txtstatus8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus8.Name = "txtstatus8"
        Me.txtstatus8.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus8.TabIndex = 10
        '
        'txtmobid8
        '
        Me.txtmobid8.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid8.Name = "txtmobid8"
        Me.txtmobid8.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid8.TabIndex = 0
        '
        'cmdlogin8
        '
        Me.cmdlogin8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin8.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin8.Name = "cmdlogin8"
        Me.cmdlogin8.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin8.TabIndex = 9
        Me.cmdlogin8.Text = "Login"
        Me.cmdlogin8.UseVisualStyleBackColor = True
        '
        'txtuser8
        '
        Me.txtuser8.Location = New System.Drawing.Point(195, 5)
        Me.txtuser8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser8.Name = "txtuser8"
        Me.txtuser8.Size = New System.Drawing.Size(70, 22)
        Me.txtuser8.TabIndex = 1
        '
        'txtqdelay8
        '
        Me.txtqdelay8.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay8.Name = "txtqdelay8"
        Me.txtqdelay8.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay8.TabIndex = 6
        '
        'txtpass8
        '
        Me.txtpass8.Location = New System.Drawing.Point(268, 5)
        Me.txtpass8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass8.Name = "txtpass8"
        Me.txtpass8.Size = New System.Drawing.Size(70, 22)
        Me.txtpass8.TabIndex = 2
        '
        'txtfetch8
        '
        Me.txtfetch8.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch8.Name = "txtfetch8"
        Me.txtfetch8.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch8.TabIndex = 3
        '
        'txtwebdelay8
        '
        Me.txtwebdelay8.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay8.Name = "txtwebdelay8"
        Me.txtwebdelay8.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay8.TabIndex = 5
        '
        'txtmaxqsize8
        '
        Me.txtmaxqsize8.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize8.Name = "txtmaxqsize8"
        Me.txtmaxqsize8.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize8.TabIndex = 4
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.Location = New System.Drawing.Point(14, 374)
        Me.chk8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(15, 14)
        Me.chk8.TabIndex = 102
        Me.chk8.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cmbpriority7)
        Me.Panel7.Controls.Add(Me.cmbchannel7)
        Me.Panel7.Controls.Add(Me.txtstatus7)
        Me.Panel7.Controls.Add(Me.txtmobid7)
        Me.Panel7.Controls.Add(Me.cmdlogin7)
        Me.Panel7.Controls.Add(Me.txtuser7)
        Me.Panel7.Controls.Add(Me.txtqdelay7)
        Me.Panel7.Controls.Add(Me.txtpass7)
        Me.Panel7.Controls.Add(Me.txtfetch7)
        Me.Panel7.Controls.Add(Me.txtwebdelay7)
        Me.Panel7.Controls.Add(Me.txtmaxqsize7)
        Me.Panel7.Location = New System.Drawing.Point(29, 331)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(811, 32)
        Me.Panel7.TabIndex = 101
        '
        'cmbpriority7
        '
        Me.cmbpriority7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority7.FormattingEnabled = True
        Me.cmbpriority7.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority7.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority7.Name = "cmbpriority7"
        Me.cmbpriority7.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority7.TabIndex = 8
        '
        'cmbchannel7
        '
        Me.cmbchannel7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel7.FormattingEnabled = True
        Me.cmbchannel7.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel7.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel7.Name = "cmbchannel7"
        Me.cmbchannel7.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel7.TabIndex = 7
        '
        'txtstatus7
        '
        Me.txtstatus7.Enabled = False
        Me.txtstatus7.Location = New System.Drawing.Point(693, 5)
        Me.txtstatus7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus7.Name = "txtstatus7"
        Me.txtstatus7.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus7.TabIndex = 10
        '
        'txtmobid7
        '
        Me.txtmobid7.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid7.Name = "txtmobid7"
        Me.txtmobid7.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid7.TabIndex = 0
        '
        'cmdlogin7
        '
        Me.cmdlogin7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin7.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin7.Name = "cmdlogin7"
        Me.cmdlogin7.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin7.TabIndex = 9
        Me.cmdlogin7.Text = "Login"
        Me.cmdlogin7.UseVisualStyleBackColor = True
        '
        'txtuser7
        '
        Me.txtuser7.Location = New System.Drawing.Point(195, 5)
        Me.txtuser7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser7.Name = "txtuser7"
        Me.txtuser7.Size = New System.Drawing.Size(70, 22)
        Me.txtuser7.TabIndex = 1
        '
        'txtqdelay7
        '
        Me.txtqdelay7.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay7.Name = "txtqdelay7"
        Me.txtqdelay7.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay7.TabIndex = 6
        '
        'txtpass7
        '
        Me.txtpass7.Location = New System.Drawing.Point(268, 5)
        Me.txtpass7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass7.Name = "txtpass7"
        Me.txtpass7.Size = New System.Drawing.Size(70, 22)
        Me.txtpass7.TabIndex = 2
        '
        'txtfetch7
        '
        Me.txtfetch7.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch7.Name = "txtfetch7"
        Me.txtfetch7.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch7.TabIndex = 3
        '
        'txtwebdelay7
        '
        Me.txtwebdelay7.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay7.Name = "txtwebdelay7"
        Me.txtwebdelay7.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay7.TabIndex = 5
        '
        'txtmaxqsize7
        '
        Me.txtmaxqsize7.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize7.Name = "txtmaxqsize7"
        Me.txtmaxqsize7.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize7.TabIndex = 4
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.Location = New System.Drawing.Point(14, 340)
        Me.chk7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(15, 14)
        Me.chk7.TabIndex = 100
        Me.chk7.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.cmbpriority6)
        Me.Panel6.Controls.Add(Me.cmbchannel6)
        Me.Panel6.Controls.Add(Me.txtstatus6)
        Me.Panel6.Controls.Add(Me.txtmobid6)
        Me.Panel6.Controls.Add(Me.cmdlogin6)
        Me.Panel6.Controls.Add(Me.txtuser6)
        Me.Panel6.Controls.Add(Me.txtqdelay6)
        Me.Panel6.Controls.Add(Me.txtpass6)
        Me.Panel6.Controls.Add(Me.txtfetch6)
        Me.Panel6.Controls.Add(Me.txtwebdelay6)
        Me.Panel6.Controls.Add(Me.txtmaxqsize6)
        Me.Panel6.Location = New System.Drawing.Point(29, 297)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(811, 32)
        Me.Panel6.TabIndex = 99
        '
        'cmbpriority6
        '
        Me.cmbpriority6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority6.FormattingEnabled = True
        Me.cmbpriority6.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority6.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority6.Name = "cmbpriority6"
        Me.cmbpriority6.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority6.TabIndex = 8
        '
        'cmbchannel6
        '
        Me.cmbchannel6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel6.FormattingEnabled = True
        Me.cmbchannel6.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel6.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel6.Name = "cmbchannel6"
        Me.cmbchannel6.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel6.TabIndex = 7
        '
        'txtstatus6
        '
        Me.txtstatus6.Enabled = False
        Me.txtstatus6.Location = New System.Drawing.Point(693, 5)
        Me.txtstatus6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus6.Name = "txtstatus6"
        Me.txtstatus6.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus6.TabIndex = 10
        '
        'txtmobid6
        '
        Me.txtmobid6.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid6.Name = "txtmobid6"
        Me.txtmobid6.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid6.TabIndex = 0
        '
        'cmdlogin6
        '
        Me.cmdlogin6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin6.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin6.Name = "cmdlogin6"
        Me.cmdlogin6.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin6.TabIndex = 9
        Me.cmdlogin6.Text = "Login"
        Me.cmdlogin6.UseVisualStyleBackColor = True
        '
        'txtuser6
        '
        Me.txtuser6.Location = New System.Drawing.Point(195, 5)
        Me.txtuser6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser6.Name = "txtuser6"
        Me.txtuser6.Size = New System.Drawing.Size(70, 22)
        Me.txtuser6.TabIndex = 1
        '
        'txtqdelay6
        '
        Me.txtqdelay6.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay6.Name = "txtqdelay6"
        Me.txtqdelay6.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay6.TabIndex = 6
        '
        'txtpass6
        '
        Me.txtpass6.Location = New System.Drawing.Point(268, 5)
        Me.txtpass6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass6.Name = "txtpass6"
        Me.txtpass6.Size = New System.Drawing.Size(70, 22)
        Me.txtpass6.TabIndex = 2
        '
        'txtfetch6
        '
        Me.txtfetch6.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch6.Name = "txtfetch6"
        Me.txtfetch6.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch6.TabIndex = 3
        '
        'txtwebdelay6
        '
        Me.txtwebdelay6.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay6.Name = "txtwebdelay6"
        Me.txtwebdelay6.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay6.TabIndex = 5
        '
        'txtmaxqsize6
        '
        Me.txtmaxqsize6.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize6.Name = "txtmaxqsize6"
        Me.txtmaxqsize6.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize6.TabIndex = 4
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.Location = New System.Drawing.Point(14, 306)
        Me.chk6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(15, 14)
        Me.chk6.TabIndex = 98
        Me.chk6.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.cmbpriority5)
        Me.Panel5.Controls.Add(Me.cmbchannel5)
        Me.Panel5.Controls.Add(Me.txtstatus5)
        Me.Panel5.Controls.Add(Me.txtmobid5)
        Me.Panel5.Controls.Add(Me.cmdlogin5)
        Me.Panel5.Controls.Add(Me.txtuser5)
        Me.Panel5.Controls.Add(Me.txtqdelay5)
        Me.Panel5.Controls.Add(Me.txtpass5)
        Me.Panel5.Controls.Add(Me.txtfetch5)
        Me.Panel5.Controls.Add(Me.txtwebdelay5)
        Me.Panel5.Controls.Add(Me.txtmaxqsize5)
        Me.Panel5.Location = New System.Drawing.Point(29, 263)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(811, 32)
        Me.Panel5.TabIndex = 97
        '
        'cmbpriority5
        '
        Me.cmbpriority5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority5.FormattingEnabled = True
        Me.cmbpriority5.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority5.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority5.Name = "cmbpriority5"
        Me.cmbpriority5.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority5.TabIndex = 8
        '
        'cmbchannel5
        '
        Me.cmbchannel5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel5.FormattingEnabled = True
        Me.cmbchannel5.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel5.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel5.Name = "cmbchannel5"
        Me.cmbchannel5.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel5.TabIndex = 7
        '
        'txtstatus5
        '
        Me.txtstatus5.Enabled = False
        Me.txtstatus5.Location = New System.Drawing.Point(693, 5)
        Me.txtstatus5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus5.Name = "txtstatus5"
        Me.txtstatus5.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus5.TabIndex = 10
        '
        'txtmobid5
        '
        Me.txtmobid5.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid5.Name = "txtmobid5"
        Me.txtmobid5.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid5.TabIndex = 0
        '
        'cmdlogin5
        '
        Me.cmdlogin5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin5.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin5.Name = "cmdlogin5"
        Me.cmdlogin5.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin5.TabIndex = 9
        Me.cmdlogin5.Text = "Login"
        Me.cmdlogin5.UseVisualStyleBackColor = True
        '
        'txtuser5
        '
        Me.txtuser5.Location = New System.Drawing.Point(195, 5)
        Me.txtuser5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser5.Name = "txtuser5"
        Me.txtuser5.Size = New System.Drawing.Size(70, 22)
        Me.txtuser5.TabIndex = 1
        '
        'txtqdelay5
        '
        Me.txtqdelay5.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay5.Name = "txtqdelay5"
        Me.txtqdelay5.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay5.TabIndex = 6
        '
        'txtpass5
        '
        Me.txtpass5.Location = New System.Drawing.Point(268, 5)
        Me.txtpass5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass5.Name = "txtpass5"
        Me.txtpass5.Size = New System.Drawing.Size(70, 22)
        Me.txtpass5.TabIndex = 2
        '
        'txtfetch5
        '
        Me.txtfetch5.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch5.Name = "txtfetch5"
        Me.txtfetch5.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch5.TabIndex = 3
        '
        'txtwebdelay5
        '
        Me.txtwebdelay5.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay5.Name = "txtwebdelay5"
        Me.txtwebdelay5.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay5.TabIndex = 5
        '
        'txtmaxqsize5
        '
        Me.txtmaxqsize5.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize5.Name = "txtmaxqsize5"
        Me.txtmaxqsize5.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize5.TabIndex = 4
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.Location = New System.Drawing.Point(14, 272)
        Me.chk5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(15, 14)
        Me.chk5.TabIndex = 96
        Me.chk5.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.cmbpriority4)
        Me.Panel4.Controls.Add(Me.cmbchannel4)
        Me.Panel4.Controls.Add(Me.txtstatus4)
        Me.Panel4.Controls.Add(Me.txtmobid4)
        Me.Panel4.Controls.Add(Me.cmdlogin4)
        Me.Panel4.Controls.Add(Me.txtuser4)
        Me.Panel4.Controls.Add(Me.txtqdelay4)
        Me.Panel4.Controls.Add(Me.txtpass4)
        Me.Panel4.Controls.Add(Me.txtfetch4)
        Me.Panel4.Controls.Add(Me.txtwebdelay4)
        Me.Panel4.Controls.Add(Me.txtmaxqsize4)
        Me.Panel4.Location = New System.Drawing.Point(29, 229)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(811, 32)
        Me.Panel4.TabIndex = 95
        '
        'cmbpriority4
        '
        Me.cmbpriority4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority4.FormattingEnabled = True
        Me.cmbpriority4.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority4.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority4.Name = "cmbpriority4"
        Me.cmbpriority4.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority4.TabIndex = 8
        '
        'cmbchannel4
        '
        Me.cmbchannel4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel4.FormattingEnabled = True
        Me.cmbchannel4.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel4.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel4.Name = "cmbchannel4"
        Me.cmbchannel4.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel4.TabIndex = 7
        '
        'txtstatus4
        '
        Me.txtstatus4.Enabled = False
        Me.txtstatus4.Location = New System.Drawing.Point(693, 5)
        Me.txtstatus4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus4.Name = "txtstatus4"
        Me.txtstatus4.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus4.TabIndex = 10
        '
        'txtmobid4
        '
        Me.txtmobid4.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid4.Name = "txtmobid4"
        Me.txtmobid4.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid4.TabIndex = 0
        '
        'cmdlogin4
        '
        Me.cmdlogin4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin4.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin4.Name = "cmdlogin4"
        Me.cmdlogin4.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin4.TabIndex = 9
        Me.cmdlogin4.Text = "Login"
        Me.cmdlogin4.UseVisualStyleBackColor = True
        '
        'txtuser4
        '
        Me.txtuser4.Location = New System.Drawing.Point(195, 5)
        Me.txtuser4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser4.Name = "txtuser4"
        Me.txtuser4.Size = New System.Drawing.Size(70, 22)
        Me.txtuser4.TabIndex = 1
        '
        'txtqdelay4
        '
        Me.txtqdelay4.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay4.Name = "txtqdelay4"
        Me.txtqdelay4.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay4.TabIndex = 6
        '
        'txtpass4
        '
        Me.txtpass4.Location = New System.Drawing.Point(268, 5)
        Me.txtpass4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass4.Name = "txtpass4"
        Me.txtpass4.Size = New System.Drawing.Size(70, 22)
        Me.txtpass4.TabIndex = 2
        '
        'txtfetch4
        '
        Me.txtfetch4.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch4.Name = "txtfetch4"
        Me.txtfetch4.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch4.TabIndex = 3
        '
        'txtwebdelay4
        '
        Me.txtwebdelay4.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay4.Name = "txtwebdelay4"
        Me.txtwebdelay4.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay4.TabIndex = 5
        '
        'txtmaxqsize4
        '
        Me.txtmaxqsize4.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize4.Name = "txtmaxqsize4"
        Me.txtmaxqsize4.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize4.TabIndex = 4
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.Location = New System.Drawing.Point(14, 238)
        Me.chk4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(15, 14)
        Me.chk4.TabIndex = 94
        Me.chk4.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbpriority3)
        Me.Panel3.Controls.Add(Me.cmbchannel3)
        Me.Panel3.Controls.Add(Me.txtstatus3)
        Me.Panel3.Controls.Add(Me.txtmobid3)
        Me.Panel3.Controls.Add(Me.cmdlogin3)
        Me.Panel3.Controls.Add(Me.txtuser3)
        Me.Panel3.Controls.Add(Me.txtqdelay3)
        Me.Panel3.Controls.Add(Me.txtpass3)
        Me.Panel3.Controls.Add(Me.txtfetch3)
        Me.Panel3.Controls.Add(Me.txtwebdelay3)
        Me.Panel3.Controls.Add(Me.txtmaxqsize3)
        Me.Panel3.Location = New System.Drawing.Point(29, 195)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(811, 32)
        Me.Panel3.TabIndex = 93
        '
        'cmbpriority3
        '
        Me.cmbpriority3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority3.FormattingEnabled = True
        Me.cmbpriority3.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority3.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority3.Name = "cmbpriority3"
        Me.cmbpriority3.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority3.TabIndex = 8
        '
        'cmbchannel3
        '
        Me.cmbchannel3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel3.FormattingEnabled = True
        Me.cmbchannel3.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel3.Location = New System.Drawing.Point(493, 6)
        Me.cmbchannel3.Name = "cmbchannel3"
        Me.cmbchannel3.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel3.TabIndex = 7
        '
        'txtstatus3
        '
        Me.txtstatus3.Enabled = False
        Me.txtstatus3.Location = New System.Drawing.Point(693, 5)
        Me.txtstatus3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus3.Name = "txtstatus3"
        Me.txtstatus3.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus3.TabIndex = 10
        '
        'txtmobid3
        '
        Me.txtmobid3.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid3.Name = "txtmobid3"
        Me.txtmobid3.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid3.TabIndex = 0
        '
        'cmdlogin3
        '
        Me.cmdlogin3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin3.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin3.Name = "cmdlogin3"
        Me.cmdlogin3.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin3.TabIndex = 9
        Me.cmdlogin3.Text = "Login"
        Me.cmdlogin3.UseVisualStyleBackColor = True
        '
        'txtuser3
        '
        Me.txtuser3.Location = New System.Drawing.Point(195, 5)
        Me.txtuser3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser3.Name = "txtuser3"
        Me.txtuser3.Size = New System.Drawing.Size(70, 22)
        Me.txtuser3.TabIndex = 1
        '
        'txtqdelay3
        '
        Me.txtqdelay3.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay3.Name = "txtqdelay3"
        Me.txtqdelay3.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay3.TabIndex = 6
        '
        'txtpass3
        '
        Me.txtpass3.Location = New System.Drawing.Point(268, 5)
        Me.txtpass3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass3.Name = "txtpass3"
        Me.txtpass3.Size = New System.Drawing.Size(70, 22)
        Me.txtpass3.TabIndex = 2
        '
        'txtfetch3
        '
        Me.txtfetch3.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch3.Name = "txtfetch3"
        Me.txtfetch3.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch3.TabIndex = 3
        '
        'txtwebdelay3
        '
        Me.txtwebdelay3.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay3.Name = "txtwebdelay3"
        Me.txtwebdelay3.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay3.TabIndex = 5
        '
        'txtmaxqsize3
        '
        Me.txtmaxqsize3.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize3.Name = "txtmaxqsize3"
        Me.txtmaxqsize3.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize3.TabIndex = 4
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Location = New System.Drawing.Point(14, 204)
        Me.chk3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(15, 14)
        Me.chk3.TabIndex = 92
        Me.chk3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmbpriority2)
        Me.Panel2.Controls.Add(Me.cmbchannel2)
        Me.Panel2.Controls.Add(Me.txtstatus2)
        Me.Panel2.Controls.Add(Me.txtmobid2)
        Me.Panel2.Controls.Add(Me.cmdlogin2)
        Me.Panel2.Controls.Add(Me.txtuser2)
        Me.Panel2.Controls.Add(Me.txtqdelay2)
        Me.Panel2.Controls.Add(Me.txtpass2)
        Me.Panel2.Controls.Add(Me.txtfetch2)
        Me.Panel2.Controls.Add(Me.txtwebdelay2)
        Me.Panel2.Controls.Add(Me.txtmaxqsize2)
        Me.Panel2.Location = New System.Drawing.Point(29, 161)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(811, 32)
        Me.Panel2.TabIndex = 91
        '
        'cmbpriority2
        '
        Me.cmbpriority2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority2.FormattingEnabled = True
        Me.cmbpriority2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority2.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority2.Name = "cmbpriority2"
        Me.cmbpriority2.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority2.TabIndex = 8
        '
        'cmbchannel2
        '
        Me.cmbchannel2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel2.FormattingEnabled = True
        Me.cmbchannel2.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel2.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel2.Name = "cmbchannel2"
        Me.cmbchannel2.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel2.TabIndex = 7
        '
        'txtstatus2
        '
        Me.txtstatus2.Enabled = False
        Me.txtstatus2.Location = New System.Drawing.Point(693, 5)
        Me.txtstatus2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus2.Name = "txtstatus2"
        Me.txtstatus2.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus2.TabIndex = 10
        '
        'txtmobid2
        '
        Me.txtmobid2.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid2.Name = "txtmobid2"
        Me.txtmobid2.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid2.TabIndex = 0
        '
        'cmdlogin2
        '
        Me.cmdlogin2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin2.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin2.Name = "cmdlogin2"
        Me.cmdlogin2.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin2.TabIndex = 9
        Me.cmdlogin2.Text = "Login"
        Me.cmdlogin2.UseVisualStyleBackColor = True
        '
        'txtuser2
        '
        Me.txtuser2.Location = New System.Drawing.Point(195, 5)
        Me.txtuser2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser2.Name = "txtuser2"
        Me.txtuser2.Size = New System.Drawing.Size(70, 22)
        Me.txtuser2.TabIndex = 1
        '
        'txtqdelay2
        '
        Me.txtqdelay2.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay2.Name = "txtqdelay2"
        Me.txtqdelay2.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay2.TabIndex = 6
        '
        'txtpass2
        '
        Me.txtpass2.Location = New System.Drawing.Point(268, 5)
        Me.txtpass2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass2.Name = "txtpass2"
        Me.txtpass2.Size = New System.Drawing.Size(70, 22)
        Me.txtpass2.TabIndex = 2
        '
        'txtfetch2
        '
        Me.txtfetch2.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch2.Name = "txtfetch2"
        Me.txtfetch2.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch2.TabIndex = 3
        '
        'txtwebdelay2
        '
        Me.txtwebdelay2.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay2.Name = "txtwebdelay2"
        Me.txtwebdelay2.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay2.TabIndex = 5
        '
        'txtmaxqsize2
        '
        Me.txtmaxqsize2.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize2.Name = "txtmaxqsize2"
        Me.txtmaxqsize2.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize2.TabIndex = 4
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Location = New System.Drawing.Point(14, 170)
        Me.chk2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(15, 14)
        Me.chk2.TabIndex = 90
        Me.chk2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(465, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 11)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "MiliSecond"
        '
        'cmdstopread
        '
        Me.cmdstopread.Location = New System.Drawing.Point(402, 484)
        Me.cmdstopread.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdstopread.Name = "cmdstopread"
        Me.cmdstopread.Size = New System.Drawing.Size(100, 25)
        Me.cmdstopread.TabIndex = 110
        Me.cmdstopread.Text = "Stop Read"
        Me.cmdstopread.UseVisualStyleBackColor = True
        '
        'cmdstartread
        '
        Me.cmdstartread.Location = New System.Drawing.Point(253, 484)
        Me.cmdstartread.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdstartread.Name = "cmdstartread"
        Me.cmdstartread.Size = New System.Drawing.Size(100, 25)
        Me.cmdstartread.TabIndex = 109
        Me.cmdstartread.Text = "Start Read"
        Me.cmdstartread.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(494, 82)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 33)
        Me.Label10.TabIndex = 122
        Me.Label10.Text = "Queue Delay"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(448, 82)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 33)
        Me.Label9.TabIndex = 121
        Me.Label9.Text = "Web Delay"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(406, 83)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 30)
        Me.Label3.TabIndex = 120
        Me.Label3.Text = "Queue Size"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(719, 91)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 16)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "Status"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(29, 91)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 15)
        Me.Label6.TabIndex = 118
        Me.Label6.Text = "IMEI No"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(224, 92)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 117
        Me.Label12.Text = "User Name"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(300, 95)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 16)
        Me.Label13.TabIndex = 116
        Me.Label13.Text = "Password"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(368, 82)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 31)
        Me.Label14.TabIndex = 115
        Me.Label14.Text = "Fetch Size"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtstatus1)
        Me.Panel1.Controls.Add(Me.txtmobid1)
        Me.Panel1.Controls.Add(Me.cmdlogin1)
        Me.Panel1.Controls.Add(Me.txtuser1)
        Me.Panel1.Controls.Add(Me.txtqdelay1)
        Me.Panel1.Controls.Add(Me.txtpass1)
        Me.Panel1.Controls.Add(Me.txtfetch1)
        Me.Panel1.Controls.Add(Me.txtwebdelay1)
        Me.Panel1.Controls.Add(Me.txtmaxqsize1)
        Me.Panel1.Controls.Add(Me.cmbchannel1)
        Me.Panel1.Controls.Add(Me.cmbpriority1)
        Me.Panel1.Location = New System.Drawing.Point(29, 127)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(811, 32)
        Me.Panel1.TabIndex = 89
        '
        'txtstatus1
        '
        Me.txtstatus1.Enabled = False
        Me.txtstatus1.Location = New System.Drawing.Point(693, 5)
        Me.txtstatus1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtstatus1.Name = "txtstatus1"
        Me.txtstatus1.Size = New System.Drawing.Size(114, 22)
        Me.txtstatus1.TabIndex = 10
        '
        'txtmobid1
        '
        Me.txtmobid1.Location = New System.Drawing.Point(3, 5)
        Me.txtmobid1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmobid1.Name = "txtmobid1"
        Me.txtmobid1.Size = New System.Drawing.Size(189, 22)
        Me.txtmobid1.TabIndex = 0
        '
        'cmdlogin1
        '
        Me.cmdlogin1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlogin1.Location = New System.Drawing.Point(639, 2)
        Me.cmdlogin1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdlogin1.Name = "cmdlogin1"
        Me.cmdlogin1.Size = New System.Drawing.Size(53, 26)
        Me.cmdlogin1.TabIndex = 9
        Me.cmdlogin1.Text = "Login"
        Me.cmdlogin1.UseVisualStyleBackColor = True
        '
        'txtuser1
        '
        Me.txtuser1.Location = New System.Drawing.Point(195, 5)
        Me.txtuser1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtuser1.Name = "txtuser1"
        Me.txtuser1.Size = New System.Drawing.Size(70, 22)
        Me.txtuser1.TabIndex = 1
        '
        'txtqdelay1
        '
        Me.txtqdelay1.Location = New System.Drawing.Point(455, 5)
        Me.txtqdelay1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtqdelay1.Name = "txtqdelay1"
        Me.txtqdelay1.Size = New System.Drawing.Size(35, 22)
        Me.txtqdelay1.TabIndex = 6
        '
        'txtpass1
        '
        Me.txtpass1.Location = New System.Drawing.Point(268, 5)
        Me.txtpass1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtpass1.Name = "txtpass1"
        Me.txtpass1.Size = New System.Drawing.Size(70, 22)
        Me.txtpass1.TabIndex = 2
        '
        'txtfetch1
        '
        Me.txtfetch1.Location = New System.Drawing.Point(341, 5)
        Me.txtfetch1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfetch1.Name = "txtfetch1"
        Me.txtfetch1.Size = New System.Drawing.Size(35, 22)
        Me.txtfetch1.TabIndex = 3
        '
        'txtwebdelay1
        '
        Me.txtwebdelay1.Location = New System.Drawing.Point(417, 5)
        Me.txtwebdelay1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtwebdelay1.Name = "txtwebdelay1"
        Me.txtwebdelay1.Size = New System.Drawing.Size(35, 22)
        Me.txtwebdelay1.TabIndex = 5
        '
        'txtmaxqsize1
        '
        Me.txtmaxqsize1.Location = New System.Drawing.Point(379, 5)
        Me.txtmaxqsize1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtmaxqsize1.Name = "txtmaxqsize1"
        Me.txtmaxqsize1.Size = New System.Drawing.Size(35, 22)
        Me.txtmaxqsize1.TabIndex = 4
        '
        'cmbchannel1
        '
        Me.cmbchannel1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel1.FormattingEnabled = True
        Me.cmbchannel1.Items.AddRange(New Object() {"Group Voice Call", "Group Voice Call with Audio File Path"})
        Me.cmbchannel1.Location = New System.Drawing.Point(493, 5)
        Me.cmbchannel1.Name = "cmbchannel1"
        Me.cmbchannel1.Size = New System.Drawing.Size(99, 22)
        Me.cmbchannel1.TabIndex = 7
        '
        'cmbpriority1
        '
        Me.cmbpriority1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority1.FormattingEnabled = True
        Me.cmbpriority1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbpriority1.Location = New System.Drawing.Point(594, 5)
        Me.cmbpriority1.Name = "cmbpriority1"
        Me.cmbpriority1.Size = New System.Drawing.Size(44, 22)
        Me.cmbpriority1.TabIndex = 8
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.Location = New System.Drawing.Point(14, 136)
        Me.chk1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(15, 14)
        Me.chk1.TabIndex = 88
        Me.chk1.UseVisualStyleBackColor = True
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(551, 486)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 111
        Me.cmdclose.Text = "Close"
        Me.cmdclose.UseVisualStyleBackColor = True
        '
        'cmdselect
        '
        Me.cmdselect.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdselect.Location = New System.Drawing.Point(734, 17)
        Me.cmdselect.Name = "cmdselect"
        Me.cmdselect.Size = New System.Drawing.Size(51, 27)
        Me.cmdselect.TabIndex = 86
        Me.cmdselect.Text = "..."
        Me.cmdselect.UseVisualStyleBackColor = True
        '
        'txtpath
        '
        Me.txtpath.Location = New System.Drawing.Point(175, 21)
        Me.txtpath.Name = "txtpath"
        Me.txtpath.Size = New System.Drawing.Size(553, 22)
        Me.txtpath.TabIndex = 85
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(22, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 14)
        Me.Label11.TabIndex = 114
        Me.Label11.Text = "Audio File Folder Path :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(622, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 15)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "Priority "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(545, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Channel"
        '
        'txtweb
        '
        Me.txtweb.Location = New System.Drawing.Point(175, 49)
        Me.txtweb.Name = "txtweb"
        Me.txtweb.Size = New System.Drawing.Size(553, 22)
        Me.txtweb.TabIndex = 124
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(78, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 14)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Website URL :"
        '
        'frmOutboxWebVoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1021, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtweb)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.chk10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.chk9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.chk8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.chk7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.chk6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.chk5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.chk4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.chk3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.chk2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdstopread)
        Me.Controls.Add(Me.cmdstartread)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chk1)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdselect)
        Me.Controls.Add(Me.txtpath)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOutboxWebVoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Outbox From Web (Bulk Voice Call)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
