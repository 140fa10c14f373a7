Partial Class frmset
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmset))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tcustid = New System.Windows.Forms.TextBox()
        Me.rd1 = New System.Windows.Forms.RadioButton()
        Me.rd2 = New System.Windows.Forms.RadioButton()
        Me.tpaysvr = New System.Windows.Forms.TextBox()
        Me.tlocalsvr = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comxfcj = New System.Windows.Forms.ComboBox()
        Me.comyyms = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chktmq = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nummills = New System.Windows.Forms.NumericUpDown()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.numport = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdsz2 = New System.Windows.Forms.Button()
        Me.cmdsz = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numje = New System.Windows.Forms.NumericUpDown()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkeclk = New System.Windows.Forms.CheckBox()
        Me.rdm2 = New System.Windows.Forms.RadioButton()
        Me.rdm1 = New System.Windows.Forms.RadioButton()
        Me.rdqr2 = New System.Windows.Forms.CheckBox()
        Me.rdqr1 = New System.Windows.Forms.CheckBox()
        Me.chktwo = New System.Windows.Forms.CheckBox()
        Me.tmousey3 = New System.Windows.Forms.TextBox()
        Me.tmousex3 = New System.Windows.Forms.TextBox()
        Me.tmousey2 = New System.Windows.Forms.TextBox()
        Me.tmousex2 = New System.Windows.Forms.TextBox()
        Me.cmdqrfs = New System.Windows.Forms.Button()
        Me.tmousey = New System.Windows.Forms.TextBox()
        Me.tmousex = New System.Windows.Forms.TextBox()
        Me.comkjj = New System.Windows.Forms.ComboBox()
        Me.labxy = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tqz = New System.Windows.Forms.TextBox()
        Me.thz = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tczy = New System.Windows.Forms.TextBox()
        Me.txtmd = New System.Windows.Forms.TextBox()
        Me.chkkey = New System.Windows.Forms.CheckBox()
        Me.chkenter = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numno = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lstczy = New System.Windows.Forms.ListBox()
        Me.cmdaddczy = New System.Windows.Forms.Button()
        Me.cmdsfbz = New System.Windows.Forms.Button()
        Me.chkhotscan = New System.Windows.Forms.CheckBox()
        Me.thotkey = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tmpy1 = New System.Windows.Forms.TextBox()
        Me.tmpx1 = New System.Windows.Forms.TextBox()
        Me.tmpy2 = New System.Windows.Forms.TextBox()
        Me.tmpx2 = New System.Windows.Forms.TextBox()
        Me.thotkey2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tlhje = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tmhje = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tmphei = New System.Windows.Forms.NumericUpDown()
        Me.chkmouscan = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tdzqkey = New System.Windows.Forms.TextBox()
        Me.chkposwnd = New System.Windows.Forms.CheckBox()
        Me.tsby2 = New System.Windows.Forms.TextBox()
        Me.tsbx2 = New System.Windows.Forms.TextBox()
        Me.tsby1 = New System.Windows.Forms.TextBox()
        Me.tsbx1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tsbcode = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tdzqcode = New System.Windows.Forms.TextBox()
        Me.ttksby2 = New System.Windows.Forms.TextBox()
        Me.ttksbx2 = New System.Windows.Forms.TextBox()
        Me.ttksby1 = New System.Windows.Forms.TextBox()
        Me.ttksbx1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ttkqdy2 = New System.Windows.Forms.TextBox()
        Me.ttkqdx2 = New System.Windows.Forms.TextBox()
        Me.ttkqdy1 = New System.Windows.Forms.TextBox()
        Me.ttkqdx1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.y2 = New System.Windows.Forms.TextBox()
        Me.x2 = New System.Windows.Forms.TextBox()
        Me.y1 = New System.Windows.Forms.TextBox()
        Me.x1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.numyz = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pic2 = New System.Windows.Forms.PictureBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.cmdaddmd = New System.Windows.Forms.Button()
        Me.lstmd = New System.Windows.Forms.ListBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.numtkyz = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ty2 = New System.Windows.Forms.TextBox()
        Me.tx2 = New System.Windows.Forms.TextBox()
        Me.ty1 = New System.Windows.Forms.TextBox()
        Me.tx1 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ttkcode = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tenid = New System.Windows.Forms.TextBox()
        Me.chkctrl = New System.Windows.Forms.CheckBox()
        Me.txtwndtxt = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmdmwnd = New System.Windows.Forms.Button()
        Me.cmdget = New System.Windows.Forms.Button()
        Me.tmy1 = New System.Windows.Forms.TextBox()
        Me.tmx1 = New System.Windows.Forms.TextBox()
        CType(Me.nummills, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmphei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numyz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numtkyz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "商户号:"
        '
        'tcustid
        '
        Me.tcustid.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tcustid.Location = New System.Drawing.Point(108, 6)
        Me.tcustid.MaxLength = 20
        Me.tcustid.Name = "tcustid"
        Me.tcustid.Size = New System.Drawing.Size(194, 29)
        Me.tcustid.TabIndex = 92
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Checked = True
        Me.rd1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd1.Location = New System.Drawing.Point(23, 46)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(106, 20)
        Me.rd1.TabIndex = 93
        Me.rd1.TabStop = True
        Me.rd1.Text = "支付服务器"
        Me.rd1.UseVisualStyleBackColor = True
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd2.Location = New System.Drawing.Point(957, 140)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(122, 20)
        Me.rd2.TabIndex = 94
        Me.rd2.Text = "本地服务器IP"
        Me.rd2.UseVisualStyleBackColor = True
        Me.rd2.Visible = False
        '
        'tpaysvr
        '
        Me.tpaysvr.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tpaysvr.Location = New System.Drawing.Point(151, 41)
        Me.tpaysvr.MaxLength = 50
        Me.tpaysvr.Name = "tpaysvr"
        Me.tpaysvr.Size = New System.Drawing.Size(146, 29)
        Me.tpaysvr.TabIndex = 95
        '
        'tlocalsvr
        '
        Me.tlocalsvr.Enabled = False
        Me.tlocalsvr.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tlocalsvr.Location = New System.Drawing.Point(1085, 136)
        Me.tlocalsvr.MaxLength = 50
        Me.tlocalsvr.Name = "tlocalsvr"
        Me.tlocalsvr.Size = New System.Drawing.Size(146, 29)
        Me.tlocalsvr.TabIndex = 96
        Me.tlocalsvr.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(937, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "消费场景:"
        Me.Label1.Visible = False
        '
        'comxfcj
        '
        Me.comxfcj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comxfcj.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comxfcj.FormattingEnabled = True
        Me.comxfcj.Items.AddRange(New Object() {"停车场", "其他消费"})
        Me.comxfcj.Location = New System.Drawing.Point(1023, 98)
        Me.comxfcj.Name = "comxfcj"
        Me.comxfcj.Size = New System.Drawing.Size(89, 27)
        Me.comxfcj.TabIndex = 98
        Me.comxfcj.Visible = False
        '
        'comyyms
        '
        Me.comyyms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comyyms.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comyyms.FormattingEnabled = True
        Me.comyyms.Items.AddRange(New Object() {"0 大华", "1 windows", "2 识别", "3 windows2", "4 立方", "9 直接扫码", "99 华信系统", "中转服务器", "10泊多"})
        Me.comyyms.Location = New System.Drawing.Point(1197, 97)
        Me.comyyms.Name = "comyyms"
        Me.comyyms.Size = New System.Drawing.Size(81, 27)
        Me.comyyms.TabIndex = 100
        Me.comyyms.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(1118, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "应用模式:"
        Me.Label2.Visible = False
        '
        'chktmq
        '
        Me.chktmq.AutoSize = True
        Me.chktmq.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chktmq.Location = New System.Drawing.Point(381, 325)
        Me.chktmq.Name = "chktmq"
        Me.chktmq.Size = New System.Drawing.Size(84, 16)
        Me.chktmq.TabIndex = 101
        Me.chktmq.Text = "使用条码枪"
        Me.chktmq.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(1149, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "条码枪识别间隔:"
        Me.Label3.Visible = False
        '
        'nummills
        '
        Me.nummills.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nummills.Location = New System.Drawing.Point(1273, 166)
        Me.nummills.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nummills.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nummills.Name = "nummills"
        Me.nummills.Size = New System.Drawing.Size(54, 26)
        Me.nummills.TabIndex = 103
        Me.nummills.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nummills.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(519, 458)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 33)
        Me.Button1.TabIndex = 104
        Me.Button1.Text = "保存"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(606, 458)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 33)
        Me.Button2.TabIndex = 105
        Me.Button2.Text = "关闭"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'numport
        '
        Me.numport.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numport.Location = New System.Drawing.Point(1196, 289)
        Me.numport.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numport.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numport.Name = "numport"
        Me.numport.Size = New System.Drawing.Size(52, 21)
        Me.numport.TabIndex = 106
        Me.numport.Value = New Decimal(New Integer() {8095, 0, 0, 0})
        Me.numport.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(1157, 292)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "端口:"
        Me.Label4.Visible = False
        '
        'cmdsz2
        '
        Me.cmdsz2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdsz2.Location = New System.Drawing.Point(1048, 427)
        Me.cmdsz2.Name = "cmdsz2"
        Me.cmdsz2.Size = New System.Drawing.Size(93, 41)
        Me.cmdsz2.TabIndex = 109
        Me.cmdsz2.Text = "控件设置"
        Me.cmdsz2.UseVisualStyleBackColor = True
        Me.cmdsz2.Visible = False
        '
        'cmdsz
        '
        Me.cmdsz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdsz.Location = New System.Drawing.Point(938, 427)
        Me.cmdsz.Name = "cmdsz"
        Me.cmdsz.Size = New System.Drawing.Size(94, 41)
        Me.cmdsz.TabIndex = 108
        Me.cmdsz.Text = "识别设置"
        Me.cmdsz.UseVisualStyleBackColor = True
        Me.cmdsz.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(967, 369)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "直接扣费金额:"
        Me.Label6.Visible = False
        '
        'numje
        '
        Me.numje.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numje.Location = New System.Drawing.Point(1082, 365)
        Me.numje.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numje.Name = "numje"
        Me.numje.Size = New System.Drawing.Size(47, 26)
        Me.numje.TabIndex = 110
        Me.numje.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numje.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(1060, 183)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(84, 21)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkeclk)
        Me.GroupBox1.Controls.Add(Me.rdm2)
        Me.GroupBox1.Controls.Add(Me.rdm1)
        Me.GroupBox1.Controls.Add(Me.rdqr2)
        Me.GroupBox1.Controls.Add(Me.rdqr1)
        Me.GroupBox1.Controls.Add(Me.chktwo)
        Me.GroupBox1.Controls.Add(Me.tmousey3)
        Me.GroupBox1.Controls.Add(Me.tmousex3)
        Me.GroupBox1.Controls.Add(Me.tmousey2)
        Me.GroupBox1.Controls.Add(Me.tmousex2)
        Me.GroupBox1.Controls.Add(Me.cmdqrfs)
        Me.GroupBox1.Controls.Add(Me.tmousey)
        Me.GroupBox1.Controls.Add(Me.tmousex)
        Me.GroupBox1.Controls.Add(Me.comkjj)
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 290)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 137)
        Me.GroupBox1.TabIndex = 112
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "确认方式"
        '
        'chkeclk
        '
        Me.chkeclk.AutoSize = True
        Me.chkeclk.Location = New System.Drawing.Point(244, 79)
        Me.chkeclk.Name = "chkeclk"
        Me.chkeclk.Size = New System.Drawing.Size(107, 20)
        Me.chkeclk.TabIndex = 90
        Me.chkeclk.Text = "点击前回车"
        Me.chkeclk.UseVisualStyleBackColor = True
        '
        'rdm2
        '
        Me.rdm2.AutoSize = True
        Me.rdm2.Location = New System.Drawing.Point(280, 19)
        Me.rdm2.Name = "rdm2"
        Me.rdm2.Size = New System.Drawing.Size(66, 20)
        Me.rdm2.TabIndex = 89
        Me.rdm2.Text = "方法2"
        Me.rdm2.UseVisualStyleBackColor = True
        '
        'rdm1
        '
        Me.rdm1.AutoSize = True
        Me.rdm1.Checked = True
        Me.rdm1.Location = New System.Drawing.Point(208, 19)
        Me.rdm1.Name = "rdm1"
        Me.rdm1.Size = New System.Drawing.Size(66, 20)
        Me.rdm1.TabIndex = 88
        Me.rdm1.TabStop = True
        Me.rdm1.Text = "方法1"
        Me.rdm1.UseVisualStyleBackColor = True
        '
        'rdqr2
        '
        Me.rdqr2.AutoSize = True
        Me.rdqr2.Location = New System.Drawing.Point(3, 54)
        Me.rdqr2.Name = "rdqr2"
        Me.rdqr2.Size = New System.Drawing.Size(91, 20)
        Me.rdqr2.TabIndex = 87
        Me.rdqr2.Text = "鼠标点击"
        Me.rdqr2.UseVisualStyleBackColor = True
        '
        'rdqr1
        '
        Me.rdqr1.AutoSize = True
        Me.rdqr1.Location = New System.Drawing.Point(4, 23)
        Me.rdqr1.Name = "rdqr1"
        Me.rdqr1.Size = New System.Drawing.Size(75, 20)
        Me.rdqr1.TabIndex = 86
        Me.rdqr1.Text = "快捷键"
        Me.rdqr1.UseVisualStyleBackColor = True
        '
        'chktwo
        '
        Me.chktwo.AutoSize = True
        Me.chktwo.Location = New System.Drawing.Point(244, 53)
        Me.chktwo.Name = "chktwo"
        Me.chktwo.Size = New System.Drawing.Size(91, 20)
        Me.chktwo.TabIndex = 85
        Me.chktwo.Text = "点击两次"
        Me.chktwo.UseVisualStyleBackColor = True
        '
        'tmousey3
        '
        Me.tmousey3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmousey3.Location = New System.Drawing.Point(170, 109)
        Me.tmousey3.Name = "tmousey3"
        Me.tmousey3.Size = New System.Drawing.Size(64, 26)
        Me.tmousey3.TabIndex = 84
        '
        'tmousex3
        '
        Me.tmousex3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmousex3.Location = New System.Drawing.Point(94, 109)
        Me.tmousex3.Name = "tmousex3"
        Me.tmousex3.Size = New System.Drawing.Size(64, 26)
        Me.tmousex3.TabIndex = 83
        '
        'tmousey2
        '
        Me.tmousey2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmousey2.Location = New System.Drawing.Point(170, 80)
        Me.tmousey2.Name = "tmousey2"
        Me.tmousey2.Size = New System.Drawing.Size(64, 26)
        Me.tmousey2.TabIndex = 82
        '
        'tmousex2
        '
        Me.tmousex2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmousex2.Location = New System.Drawing.Point(94, 79)
        Me.tmousex2.Name = "tmousex2"
        Me.tmousex2.Size = New System.Drawing.Size(64, 26)
        Me.tmousex2.TabIndex = 81
        '
        'cmdqrfs
        '
        Me.cmdqrfs.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdqrfs.Location = New System.Drawing.Point(257, 106)
        Me.cmdqrfs.Name = "cmdqrfs"
        Me.cmdqrfs.Size = New System.Drawing.Size(75, 26)
        Me.cmdqrfs.TabIndex = 80
        Me.cmdqrfs.Text = "确定"
        Me.cmdqrfs.UseVisualStyleBackColor = True
        '
        'tmousey
        '
        Me.tmousey.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmousey.Location = New System.Drawing.Point(170, 49)
        Me.tmousey.Name = "tmousey"
        Me.tmousey.Size = New System.Drawing.Size(64, 26)
        Me.tmousey.TabIndex = 79
        '
        'tmousex
        '
        Me.tmousex.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmousex.Location = New System.Drawing.Point(94, 49)
        Me.tmousex.Name = "tmousex"
        Me.tmousex.Size = New System.Drawing.Size(64, 26)
        Me.tmousex.TabIndex = 78
        '
        'comkjj
        '
        Me.comkjj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comkjj.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comkjj.FormattingEnabled = True
        Me.comkjj.Items.AddRange(New Object() {"", "空格键", "回车键", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.comkjj.Location = New System.Drawing.Point(93, 16)
        Me.comkjj.Name = "comkjj"
        Me.comkjj.Size = New System.Drawing.Size(109, 27)
        Me.comkjj.TabIndex = 76
        '
        'labxy
        '
        Me.labxy.AutoSize = True
        Me.labxy.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labxy.Location = New System.Drawing.Point(171, 271)
        Me.labxy.Name = "labxy"
        Me.labxy.Size = New System.Drawing.Size(80, 16)
        Me.labxy.TabIndex = 113
        Me.labxy.Text = "Location="
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1173, 210)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 114
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(968, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 115
        Me.Label7.Text = "去前缀:"
        Me.Label7.Visible = False
        '
        'tqz
        '
        Me.tqz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tqz.Location = New System.Drawing.Point(1031, 39)
        Me.tqz.MaxLength = 5
        Me.tqz.Name = "tqz"
        Me.tqz.Size = New System.Drawing.Size(64, 26)
        Me.tqz.TabIndex = 116
        Me.ToolTip1.SetToolTip(Me.tqz, "车牌号要去掉的前缀")
        Me.tqz.Visible = False
        '
        'thz
        '
        Me.thz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.thz.Location = New System.Drawing.Point(1167, 40)
        Me.thz.MaxLength = 5
        Me.thz.Name = "thz"
        Me.thz.Size = New System.Drawing.Size(64, 26)
        Me.thz.TabIndex = 118
        Me.ToolTip1.SetToolTip(Me.thz, "车牌号要去掉的后缀")
        Me.thz.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(1104, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 117
        Me.Label8.Text = "去后缀:"
        Me.Label8.Visible = False
        '
        'tczy
        '
        Me.tczy.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tczy.Location = New System.Drawing.Point(512, 293)
        Me.tczy.MaxLength = 10
        Me.tczy.Name = "tczy"
        Me.tczy.Size = New System.Drawing.Size(94, 26)
        Me.tczy.TabIndex = 125
        Me.ToolTip1.SetToolTip(Me.tczy, "车牌号要去掉的后缀")
        '
        'txtmd
        '
        Me.txtmd.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtmd.Location = New System.Drawing.Point(512, 129)
        Me.txtmd.MaxLength = 10
        Me.txtmd.Name = "txtmd"
        Me.txtmd.Size = New System.Drawing.Size(94, 26)
        Me.txtmd.TabIndex = 181
        Me.ToolTip1.SetToolTip(Me.txtmd, "车牌号要去掉的后缀")
        '
        'chkkey
        '
        Me.chkkey.AutoSize = True
        Me.chkkey.Location = New System.Drawing.Point(471, 325)
        Me.chkkey.Name = "chkkey"
        Me.chkkey.Size = New System.Drawing.Size(96, 16)
        Me.chkkey.TabIndex = 119
        Me.chkkey.Text = "拦截键盘输入"
        Me.chkkey.UseVisualStyleBackColor = True
        '
        'chkenter
        '
        Me.chkenter.AutoSize = True
        Me.chkenter.Location = New System.Drawing.Point(574, 326)
        Me.chkenter.Name = "chkenter"
        Me.chkenter.Size = New System.Drawing.Size(72, 16)
        Me.chkenter.TabIndex = 120
        Me.chkenter.Text = "回车结束"
        Me.chkenter.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(988, 399)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 122
        Me.Label9.Text = "终端编号:"
        Me.Label9.Visible = False
        '
        'numno
        '
        Me.numno.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numno.Location = New System.Drawing.Point(1072, 394)
        Me.numno.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numno.Name = "numno"
        Me.numno.Size = New System.Drawing.Size(56, 26)
        Me.numno.TabIndex = 121
        Me.numno.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numno.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(507, 167)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 123
        Me.Label10.Text = "店员:"
        '
        'lstczy
        '
        Me.lstczy.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lstczy.FormattingEnabled = True
        Me.lstczy.ItemHeight = 16
        Me.lstczy.Location = New System.Drawing.Point(512, 188)
        Me.lstczy.Name = "lstczy"
        Me.lstczy.Size = New System.Drawing.Size(164, 100)
        Me.lstczy.TabIndex = 124
        '
        'cmdaddczy
        '
        Me.cmdaddczy.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdaddczy.Location = New System.Drawing.Point(612, 291)
        Me.cmdaddczy.Name = "cmdaddczy"
        Me.cmdaddczy.Size = New System.Drawing.Size(64, 31)
        Me.cmdaddczy.TabIndex = 126
        Me.cmdaddczy.Text = "增加"
        Me.cmdaddczy.UseVisualStyleBackColor = True
        '
        'cmdsfbz
        '
        Me.cmdsfbz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdsfbz.Location = New System.Drawing.Point(1152, 430)
        Me.cmdsfbz.Name = "cmdsfbz"
        Me.cmdsfbz.Size = New System.Drawing.Size(94, 36)
        Me.cmdsfbz.TabIndex = 127
        Me.cmdsfbz.Text = "收费标准"
        Me.cmdsfbz.UseVisualStyleBackColor = True
        Me.cmdsfbz.Visible = False
        '
        'chkhotscan
        '
        Me.chkhotscan.AutoSize = True
        Me.chkhotscan.Location = New System.Drawing.Point(381, 349)
        Me.chkhotscan.Name = "chkhotscan"
        Me.chkhotscan.Size = New System.Drawing.Size(96, 16)
        Me.chkhotscan.TabIndex = 128
        Me.chkhotscan.Text = "启动热键扫码"
        Me.chkhotscan.UseVisualStyleBackColor = True
        '
        'thotkey
        '
        Me.thotkey.Enabled = False
        Me.thotkey.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.thotkey.Location = New System.Drawing.Point(479, 344)
        Me.thotkey.MaxLength = 3
        Me.thotkey.Name = "thotkey"
        Me.thotkey.Size = New System.Drawing.Size(48, 26)
        Me.thotkey.TabIndex = 129
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(314, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 12)
        Me.Label11.TabIndex = 130
        Me.Label11.Text = "扫码启动位置"
        '
        'tmpy1
        '
        Me.tmpy1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmpy1.Location = New System.Drawing.Point(451, 62)
        Me.tmpy1.Name = "tmpy1"
        Me.tmpy1.Size = New System.Drawing.Size(51, 23)
        Me.tmpy1.TabIndex = 132
        '
        'tmpx1
        '
        Me.tmpx1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmpx1.Location = New System.Drawing.Point(397, 62)
        Me.tmpx1.Name = "tmpx1"
        Me.tmpx1.Size = New System.Drawing.Size(48, 23)
        Me.tmpx1.TabIndex = 131
        '
        'tmpy2
        '
        Me.tmpy2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmpy2.Location = New System.Drawing.Point(451, 88)
        Me.tmpy2.Name = "tmpy2"
        Me.tmpy2.Size = New System.Drawing.Size(51, 23)
        Me.tmpy2.TabIndex = 134
        '
        'tmpx2
        '
        Me.tmpx2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmpx2.Location = New System.Drawing.Point(397, 88)
        Me.tmpx2.Name = "tmpx2"
        Me.tmpx2.Size = New System.Drawing.Size(48, 23)
        Me.tmpx2.TabIndex = 133
        '
        'thotkey2
        '
        Me.thotkey2.Enabled = False
        Me.thotkey2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.thotkey2.Location = New System.Drawing.Point(594, 344)
        Me.thotkey2.MaxLength = 3
        Me.thotkey2.Name = "thotkey2"
        Me.thotkey2.Size = New System.Drawing.Size(48, 26)
        Me.thotkey2.TabIndex = 136
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(533, 350)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 137
        Me.Label12.Text = "退款热键"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 440)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 138
        Me.Label13.Text = "金额小于"
        '
        'tlhje
        '
        Me.tlhje.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tlhje.Location = New System.Drawing.Point(85, 433)
        Me.tlhje.MaxLength = 3
        Me.tlhje.Name = "tlhje"
        Me.tlhje.Size = New System.Drawing.Size(48, 26)
        Me.tlhje.TabIndex = 139
        Me.tlhje.Text = "0"
        Me.tlhje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(133, 439)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 16)
        Me.Label14.TabIndex = 140
        Me.Label14.Text = "元忽略，大于"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(283, 441)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 143
        Me.Label15.Text = "元忽略"
        '
        'tmhje
        '
        Me.tmhje.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmhje.Location = New System.Drawing.Point(235, 435)
        Me.tmhje.MaxLength = 3
        Me.tmhje.Name = "tmhje"
        Me.tmhje.Size = New System.Drawing.Size(48, 26)
        Me.tmhje.TabIndex = 142
        Me.tmhje.Text = "0"
        Me.tmhje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(510, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 144
        Me.Label16.Text = "间隔高度:"
        Me.Label16.Visible = False
        '
        'tmphei
        '
        Me.tmphei.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmphei.Location = New System.Drawing.Point(505, 109)
        Me.tmphei.Name = "tmphei"
        Me.tmphei.Size = New System.Drawing.Size(62, 26)
        Me.tmphei.TabIndex = 145
        Me.tmphei.Visible = False
        '
        'chkmouscan
        '
        Me.chkmouscan.AutoSize = True
        Me.chkmouscan.Location = New System.Drawing.Point(349, 8)
        Me.chkmouscan.Name = "chkmouscan"
        Me.chkmouscan.Size = New System.Drawing.Size(96, 16)
        Me.chkmouscan.TabIndex = 146
        Me.chkmouscan.Text = "鼠标点击扫码"
        Me.chkmouscan.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(986, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 148
        Me.Label17.Text = "电子券热键"
        Me.Label17.Visible = False
        '
        'tdzqkey
        '
        Me.tdzqkey.Enabled = False
        Me.tdzqkey.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tdzqkey.Location = New System.Drawing.Point(1053, 20)
        Me.tdzqkey.MaxLength = 3
        Me.tdzqkey.Name = "tdzqkey"
        Me.tdzqkey.Size = New System.Drawing.Size(48, 26)
        Me.tdzqkey.TabIndex = 147
        Me.tdzqkey.Visible = False
        '
        'chkposwnd
        '
        Me.chkposwnd.AutoSize = True
        Me.chkposwnd.Location = New System.Drawing.Point(1048, 74)
        Me.chkposwnd.Name = "chkposwnd"
        Me.chkposwnd.Size = New System.Drawing.Size(96, 16)
        Me.chkposwnd.TabIndex = 149
        Me.chkposwnd.Text = "按位置取窗口"
        Me.chkposwnd.UseVisualStyleBackColor = True
        Me.chkposwnd.Visible = False
        '
        'tsby2
        '
        Me.tsby2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tsby2.Location = New System.Drawing.Point(451, 143)
        Me.tsby2.Name = "tsby2"
        Me.tsby2.Size = New System.Drawing.Size(51, 23)
        Me.tsby2.TabIndex = 154
        '
        'tsbx2
        '
        Me.tsbx2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tsbx2.Location = New System.Drawing.Point(397, 143)
        Me.tsbx2.Name = "tsbx2"
        Me.tsbx2.Size = New System.Drawing.Size(48, 23)
        Me.tsbx2.TabIndex = 153
        '
        'tsby1
        '
        Me.tsby1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tsby1.Location = New System.Drawing.Point(451, 117)
        Me.tsby1.Name = "tsby1"
        Me.tsby1.Size = New System.Drawing.Size(51, 23)
        Me.tsby1.TabIndex = 152
        '
        'tsbx1
        '
        Me.tsbx1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tsbx1.Location = New System.Drawing.Point(397, 117)
        Me.tsbx1.Name = "tsbx1"
        Me.tsbx1.Size = New System.Drawing.Size(48, 23)
        Me.tsbx1.TabIndex = 151
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(326, 122)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 150
        Me.Label18.Text = "扫码前识别"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(349, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 12)
        Me.Label19.TabIndex = 156
        Me.Label19.Text = "支付识别代码"
        '
        'tsbcode
        '
        Me.tsbcode.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tsbcode.Location = New System.Drawing.Point(430, 30)
        Me.tsbcode.MaxLength = 10
        Me.tsbcode.Name = "tsbcode"
        Me.tsbcode.Size = New System.Drawing.Size(62, 26)
        Me.tsbcode.TabIndex = 155
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(1105, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 12)
        Me.Label20.TabIndex = 158
        Me.Label20.Text = "电子券识别代码"
        Me.Label20.Visible = False
        '
        'tdzqcode
        '
        Me.tdzqcode.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tdzqcode.Location = New System.Drawing.Point(1194, 19)
        Me.tdzqcode.MaxLength = 10
        Me.tdzqcode.Name = "tdzqcode"
        Me.tdzqcode.Size = New System.Drawing.Size(54, 26)
        Me.tdzqcode.TabIndex = 157
        Me.tdzqcode.Visible = False
        '
        'ttksby2
        '
        Me.ttksby2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttksby2.Location = New System.Drawing.Point(453, 287)
        Me.ttksby2.Name = "ttksby2"
        Me.ttksby2.Size = New System.Drawing.Size(51, 23)
        Me.ttksby2.TabIndex = 168
        '
        'ttksbx2
        '
        Me.ttksbx2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttksbx2.Location = New System.Drawing.Point(399, 287)
        Me.ttksbx2.Name = "ttksbx2"
        Me.ttksbx2.Size = New System.Drawing.Size(48, 23)
        Me.ttksbx2.TabIndex = 167
        '
        'ttksby1
        '
        Me.ttksby1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttksby1.Location = New System.Drawing.Point(453, 261)
        Me.ttksby1.Name = "ttksby1"
        Me.ttksby1.Size = New System.Drawing.Size(51, 23)
        Me.ttksby1.TabIndex = 166
        '
        'ttksbx1
        '
        Me.ttksbx1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttksbx1.Location = New System.Drawing.Point(399, 261)
        Me.ttksbx1.Name = "ttksbx1"
        Me.ttksbx1.Size = New System.Drawing.Size(48, 23)
        Me.ttksbx1.TabIndex = 165
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(311, 266)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(89, 12)
        Me.Label21.TabIndex = 164
        Me.Label21.Text = "退款扫码前识别"
        '
        'ttkqdy2
        '
        Me.ttkqdy2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttkqdy2.Location = New System.Drawing.Point(453, 232)
        Me.ttkqdy2.Name = "ttkqdy2"
        Me.ttkqdy2.Size = New System.Drawing.Size(51, 23)
        Me.ttkqdy2.TabIndex = 163
        '
        'ttkqdx2
        '
        Me.ttkqdx2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttkqdx2.Location = New System.Drawing.Point(399, 232)
        Me.ttkqdx2.Name = "ttkqdx2"
        Me.ttkqdx2.Size = New System.Drawing.Size(48, 23)
        Me.ttkqdx2.TabIndex = 162
        '
        'ttkqdy1
        '
        Me.ttkqdy1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttkqdy1.Location = New System.Drawing.Point(453, 206)
        Me.ttkqdy1.Name = "ttkqdy1"
        Me.ttkqdy1.Size = New System.Drawing.Size(51, 23)
        Me.ttkqdy1.TabIndex = 161
        '
        'ttkqdx1
        '
        Me.ttkqdx1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttkqdx1.Location = New System.Drawing.Point(399, 206)
        Me.ttkqdx1.Name = "ttkqdx1"
        Me.ttkqdx1.Size = New System.Drawing.Size(48, 23)
        Me.ttkqdx1.TabIndex = 160
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(316, 212)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 12)
        Me.Label22.TabIndex = 159
        Me.Label22.Text = "退款启动位置"
        '
        'y2
        '
        Me.y2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.y2.Location = New System.Drawing.Point(158, 122)
        Me.y2.Name = "y2"
        Me.y2.Size = New System.Drawing.Size(51, 26)
        Me.y2.TabIndex = 173
        '
        'x2
        '
        Me.x2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.x2.Location = New System.Drawing.Point(104, 122)
        Me.x2.Name = "x2"
        Me.x2.Size = New System.Drawing.Size(48, 26)
        Me.x2.TabIndex = 172
        '
        'y1
        '
        Me.y1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.y1.Location = New System.Drawing.Point(158, 91)
        Me.y1.Name = "y1"
        Me.y1.Size = New System.Drawing.Size(51, 26)
        Me.y1.TabIndex = 171
        '
        'x1
        '
        Me.x1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.x1.Location = New System.Drawing.Point(104, 91)
        Me.x1.Name = "x1"
        Me.x1.Size = New System.Drawing.Size(48, 26)
        Me.x1.TabIndex = 170
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.Location = New System.Drawing.Point(21, 97)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 43)
        Me.Label23.TabIndex = 169
        Me.Label23.Text = "支付金额位置"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button4.Location = New System.Drawing.Point(218, 122)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 26)
        Me.Button4.TabIndex = 174
        Me.Button4.Text = "确定"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'numyz
        '
        Me.numyz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numyz.Location = New System.Drawing.Point(267, 91)
        Me.numyz.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.numyz.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numyz.Name = "numyz"
        Me.numyz.Size = New System.Drawing.Size(47, 26)
        Me.numyz.TabIndex = 176
        Me.numyz.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label24.Location = New System.Drawing.Point(220, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 16)
        Me.Label24.TabIndex = 175
        Me.Label24.Text = "阈值:"
        '
        'pic2
        '
        Me.pic2.Location = New System.Drawing.Point(15, 225)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(150, 30)
        Me.pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic2.TabIndex = 177
        Me.pic2.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(174, 228)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(105, 29)
        Me.TextBox2.TabIndex = 178
        '
        'cmdaddmd
        '
        Me.cmdaddmd.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdaddmd.Location = New System.Drawing.Point(612, 127)
        Me.cmdaddmd.Name = "cmdaddmd"
        Me.cmdaddmd.Size = New System.Drawing.Size(64, 31)
        Me.cmdaddmd.TabIndex = 182
        Me.cmdaddmd.Text = "增加"
        Me.cmdaddmd.UseVisualStyleBackColor = True
        '
        'lstmd
        '
        Me.lstmd.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lstmd.FormattingEnabled = True
        Me.lstmd.ItemHeight = 16
        Me.lstmd.Location = New System.Drawing.Point(512, 24)
        Me.lstmd.Name = "lstmd"
        Me.lstmd.Size = New System.Drawing.Size(164, 100)
        Me.lstmd.TabIndex = 180
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(507, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 16)
        Me.Label25.TabIndex = 179
        Me.Label25.Text = "门店:"
        '
        'numtkyz
        '
        Me.numtkyz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numtkyz.Location = New System.Drawing.Point(268, 158)
        Me.numtkyz.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.numtkyz.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numtkyz.Name = "numtkyz"
        Me.numtkyz.Size = New System.Drawing.Size(47, 26)
        Me.numtkyz.TabIndex = 190
        Me.numtkyz.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(221, 160)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 16)
        Me.Label26.TabIndex = 189
        Me.Label26.Text = "阈值:"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.Location = New System.Drawing.Point(219, 189)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 26)
        Me.Button5.TabIndex = 188
        Me.Button5.Text = "确定"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ty2
        '
        Me.ty2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ty2.Location = New System.Drawing.Point(159, 189)
        Me.ty2.Name = "ty2"
        Me.ty2.Size = New System.Drawing.Size(51, 26)
        Me.ty2.TabIndex = 187
        '
        'tx2
        '
        Me.tx2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tx2.Location = New System.Drawing.Point(105, 189)
        Me.tx2.Name = "tx2"
        Me.tx2.Size = New System.Drawing.Size(48, 26)
        Me.tx2.TabIndex = 186
        '
        'ty1
        '
        Me.ty1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ty1.Location = New System.Drawing.Point(159, 158)
        Me.ty1.Name = "ty1"
        Me.ty1.Size = New System.Drawing.Size(51, 26)
        Me.ty1.TabIndex = 185
        '
        'tx1
        '
        Me.tx1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tx1.Location = New System.Drawing.Point(105, 158)
        Me.tx1.Name = "tx1"
        Me.tx1.Size = New System.Drawing.Size(48, 26)
        Me.tx1.TabIndex = 184
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label27.Location = New System.Drawing.Point(22, 164)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 43)
        Me.Label27.TabIndex = 183
        Me.Label27.Text = "退款金额位置"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(318, 180)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 12)
        Me.Label28.TabIndex = 192
        Me.Label28.Text = "退款识别代码"
        '
        'ttkcode
        '
        Me.ttkcode.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttkcode.Location = New System.Drawing.Point(399, 174)
        Me.ttkcode.MaxLength = 10
        Me.ttkcode.Name = "ttkcode"
        Me.ttkcode.Size = New System.Drawing.Size(62, 26)
        Me.ttkcode.TabIndex = 191
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label29.Location = New System.Drawing.Point(382, 382)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(96, 16)
        Me.Label29.TabIndex = 194
        Me.Label29.Text = "贴牌商编号:"
        '
        'tenid
        '
        Me.tenid.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tenid.Location = New System.Drawing.Point(480, 377)
        Me.tenid.MaxLength = 10
        Me.tenid.Name = "tenid"
        Me.tenid.Size = New System.Drawing.Size(62, 26)
        Me.tenid.TabIndex = 193
        '
        'chkctrl
        '
        Me.chkctrl.AutoSize = True
        Me.chkctrl.Location = New System.Drawing.Point(590, 383)
        Me.chkctrl.Name = "chkctrl"
        Me.chkctrl.Size = New System.Drawing.Size(48, 16)
        Me.chkctrl.TabIndex = 195
        Me.chkctrl.Text = "Ctrl"
        Me.chkctrl.UseVisualStyleBackColor = True
        '
        'txtwndtxt
        '
        Me.txtwndtxt.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtwndtxt.Location = New System.Drawing.Point(451, 409)
        Me.txtwndtxt.Name = "txtwndtxt"
        Me.txtwndtxt.Size = New System.Drawing.Size(140, 26)
        Me.txtwndtxt.TabIndex = 197
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.Location = New System.Drawing.Point(369, 414)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 16)
        Me.Label30.TabIndex = 196
        Me.Label30.Text = "收费窗口:"
        '
        'cmdmwnd
        '
        Me.cmdmwnd.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdmwnd.Location = New System.Drawing.Point(636, 409)
        Me.cmdmwnd.Name = "cmdmwnd"
        Me.cmdmwnd.Size = New System.Drawing.Size(57, 26)
        Me.cmdmwnd.TabIndex = 199
        Me.cmdmwnd.Text = "确定"
        Me.cmdmwnd.UseVisualStyleBackColor = True
        '
        'cmdget
        '
        Me.cmdget.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdget.Location = New System.Drawing.Point(597, 409)
        Me.cmdget.Name = "cmdget"
        Me.cmdget.Size = New System.Drawing.Size(37, 26)
        Me.cmdget.TabIndex = 198
        Me.cmdget.Text = "..."
        Me.cmdget.UseVisualStyleBackColor = True
        '
        'tmy1
        '
        Me.tmy1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmy1.Location = New System.Drawing.Point(448, 441)
        Me.tmy1.Name = "tmy1"
        Me.tmy1.Size = New System.Drawing.Size(54, 26)
        Me.tmy1.TabIndex = 201
        Me.tmy1.Text = "50"
        '
        'tmx1
        '
        Me.tmx1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmx1.Location = New System.Drawing.Point(372, 441)
        Me.tmx1.Name = "tmx1"
        Me.tmx1.Size = New System.Drawing.Size(64, 26)
        Me.tmx1.TabIndex = 200
        Me.tmx1.Text = "100"
        '
        'frmset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(693, 493)
        Me.Controls.Add(Me.tmy1)
        Me.Controls.Add(Me.tmx1)
        Me.Controls.Add(Me.cmdmwnd)
        Me.Controls.Add(Me.cmdget)
        Me.Controls.Add(Me.txtwndtxt)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.chkctrl)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.tenid)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.ttkcode)
        Me.Controls.Add(Me.numtkyz)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.ty2)
        Me.Controls.Add(Me.tx2)
        Me.Controls.Add(Me.ty1)
        Me.Controls.Add(Me.tx1)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.cmdaddmd)
        Me.Controls.Add(Me.txtmd)
        Me.Controls.Add(Me.lstmd)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.pic2)
        Me.Controls.Add(Me.numyz)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.y2)
        Me.Controls.Add(Me.x2)
        Me.Controls.Add(Me.y1)
        Me.Controls.Add(Me.x1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.ttksby2)
        Me.Controls.Add(Me.ttksbx2)
        Me.Controls.Add(Me.ttksby1)
        Me.Controls.Add(Me.ttksbx1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ttkqdy2)
        Me.Controls.Add(Me.ttkqdx2)
        Me.Controls.Add(Me.ttkqdy1)
        Me.Controls.Add(Me.ttkqdx1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.tdzqcode)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.tsbcode)
        Me.Controls.Add(Me.tsby2)
        Me.Controls.Add(Me.tsbx2)
        Me.Controls.Add(Me.tsby1)
        Me.Controls.Add(Me.tsbx1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.chkposwnd)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tdzqkey)
        Me.Controls.Add(Me.chkmouscan)
        Me.Controls.Add(Me.tmphei)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tmhje)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tlhje)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.thotkey2)
        Me.Controls.Add(Me.tmpy2)
        Me.Controls.Add(Me.tmpx2)
        Me.Controls.Add(Me.tmpy1)
        Me.Controls.Add(Me.tmpx1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.thotkey)
        Me.Controls.Add(Me.chkhotscan)
        Me.Controls.Add(Me.cmdsfbz)
        Me.Controls.Add(Me.cmdaddczy)
        Me.Controls.Add(Me.tczy)
        Me.Controls.Add(Me.lstczy)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.numno)
        Me.Controls.Add(Me.chkenter)
        Me.Controls.Add(Me.chkkey)
        Me.Controls.Add(Me.thz)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tqz)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.labxy)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.numje)
        Me.Controls.Add(Me.cmdsz2)
        Me.Controls.Add(Me.cmdsz)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.numport)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.nummills)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chktmq)
        Me.Controls.Add(Me.comyyms)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.comxfcj)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tlocalsvr)
        Me.Controls.Add(Me.tpaysvr)
        Me.Controls.Add(Me.rd2)
        Me.Controls.Add(Me.rd1)
        Me.Controls.Add(Me.tcustid)
        Me.Controls.Add(Me.Label5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置"
        CType(Me.nummills, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmphei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numyz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numtkyz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
