Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.tcph = New System.Windows.Forms.TextBox
        Me.ttcsj = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tsfje = New System.Windows.Forms.TextBox
        Me.labsfje = New System.Windows.Forms.Label
        Me.tbar = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.toutsj = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.toutinsj = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.port1 = New System.IO.Ports.SerialPort(Me.components)
        Me.data1 = New System.Windows.Forms.DataGridView
        Me.cph = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.insj = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.outsj = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tcsj = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sfje = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.zffs = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dy = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.labts = New System.Windows.Forms.Label
        Me.labcon = New System.Windows.Forms.Label
        Me.Timerwin = New System.Windows.Forms.Timer(Me.components)
        Me.labsj = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.data2 = New System.Windows.Forms.DataGridView
        Me.SPMC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SFJE2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SKR = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ZFFS2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FKR = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BZ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.labsp = New System.Windows.Forms.Label
        Me.comsp = New System.Windows.Forms.ComboBox
        Me.tfkr = New System.Windows.Forms.TextBox
        Me.lfkr = New System.Windows.Forms.Label
        Me.tbz = New System.Windows.Forms.TextBox
        Me.lbz = New System.Windows.Forms.Label
        Me.Timerfrwj = New System.Windows.Forms.Timer(Me.components)
        Me.cmdsz = New System.Windows.Forms.Button
        Me.cmdopen = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.labxy = New System.Windows.Forms.Label
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.piccttx = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdcx = New System.Windows.Forms.Button
        Me.comczy = New System.Windows.Forms.ComboBox
        Me.labaddje = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.labwx = New System.Windows.Forms.Label
        Me.txtwx = New System.Windows.Forms.TextBox
        Me.txtzfb = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.kssj1 = New System.Windows.Forms.TextBox
        Me.jssj1 = New System.Windows.Forms.TextBox
        Me.chkmse = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tShotkey = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.commd = New System.Windows.Forms.ComboBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        CType(Me.data1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piccttx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "车牌号:"
        '
        'tcph
        '
        Me.tcph.Enabled = False
        Me.tcph.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tcph.Location = New System.Drawing.Point(114, 24)
        Me.tcph.Name = "tcph"
        Me.tcph.ReadOnly = True
        Me.tcph.Size = New System.Drawing.Size(136, 26)
        Me.tcph.TabIndex = 1
        '
        'ttcsj
        '
        Me.ttcsj.Enabled = False
        Me.ttcsj.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ttcsj.Location = New System.Drawing.Point(373, 26)
        Me.ttcsj.Name = "ttcsj"
        Me.ttcsj.ReadOnly = True
        Me.ttcsj.Size = New System.Drawing.Size(136, 26)
        Me.ttcsj.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(293, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "停车时间:"
        '
        'tsfje
        '
        Me.tsfje.Enabled = False
        Me.tsfje.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tsfje.Location = New System.Drawing.Point(114, 107)
        Me.tsfje.MaxLength = 6
        Me.tsfje.Name = "tsfje"
        Me.tsfje.ReadOnly = True
        Me.tsfje.Size = New System.Drawing.Size(136, 26)
        Me.tsfje.TabIndex = 5
        '
        'labsfje
        '
        Me.labsfje.AutoSize = True
        Me.labsfje.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labsfje.Location = New System.Drawing.Point(34, 112)
        Me.labsfje.Name = "labsfje"
        Me.labsfje.Size = New System.Drawing.Size(80, 16)
        Me.labsfje.TabIndex = 4
        Me.labsfje.Text = "收费金额:"
        '
        'tbar
        '
        Me.tbar.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tbar.Location = New System.Drawing.Point(114, 143)
        Me.tbar.MaxLength = 18
        Me.tbar.Name = "tbar"
        Me.tbar.Size = New System.Drawing.Size(395, 26)
        Me.tbar.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(34, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "支付条码:"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(654, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 44)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "关闭"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(622, 436)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'toutsj
        '
        Me.toutsj.Enabled = False
        Me.toutsj.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.toutsj.Location = New System.Drawing.Point(373, 66)
        Me.toutsj.Name = "toutsj"
        Me.toutsj.ReadOnly = True
        Me.toutsj.Size = New System.Drawing.Size(136, 26)
        Me.toutsj.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(293, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "离场时间:"
        '
        'toutinsj
        '
        Me.toutinsj.Enabled = False
        Me.toutinsj.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.toutinsj.Location = New System.Drawing.Point(114, 64)
        Me.toutinsj.Name = "toutinsj"
        Me.toutinsj.ReadOnly = True
        Me.toutinsj.Size = New System.Drawing.Size(136, 26)
        Me.toutinsj.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(34, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "入场时间:"
        '
        'data1
        '
        Me.data1.AllowUserToAddRows = False
        Me.data1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.data1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.data1.ColumnHeadersHeight = 40
        Me.data1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cph, Me.insj, Me.outsj, Me.tcsj, Me.sfje, Me.zffs, Me.dy})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.data1.DefaultCellStyle = DataGridViewCellStyle2
        Me.data1.Location = New System.Drawing.Point(4, 272)
        Me.data1.Name = "data1"
        Me.data1.RowTemplate.Height = 23
        Me.data1.Size = New System.Drawing.Size(761, 155)
        Me.data1.TabIndex = 15
        '
        'cph
        '
        Me.cph.HeaderText = "车牌号"
        Me.cph.Name = "cph"
        Me.cph.ReadOnly = True
        '
        'insj
        '
        Me.insj.HeaderText = "入场时间"
        Me.insj.Name = "insj"
        Me.insj.ReadOnly = True
        '
        'outsj
        '
        Me.outsj.HeaderText = "出场时间"
        Me.outsj.Name = "outsj"
        Me.outsj.ReadOnly = True
        '
        'tcsj
        '
        Me.tcsj.HeaderText = "停车时间"
        Me.tcsj.Name = "tcsj"
        Me.tcsj.ReadOnly = True
        '
        'sfje
        '
        Me.sfje.HeaderText = "收费金额"
        Me.sfje.Name = "sfje"
        Me.sfje.ReadOnly = True
        '
        'zffs
        '
        Me.zffs.HeaderText = "支付方式"
        Me.zffs.Name = "zffs"
        Me.zffs.ReadOnly = True
        '
        'dy
        '
        Me.dy.HeaderText = "打印"
        Me.dy.Name = "dy"
        '
        'Timer2
        '
        Me.Timer2.Interval = 26000
        '
        'labts
        '
        Me.labts.AutoSize = True
        Me.labts.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labts.ForeColor = System.Drawing.Color.Red
        Me.labts.Location = New System.Drawing.Point(434, 188)
        Me.labts.Name = "labts"
        Me.labts.Size = New System.Drawing.Size(49, 19)
        Me.labts.TabIndex = 16
        Me.labts.Text = "状态"
        '
        'labcon
        '
        Me.labcon.AutoSize = True
        Me.labcon.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labcon.ForeColor = System.Drawing.Color.Red
        Me.labcon.Location = New System.Drawing.Point(12, 435)
        Me.labcon.Name = "labcon"
        Me.labcon.Size = New System.Drawing.Size(49, 19)
        Me.labcon.TabIndex = 17
        Me.labcon.Text = "连接"
        '
        'Timerwin
        '
        Me.Timerwin.Interval = 500
        '
        'labsj
        '
        Me.labsj.AutoSize = True
        Me.labsj.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labsj.ForeColor = System.Drawing.Color.Red
        Me.labsj.Location = New System.Drawing.Point(30, 175)
        Me.labsj.Name = "labsj"
        Me.labsj.Size = New System.Drawing.Size(49, 19)
        Me.labsj.TabIndex = 18
        Me.labsj.Text = "信息"
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.Location = New System.Drawing.Point(654, 456)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(111, 44)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "退出"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'data2
        '
        Me.data2.AllowUserToAddRows = False
        Me.data2.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.data2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.data2.ColumnHeadersHeight = 40
        Me.data2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SPMC, Me.SFJE2, Me.SKR, Me.ZFFS2, Me.FKR, Me.BZ, Me.DataGridViewButtonColumn1})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.data2.DefaultCellStyle = DataGridViewCellStyle4
        Me.data2.Location = New System.Drawing.Point(4, 272)
        Me.data2.Name = "data2"
        Me.data2.RowTemplate.Height = 23
        Me.data2.Size = New System.Drawing.Size(761, 155)
        Me.data2.TabIndex = 20
        '
        'SPMC
        '
        Me.SPMC.HeaderText = "商品名称"
        Me.SPMC.Name = "SPMC"
        Me.SPMC.ReadOnly = True
        '
        'SFJE2
        '
        Me.SFJE2.HeaderText = "收费金额"
        Me.SFJE2.Name = "SFJE2"
        Me.SFJE2.ReadOnly = True
        '
        'SKR
        '
        Me.SKR.HeaderText = "收款人"
        Me.SKR.Name = "SKR"
        '
        'ZFFS2
        '
        Me.ZFFS2.HeaderText = "支付方式"
        Me.ZFFS2.Name = "ZFFS2"
        Me.ZFFS2.ReadOnly = True
        '
        'FKR
        '
        Me.FKR.HeaderText = "付款人"
        Me.FKR.Name = "FKR"
        '
        'BZ
        '
        Me.BZ.HeaderText = "备注"
        Me.BZ.Name = "BZ"
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.HeaderText = "打印"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        '
        'labsp
        '
        Me.labsp.AutoSize = True
        Me.labsp.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labsp.Location = New System.Drawing.Point(293, 110)
        Me.labsp.Name = "labsp"
        Me.labsp.Size = New System.Drawing.Size(80, 16)
        Me.labsp.TabIndex = 21
        Me.labsp.Text = "商品名称:"
        Me.labsp.Visible = False
        '
        'comsp
        '
        Me.comsp.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comsp.FormattingEnabled = True
        Me.comsp.Location = New System.Drawing.Point(373, 107)
        Me.comsp.Name = "comsp"
        Me.comsp.Size = New System.Drawing.Size(136, 24)
        Me.comsp.TabIndex = 22
        Me.comsp.Visible = False
        '
        'tfkr
        '
        Me.tfkr.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tfkr.Location = New System.Drawing.Point(613, 104)
        Me.tfkr.Name = "tfkr"
        Me.tfkr.Size = New System.Drawing.Size(136, 26)
        Me.tfkr.TabIndex = 24
        '
        'lfkr
        '
        Me.lfkr.AutoSize = True
        Me.lfkr.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lfkr.Location = New System.Drawing.Point(541, 109)
        Me.lfkr.Name = "lfkr"
        Me.lfkr.Size = New System.Drawing.Size(64, 16)
        Me.lfkr.TabIndex = 23
        Me.lfkr.Text = "付款人:"
        '
        'tbz
        '
        Me.tbz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tbz.Location = New System.Drawing.Point(613, 145)
        Me.tbz.Name = "tbz"
        Me.tbz.Size = New System.Drawing.Size(136, 26)
        Me.tbz.TabIndex = 26
        '
        'lbz
        '
        Me.lbz.AutoSize = True
        Me.lbz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbz.Location = New System.Drawing.Point(541, 150)
        Me.lbz.Name = "lbz"
        Me.lbz.Size = New System.Drawing.Size(48, 16)
        Me.lbz.TabIndex = 25
        Me.lbz.Text = "备注:"
        '
        'Timerfrwj
        '
        Me.Timerfrwj.Interval = 880
        '
        'cmdsz
        '
        Me.cmdsz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdsz.Location = New System.Drawing.Point(4, 475)
        Me.cmdsz.Name = "cmdsz"
        Me.cmdsz.Size = New System.Drawing.Size(77, 28)
        Me.cmdsz.TabIndex = 27
        Me.cmdsz.Text = "设置"
        Me.cmdsz.UseVisualStyleBackColor = True
        '
        'cmdopen
        '
        Me.cmdopen.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdopen.Location = New System.Drawing.Point(95, 475)
        Me.cmdopen.Name = "cmdopen"
        Me.cmdopen.Size = New System.Drawing.Size(91, 28)
        Me.cmdopen.TabIndex = 28
        Me.cmdopen.Text = "Open"
        Me.cmdopen.UseVisualStyleBackColor = True
        Me.cmdopen.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "barcode"
        '
        'Timer1
        '
        Me.Timer1.Interval = 6800
        '
        'labxy
        '
        Me.labxy.AutoSize = True
        Me.labxy.Location = New System.Drawing.Point(433, 2)
        Me.labxy.Name = "labxy"
        Me.labxy.Size = New System.Drawing.Size(59, 12)
        Me.labxy.TabIndex = 58
        Me.labxy.Text = "Location="
        Me.labxy.Visible = False
        '
        'Timer5
        '
        Me.Timer5.Interval = 1100
        '
        'Timer6
        '
        Me.Timer6.Enabled = True
        Me.Timer6.Interval = 1000
        '
        'piccttx
        '
        Me.piccttx.Image = CType(resources.GetObject("piccttx.Image"), System.Drawing.Image)
        Me.piccttx.Location = New System.Drawing.Point(34, 18)
        Me.piccttx.Name = "piccttx"
        Me.piccttx.Size = New System.Drawing.Size(486, 81)
        Me.piccttx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.piccttx.TabIndex = 59
        Me.piccttx.TabStop = False
        Me.piccttx.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "查询时间:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(93, 248)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "开始时间:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(315, 249)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "结束时间:"
        '
        'cmdcx
        '
        Me.cmdcx.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdcx.Location = New System.Drawing.Point(526, 238)
        Me.cmdcx.Name = "cmdcx"
        Me.cmdcx.Size = New System.Drawing.Size(77, 28)
        Me.cmdcx.TabIndex = 66
        Me.cmdcx.Text = "查询"
        Me.cmdcx.UseVisualStyleBackColor = True
        '
        'comczy
        '
        Me.comczy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comczy.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comczy.FormattingEnabled = True
        Me.comczy.Location = New System.Drawing.Point(269, 205)
        Me.comczy.Name = "comczy"
        Me.comczy.Size = New System.Drawing.Size(136, 24)
        Me.comczy.TabIndex = 67
        '
        'labaddje
        '
        Me.labaddje.AutoSize = True
        Me.labaddje.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labaddje.ForeColor = System.Drawing.Color.Red
        Me.labaddje.Location = New System.Drawing.Point(374, 435)
        Me.labaddje.Name = "labaddje"
        Me.labaddje.Size = New System.Drawing.Size(0, 19)
        Me.labaddje.TabIndex = 68
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.Location = New System.Drawing.Point(-1, 441)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(91, 28)
        Me.Button5.TabIndex = 69
        Me.Button5.Text = "Sale"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button6.Location = New System.Drawing.Point(418, 436)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(91, 28)
        Me.Button6.TabIndex = 70
        Me.Button6.Text = "TstEnt"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button7.Location = New System.Drawing.Point(544, 436)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(91, 28)
        Me.Button7.TabIndex = 71
        Me.Button7.Text = "TstRet"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(604, 181)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 72
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(522, 178)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 73
        Me.Button9.Text = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'labwx
        '
        Me.labwx.AutoSize = True
        Me.labwx.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labwx.ForeColor = System.Drawing.Color.DodgerBlue
        Me.labwx.Location = New System.Drawing.Point(203, 485)
        Me.labwx.Name = "labwx"
        Me.labwx.Size = New System.Drawing.Size(48, 16)
        Me.labwx.TabIndex = 74
        Me.labwx.Text = "微信:"
        Me.labwx.Visible = False
        '
        'txtwx
        '
        Me.txtwx.Location = New System.Drawing.Point(254, 485)
        Me.txtwx.Name = "txtwx"
        Me.txtwx.ReadOnly = True
        Me.txtwx.Size = New System.Drawing.Size(93, 21)
        Me.txtwx.TabIndex = 75
        Me.txtwx.Text = "0"
        Me.txtwx.Visible = False
        '
        'txtzfb
        '
        Me.txtzfb.Location = New System.Drawing.Point(421, 485)
        Me.txtzfb.Name = "txtzfb"
        Me.txtzfb.ReadOnly = True
        Me.txtzfb.Size = New System.Drawing.Size(93, 21)
        Me.txtzfb.TabIndex = 77
        Me.txtzfb.Text = "0"
        Me.txtzfb.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(370, 485)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "支付宝:"
        Me.Label10.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(604, -3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 78
        Me.Button10.Text = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'kssj1
        '
        Me.kssj1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.kssj1.Location = New System.Drawing.Point(150, 243)
        Me.kssj1.Name = "kssj1"
        Me.kssj1.Size = New System.Drawing.Size(149, 23)
        Me.kssj1.TabIndex = 79
        '
        'jssj1
        '
        Me.jssj1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.jssj1.Location = New System.Drawing.Point(373, 244)
        Me.jssj1.Name = "jssj1"
        Me.jssj1.Size = New System.Drawing.Size(147, 23)
        Me.jssj1.TabIndex = 80
        '
        'chkmse
        '
        Me.chkmse.AutoSize = True
        Me.chkmse.Location = New System.Drawing.Point(544, 483)
        Me.chkmse.Name = "chkmse"
        Me.chkmse.Size = New System.Drawing.Size(96, 16)
        Me.chkmse.TabIndex = 81
        Me.chkmse.Text = "鼠标自动监测"
        Me.chkmse.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(548, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 139
        Me.Label12.Text = "启动热键"
        '
        'tShotkey
        '
        Me.tShotkey.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tShotkey.Location = New System.Drawing.Point(622, 66)
        Me.tShotkey.MaxLength = 3
        Me.tShotkey.Name = "tShotkey"
        Me.tShotkey.Size = New System.Drawing.Size(48, 26)
        Me.tShotkey.TabIndex = 138
        Me.tShotkey.Text = "Z"
        Me.ToolTip1.SetToolTip(Me.tShotkey, "按回车确认修改")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(227, 211)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 140
        Me.Label11.Text = "店员："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 212)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 142
        Me.Label13.Text = "门店："
        '
        'commd
        '
        Me.commd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.commd.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.commd.FormattingEnabled = True
        Me.commd.Location = New System.Drawing.Point(70, 206)
        Me.commd.Name = "commd"
        Me.commd.Size = New System.Drawing.Size(136, 24)
        Me.commd.TabIndex = 141
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(114, 443)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(291, 21)
        Me.TextBox1.TabIndex = 143
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(772, 511)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.commd)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tShotkey)
        Me.Controls.Add(Me.chkmse)
        Me.Controls.Add(Me.jssj1)
        Me.Controls.Add(Me.kssj1)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.txtzfb)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtwx)
        Me.Controls.Add(Me.labwx)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.labaddje)
        Me.Controls.Add(Me.comczy)
        Me.Controls.Add(Me.cmdcx)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.piccttx)
        Me.Controls.Add(Me.data1)
        Me.Controls.Add(Me.labxy)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdopen)
        Me.Controls.Add(Me.cmdsz)
        Me.Controls.Add(Me.tbz)
        Me.Controls.Add(Me.lbz)
        Me.Controls.Add(Me.tfkr)
        Me.Controls.Add(Me.lfkr)
        Me.Controls.Add(Me.comsp)
        Me.Controls.Add(Me.labsp)
        Me.Controls.Add(Me.data2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.labsj)
        Me.Controls.Add(Me.labcon)
        Me.Controls.Add(Me.labts)
        Me.Controls.Add(Me.toutsj)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.toutinsj)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tbar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tsfje)
        Me.Controls.Add(Me.labsfje)
        Me.Controls.Add(Me.ttcsj)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tcph)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "畅停天下(3.75)"
        CType(Me.data1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piccttx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
