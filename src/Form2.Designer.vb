<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.x1 = New System.Windows.Forms.TextBox()
        Me.y1 = New System.Windows.Forms.TextBox()
        Me.y2 = New System.Windows.Forms.TextBox()
        Me.x2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.labxy = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.r1 = New System.Windows.Forms.RichTextBox()
        Me.rdje2 = New System.Windows.Forms.RadioButton()
        Me.rdss2 = New System.Windows.Forms.RadioButton()
        Me.rdjrsj2 = New System.Windows.Forms.RadioButton()
        Me.rdincph2 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.rdoutcph2 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numyz = New System.Windows.Forms.NumericUpDown()
        Me.cmdyz = New System.Windows.Forms.Button()
        Me.rdlksj2 = New System.Windows.Forms.RadioButton()
        Me.pic2 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdget = New System.Windows.Forms.Button()
        Me.cmdmwnd = New System.Windows.Forms.Button()
        Me.chkzjsb = New System.Windows.Forms.CheckBox()
        Me.comsb = New System.Windows.Forms.ComboBox()
        Me.txtwndtxt = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chknomin = New System.Windows.Forms.CheckBox()
        Me.tmousey = New System.Windows.Forms.TextBox()
        Me.tmousex = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.tby2 = New System.Windows.Forms.TextBox()
        Me.tbx2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tby1 = New System.Windows.Forms.TextBox()
        Me.tbx1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rdsycw = New System.Windows.Forms.RadioButton()
        Me.chkoutemp = New System.Windows.Forms.CheckBox()
        Me.tlftpix = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rdoutcpzero = New System.Windows.Forms.RadioButton()
        Me.rdjrsjzero = New System.Windows.Forms.RadioButton()
        Me.tjehzxs = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tlftpix2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rdczy = New System.Windows.Forms.RadioButton()
        Me.tmy1 = New System.Windows.Forms.TextBox()
        Me.tmx1 = New System.Windows.Forms.TextBox()
        Me.rdjezero = New System.Windows.Forms.RadioButton()
        Me.rdsszero = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtwndtxt0 = New System.Windows.Forms.TextBox()
        Me.cmdmwnd0 = New System.Windows.Forms.Button()
        Me.cmdget0 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkje0jc = New System.Windows.Forms.CheckBox()
        Me.chkjcsame = New System.Windows.Forms.CheckBox()
        Me.chklt = New System.Windows.Forms.CheckBox()
        CType(Me.numyz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "左上:"
        '
        'x1
        '
        Me.x1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.x1.Location = New System.Drawing.Point(72, 140)
        Me.x1.Name = "x1"
        Me.x1.Size = New System.Drawing.Size(64, 26)
        Me.x1.TabIndex = 4
        '
        'y1
        '
        Me.y1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.y1.Location = New System.Drawing.Point(148, 140)
        Me.y1.Name = "y1"
        Me.y1.Size = New System.Drawing.Size(64, 26)
        Me.y1.TabIndex = 5
        '
        'y2
        '
        Me.y2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.y2.Location = New System.Drawing.Point(148, 172)
        Me.y2.Name = "y2"
        Me.y2.Size = New System.Drawing.Size(64, 26)
        Me.y2.TabIndex = 8
        '
        'x2
        '
        Me.x2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.x2.Location = New System.Drawing.Point(72, 172)
        Me.x2.Name = "x2"
        Me.x2.Size = New System.Drawing.Size(64, 26)
        Me.x2.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 175)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "右下:"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'labxy
        '
        Me.labxy.AutoSize = True
        Me.labxy.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labxy.Location = New System.Drawing.Point(8, 206)
        Me.labxy.Name = "labxy"
        Me.labxy.Size = New System.Drawing.Size(80, 16)
        Me.labxy.TabIndex = 9
        Me.labxy.Text = "Location="
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.Location = New System.Drawing.Point(278, 173)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 26)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "确定"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'r1
        '
        Me.r1.Font = New System.Drawing.Font("宋体", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.r1.Location = New System.Drawing.Point(369, 140)
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(254, 348)
        Me.r1.TabIndex = 64
        Me.r1.Text = ""
        '
        'rdje2
        '
        Me.rdje2.AutoSize = True
        Me.rdje2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdje2.Location = New System.Drawing.Point(186, 68)
        Me.rdje2.Name = "rdje2"
        Me.rdje2.Size = New System.Drawing.Size(58, 20)
        Me.rdje2.TabIndex = 77
        Me.rdje2.Text = "金额"
        Me.rdje2.UseVisualStyleBackColor = True
        '
        'rdss2
        '
        Me.rdss2.AutoSize = True
        Me.rdss2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdss2.Location = New System.Drawing.Point(122, 67)
        Me.rdss2.Name = "rdss2"
        Me.rdss2.Size = New System.Drawing.Size(58, 20)
        Me.rdss2.TabIndex = 76
        Me.rdss2.Text = "时数"
        Me.rdss2.UseVisualStyleBackColor = True
        '
        'rdjrsj2
        '
        Me.rdjrsj2.AutoSize = True
        Me.rdjrsj2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdjrsj2.Location = New System.Drawing.Point(122, 41)
        Me.rdjrsj2.Name = "rdjrsj2"
        Me.rdjrsj2.Size = New System.Drawing.Size(90, 20)
        Me.rdjrsj2.TabIndex = 75
        Me.rdjrsj2.Text = "进入时间"
        Me.rdjrsj2.UseVisualStyleBackColor = True
        '
        'rdincph2
        '
        Me.rdincph2.AutoSize = True
        Me.rdincph2.Checked = True
        Me.rdincph2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdincph2.Location = New System.Drawing.Point(20, 41)
        Me.rdincph2.Name = "rdincph2"
        Me.rdincph2.Size = New System.Drawing.Size(90, 20)
        Me.rdincph2.TabIndex = 74
        Me.rdincph2.TabStop = True
        Me.rdincph2.Text = "进车牌号"
        Me.rdincph2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(281, 298)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 29)
        Me.Button1.TabIndex = 79
        Me.Button1.Text = "TEST"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(5, 298)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(267, 29)
        Me.TextBox1.TabIndex = 80
        '
        'rdoutcph2
        '
        Me.rdoutcph2.AutoSize = True
        Me.rdoutcph2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdoutcph2.Location = New System.Drawing.Point(19, 67)
        Me.rdoutcph2.Name = "rdoutcph2"
        Me.rdoutcph2.Size = New System.Drawing.Size(90, 20)
        Me.rdoutcph2.TabIndex = 83
        Me.rdoutcph2.Text = "出车牌号"
        Me.rdoutcph2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Crimson
        Me.Label3.Location = New System.Drawing.Point(8, 230)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 59)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "图片"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(225, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "阈值:"
        '
        'numyz
        '
        Me.numyz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numyz.Location = New System.Drawing.Point(272, 141)
        Me.numyz.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.numyz.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numyz.Name = "numyz"
        Me.numyz.Size = New System.Drawing.Size(47, 26)
        Me.numyz.TabIndex = 87
        Me.numyz.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'cmdyz
        '
        Me.cmdyz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdyz.Location = New System.Drawing.Point(175, 7)
        Me.cmdyz.Name = "cmdyz"
        Me.cmdyz.Size = New System.Drawing.Size(75, 26)
        Me.cmdyz.TabIndex = 88
        Me.cmdyz.Text = "确定"
        Me.cmdyz.UseVisualStyleBackColor = True
        '
        'rdlksj2
        '
        Me.rdlksj2.AutoSize = True
        Me.rdlksj2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdlksj2.Location = New System.Drawing.Point(227, 42)
        Me.rdlksj2.Name = "rdlksj2"
        Me.rdlksj2.Size = New System.Drawing.Size(90, 20)
        Me.rdlksj2.TabIndex = 89
        Me.rdlksj2.Text = "离开时间"
        Me.rdlksj2.UseVisualStyleBackColor = True
        '
        'pic2
        '
        Me.pic2.Location = New System.Drawing.Point(32, 229)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(310, 60)
        Me.pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic2.TabIndex = 11
        Me.pic2.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(295, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "收费窗口:"
        '
        'cmdget
        '
        Me.cmdget.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdget.Location = New System.Drawing.Point(530, 10)
        Me.cmdget.Name = "cmdget"
        Me.cmdget.Size = New System.Drawing.Size(37, 26)
        Me.cmdget.TabIndex = 92
        Me.cmdget.Text = "..."
        Me.cmdget.UseVisualStyleBackColor = True
        '
        'cmdmwnd
        '
        Me.cmdmwnd.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdmwnd.Location = New System.Drawing.Point(569, 10)
        Me.cmdmwnd.Name = "cmdmwnd"
        Me.cmdmwnd.Size = New System.Drawing.Size(57, 26)
        Me.cmdmwnd.TabIndex = 93
        Me.cmdmwnd.Text = "确定"
        Me.cmdmwnd.UseVisualStyleBackColor = True
        '
        'chkzjsb
        '
        Me.chkzjsb.AutoSize = True
        Me.chkzjsb.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkzjsb.Location = New System.Drawing.Point(32, 11)
        Me.chkzjsb.Name = "chkzjsb"
        Me.chkzjsb.Size = New System.Drawing.Size(91, 20)
        Me.chkzjsb.TabIndex = 94
        Me.chkzjsb.Text = "增强识别"
        Me.chkzjsb.UseVisualStyleBackColor = True
        '
        'comsb
        '
        Me.comsb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comsb.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comsb.FormattingEnabled = True
        Me.comsb.Items.AddRange(New Object() {"全区域", "客户区"})
        Me.comsb.Location = New System.Drawing.Point(117, 8)
        Me.comsb.Name = "comsb"
        Me.comsb.Size = New System.Drawing.Size(52, 24)
        Me.comsb.TabIndex = 95
        '
        'txtwndtxt
        '
        Me.txtwndtxt.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtwndtxt.Location = New System.Drawing.Point(377, 9)
        Me.txtwndtxt.Name = "txtwndtxt"
        Me.txtwndtxt.Size = New System.Drawing.Size(150, 26)
        Me.txtwndtxt.TabIndex = 96
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(273, 448)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 33)
        Me.Button2.TabIndex = 106
        Me.Button2.Text = "关闭"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chknomin
        '
        Me.chknomin.AutoSize = True
        Me.chknomin.Location = New System.Drawing.Point(464, 99)
        Me.chknomin.Name = "chknomin"
        Me.chknomin.Size = New System.Drawing.Size(156, 16)
        Me.chknomin.TabIndex = 109
        Me.chknomin.Text = "收费窗口最小化自动恢复"
        Me.chknomin.UseVisualStyleBackColor = True
        '
        'tmousey
        '
        Me.tmousey.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmousey.Location = New System.Drawing.Point(201, 400)
        Me.tmousey.Name = "tmousey"
        Me.tmousey.Size = New System.Drawing.Size(56, 26)
        Me.tmousey.TabIndex = 111
        '
        'tmousex
        '
        Me.tmousex.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmousex.Location = New System.Drawing.Point(140, 400)
        Me.tmousex.Name = "tmousex"
        Me.tmousex.Size = New System.Drawing.Size(50, 26)
        Me.tmousex.TabIndex = 110
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 402)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 16)
        Me.Label6.TabIndex = 112
        Me.Label6.Text = "识别前鼠标点击:"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button4.Location = New System.Drawing.Point(273, 399)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 26)
        Me.Button4.TabIndex = 113
        Me.Button4.Text = "确定"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'tby2
        '
        Me.tby2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tby2.Location = New System.Drawing.Point(129, 462)
        Me.tby2.Name = "tby2"
        Me.tby2.Size = New System.Drawing.Size(64, 26)
        Me.tby2.TabIndex = 119
        '
        'tbx2
        '
        Me.tbx2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tbx2.Location = New System.Drawing.Point(53, 462)
        Me.tbx2.Name = "tbx2"
        Me.tbx2.Size = New System.Drawing.Size(64, 26)
        Me.tbx2.TabIndex = 118
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 465)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 117
        Me.Label7.Text = "右下:"
        '
        'tby1
        '
        Me.tby1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tby1.Location = New System.Drawing.Point(129, 429)
        Me.tby1.Name = "tby1"
        Me.tby1.Size = New System.Drawing.Size(64, 26)
        Me.tby1.TabIndex = 116
        '
        'tbx1
        '
        Me.tbx1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tbx1.Location = New System.Drawing.Point(53, 429)
        Me.tbx1.Name = "tbx1"
        Me.tbx1.Size = New System.Drawing.Size(64, 26)
        Me.tbx1.TabIndex = 115
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 432)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 114
        Me.Label8.Text = "左上:"
        '
        'rdsycw
        '
        Me.rdsycw.AutoSize = True
        Me.rdsycw.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdsycw.Location = New System.Drawing.Point(252, 68)
        Me.rdsycw.Name = "rdsycw"
        Me.rdsycw.Size = New System.Drawing.Size(90, 20)
        Me.rdsycw.TabIndex = 120
        Me.rdsycw.Text = "剩余车位"
        Me.rdsycw.UseVisualStyleBackColor = True
        '
        'chkoutemp
        '
        Me.chkoutemp.AutoSize = True
        Me.chkoutemp.Location = New System.Drawing.Point(150, 207)
        Me.chkoutemp.Name = "chkoutemp"
        Me.chkoutemp.Size = New System.Drawing.Size(192, 16)
        Me.chkoutemp.TabIndex = 121
        Me.chkoutemp.Text = "离开时间是空则判断为进场车辆"
        Me.chkoutemp.UseVisualStyleBackColor = True
        '
        'tlftpix
        '
        Me.tlftpix.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tlftpix.Location = New System.Drawing.Point(148, 332)
        Me.tlftpix.Name = "tlftpix"
        Me.tlftpix.Size = New System.Drawing.Size(51, 26)
        Me.tlftpix.TabIndex = 123
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 336)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 16)
        Me.Label9.TabIndex = 122
        Me.Label9.Text = "进场车牌前缀像素:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(199, 435)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 58)
        Me.Label10.TabIndex = 125
        Me.Label10.Text = "注：这四个坐标是识别前识别的位置"
        '
        'rdoutcpzero
        '
        Me.rdoutcpzero.AutoSize = True
        Me.rdoutcpzero.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdoutcpzero.Location = New System.Drawing.Point(20, 93)
        Me.rdoutcpzero.Name = "rdoutcpzero"
        Me.rdoutcpzero.Size = New System.Drawing.Size(170, 20)
        Me.rdoutcpzero.TabIndex = 126
        Me.rdoutcpzero.Text = "出车牌号(自动出场)"
        Me.rdoutcpzero.UseVisualStyleBackColor = True
        '
        'rdjrsjzero
        '
        Me.rdjrsjzero.AutoSize = True
        Me.rdjrsjzero.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdjrsjzero.Location = New System.Drawing.Point(186, 93)
        Me.rdjrsjzero.Name = "rdjrsjzero"
        Me.rdjrsjzero.Size = New System.Drawing.Size(170, 20)
        Me.rdjrsjzero.TabIndex = 127
        Me.rdjrsjzero.Text = "进入时间(自动出场)"
        Me.rdjrsjzero.UseVisualStyleBackColor = True
        '
        'tjehzxs
        '
        Me.tjehzxs.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tjehzxs.Location = New System.Drawing.Point(313, 332)
        Me.tjehzxs.Name = "tjehzxs"
        Me.tjehzxs.Size = New System.Drawing.Size(51, 26)
        Me.tjehzxs.TabIndex = 129
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(203, 336)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.TabIndex = 128
        Me.Label11.Text = "金额后缀像素:"
        '
        'tlftpix2
        '
        Me.tlftpix2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tlftpix2.Location = New System.Drawing.Point(148, 363)
        Me.tlftpix2.Name = "tlftpix2"
        Me.tlftpix2.Size = New System.Drawing.Size(51, 26)
        Me.tlftpix2.TabIndex = 131
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 367)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 16)
        Me.Label12.TabIndex = 130
        Me.Label12.Text = "出场车牌前缀像素:"
        '
        'rdczy
        '
        Me.rdczy.AutoSize = True
        Me.rdczy.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdczy.Location = New System.Drawing.Point(294, 119)
        Me.rdczy.Name = "rdczy"
        Me.rdczy.Size = New System.Drawing.Size(74, 20)
        Me.rdczy.TabIndex = 132
        Me.rdczy.Text = "操作员"
        Me.rdczy.UseVisualStyleBackColor = True
        '
        'tmy1
        '
        Me.tmy1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmy1.Location = New System.Drawing.Point(449, 39)
        Me.tmy1.Name = "tmy1"
        Me.tmy1.Size = New System.Drawing.Size(64, 26)
        Me.tmy1.TabIndex = 134
        Me.tmy1.Text = "50"
        '
        'tmx1
        '
        Me.tmx1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tmx1.Location = New System.Drawing.Point(373, 39)
        Me.tmx1.Name = "tmx1"
        Me.tmx1.Size = New System.Drawing.Size(64, 26)
        Me.tmx1.TabIndex = 133
        Me.tmx1.Text = "100"
        '
        'rdjezero
        '
        Me.rdjezero.AutoSize = True
        Me.rdjezero.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdjezero.Location = New System.Drawing.Point(20, 119)
        Me.rdjezero.Name = "rdjezero"
        Me.rdjezero.Size = New System.Drawing.Size(138, 20)
        Me.rdjezero.TabIndex = 135
        Me.rdjezero.Text = "金额(自动出场)"
        Me.rdjezero.UseVisualStyleBackColor = True
        '
        'rdsszero
        '
        Me.rdsszero.AutoSize = True
        Me.rdsszero.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdsszero.Location = New System.Drawing.Point(154, 119)
        Me.rdsszero.Name = "rdsszero"
        Me.rdsszero.Size = New System.Drawing.Size(138, 20)
        Me.rdsszero.TabIndex = 136
        Me.rdsszero.Text = "时数(自动出场)"
        Me.rdsszero.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(281, 276)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 137
        Me.CheckBox1.Text = "保存文件"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.Location = New System.Drawing.Point(272, 364)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 26)
        Me.Button5.TabIndex = 138
        Me.Button5.Text = "设置"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtwndtxt0
        '
        Me.txtwndtxt0.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtwndtxt0.Location = New System.Drawing.Point(378, 69)
        Me.txtwndtxt0.Name = "txtwndtxt0"
        Me.txtwndtxt0.Size = New System.Drawing.Size(150, 26)
        Me.txtwndtxt0.TabIndex = 142
        '
        'cmdmwnd0
        '
        Me.cmdmwnd0.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdmwnd0.Location = New System.Drawing.Point(569, 67)
        Me.cmdmwnd0.Name = "cmdmwnd0"
        Me.cmdmwnd0.Size = New System.Drawing.Size(57, 26)
        Me.cmdmwnd0.TabIndex = 141
        Me.cmdmwnd0.Text = "确定"
        Me.cmdmwnd0.UseVisualStyleBackColor = True
        '
        'cmdget0
        '
        Me.cmdget0.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdget0.Location = New System.Drawing.Point(530, 67)
        Me.cmdget0.Name = "cmdget0"
        Me.cmdget0.Size = New System.Drawing.Size(37, 26)
        Me.cmdget0.TabIndex = 140
        Me.cmdget0.Text = "..."
        Me.cmdget0.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(341, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 12)
        Me.Label13.TabIndex = 139
        Me.Label13.Text = "进场:"
        '
        'chkje0jc
        '
        Me.chkje0jc.AutoSize = True
        Me.chkje0jc.Location = New System.Drawing.Point(356, 99)
        Me.chkje0jc.Name = "chkje0jc"
        Me.chkje0jc.Size = New System.Drawing.Size(108, 16)
        Me.chkje0jc.TabIndex = 143
        Me.chkje0jc.Text = "金额是空为进场"
        Me.chkje0jc.UseVisualStyleBackColor = True
        '
        'chkjcsame
        '
        Me.chkjcsame.AutoSize = True
        Me.chkjcsame.Location = New System.Drawing.Point(378, 118)
        Me.chkjcsame.Name = "chkjcsame"
        Me.chkjcsame.Size = New System.Drawing.Size(168, 16)
        Me.chkjcsame.TabIndex = 144
        Me.chkjcsame.Text = "进出车牌相同不判断为进场"
        Me.chkjcsame.UseVisualStyleBackColor = True
        '
        'chklt
        '
        Me.chklt.AutoSize = True
        Me.chklt.Location = New System.Drawing.Point(225, 178)
        Me.chklt.Name = "chklt"
        Me.chklt.Size = New System.Drawing.Size(48, 16)
        Me.chklt.TabIndex = 145
        Me.chklt.Text = "小于"
        Me.chklt.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(632, 495)
        Me.Controls.Add(Me.chklt)
        Me.Controls.Add(Me.chkjcsame)
        Me.Controls.Add(Me.chkje0jc)
        Me.Controls.Add(Me.txtwndtxt0)
        Me.Controls.Add(Me.cmdmwnd0)
        Me.Controls.Add(Me.cmdget0)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.rdsszero)
        Me.Controls.Add(Me.rdjezero)
        Me.Controls.Add(Me.tmy1)
        Me.Controls.Add(Me.tmx1)
        Me.Controls.Add(Me.rdczy)
        Me.Controls.Add(Me.tlftpix2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tjehzxs)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.rdjrsjzero)
        Me.Controls.Add(Me.rdoutcpzero)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tlftpix)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkoutemp)
        Me.Controls.Add(Me.rdsycw)
        Me.Controls.Add(Me.tby2)
        Me.Controls.Add(Me.tbx2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tby1)
        Me.Controls.Add(Me.tbx1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tmousey)
        Me.Controls.Add(Me.tmousex)
        Me.Controls.Add(Me.chknomin)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtwndtxt)
        Me.Controls.Add(Me.comsb)
        Me.Controls.Add(Me.chkzjsb)
        Me.Controls.Add(Me.cmdmwnd)
        Me.Controls.Add(Me.cmdget)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.rdlksj2)
        Me.Controls.Add(Me.cmdyz)
        Me.Controls.Add(Me.numyz)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rdoutcph2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.rdje2)
        Me.Controls.Add(Me.rdss2)
        Me.Controls.Add(Me.rdjrsj2)
        Me.Controls.Add(Me.rdincph2)
        Me.Controls.Add(Me.r1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.pic2)
        Me.Controls.Add(Me.labxy)
        Me.Controls.Add(Me.y2)
        Me.Controls.Add(Me.x2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.y1)
        Me.Controls.Add(Me.x1)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "识别设置"
        CType(Me.numyz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents x1 As System.Windows.Forms.TextBox
    Friend WithEvents y1 As System.Windows.Forms.TextBox
    Friend WithEvents y2 As System.Windows.Forms.TextBox
    Friend WithEvents x2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents labxy As System.Windows.Forms.Label
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents r1 As System.Windows.Forms.RichTextBox
    Friend WithEvents rdje2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdss2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdjrsj2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdincph2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents rdoutcph2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numyz As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdyz As System.Windows.Forms.Button
    Friend WithEvents rdlksj2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdget As System.Windows.Forms.Button
    Friend WithEvents cmdmwnd As System.Windows.Forms.Button
    Friend WithEvents chkzjsb As System.Windows.Forms.CheckBox
    Friend WithEvents comsb As System.Windows.Forms.ComboBox
    Friend WithEvents txtwndtxt As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chknomin As System.Windows.Forms.CheckBox
    Friend WithEvents tmousey As System.Windows.Forms.TextBox
    Friend WithEvents tmousex As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents tby2 As System.Windows.Forms.TextBox
    Friend WithEvents tbx2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tby1 As System.Windows.Forms.TextBox
    Friend WithEvents tbx1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rdsycw As System.Windows.Forms.RadioButton
    Friend WithEvents chkoutemp As System.Windows.Forms.CheckBox
    Friend WithEvents tlftpix As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rdoutcpzero As System.Windows.Forms.RadioButton
    Friend WithEvents rdjrsjzero As System.Windows.Forms.RadioButton
    Friend WithEvents tjehzxs As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tlftpix2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rdczy As System.Windows.Forms.RadioButton
    Friend WithEvents tmy1 As System.Windows.Forms.TextBox
    Friend WithEvents tmx1 As System.Windows.Forms.TextBox
    Friend WithEvents rdjezero As System.Windows.Forms.RadioButton
    Friend WithEvents rdsszero As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtwndtxt0 As System.Windows.Forms.TextBox
    Friend WithEvents cmdmwnd0 As System.Windows.Forms.Button
    Friend WithEvents cmdget0 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkje0jc As System.Windows.Forms.CheckBox
    Friend WithEvents chkjcsame As System.Windows.Forms.CheckBox
    Friend WithEvents chklt As System.Windows.Forms.CheckBox
End Class
