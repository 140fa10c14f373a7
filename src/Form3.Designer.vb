<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Txtbt = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.num1 = New System.Windows.Forms.NumericUpDown
        Me.num3 = New System.Windows.Forms.NumericUpDown
        Me.num4 = New System.Windows.Forms.NumericUpDown
        Me.num5 = New System.Windows.Forms.NumericUpDown
        Me.num6 = New System.Windows.Forms.NumericUpDown
        Me.Button2 = New System.Windows.Forms.Button
        Me.num2 = New System.Windows.Forms.NumericUpDown
        Me.da1 = New System.Windows.Forms.Label
        Me.da2 = New System.Windows.Forms.Label
        Me.da4 = New System.Windows.Forms.Label
        Me.da3 = New System.Windows.Forms.Label
        Me.da6 = New System.Windows.Forms.Label
        Me.da5 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.da7 = New System.Windows.Forms.Label
        Me.num7 = New System.Windows.Forms.NumericUpDown
        Me.da8 = New System.Windows.Forms.Label
        Me.num8 = New System.Windows.Forms.NumericUpDown
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.labxy = New System.Windows.Forms.Label
        Me.numy8 = New System.Windows.Forms.NumericUpDown
        Me.numy7 = New System.Windows.Forms.NumericUpDown
        Me.numy2 = New System.Windows.Forms.NumericUpDown
        Me.numy6 = New System.Windows.Forms.NumericUpDown
        Me.numy5 = New System.Windows.Forms.NumericUpDown
        Me.numy4 = New System.Windows.Forms.NumericUpDown
        Me.numy3 = New System.Windows.Forms.NumericUpDown
        Me.numy1 = New System.Windows.Forms.NumericUpDown
        Me.numx8 = New System.Windows.Forms.NumericUpDown
        Me.numx7 = New System.Windows.Forms.NumericUpDown
        Me.numx2 = New System.Windows.Forms.NumericUpDown
        Me.numx6 = New System.Windows.Forms.NumericUpDown
        Me.numx5 = New System.Windows.Forms.NumericUpDown
        Me.numx4 = New System.Windows.Forms.NumericUpDown
        Me.numx3 = New System.Windows.Forms.NumericUpDown
        Me.numx1 = New System.Windows.Forms.NumericUpDown
        Me.Button6 = New System.Windows.Forms.Button
        Me.numy9 = New System.Windows.Forms.NumericUpDown
        Me.numx9 = New System.Windows.Forms.NumericUpDown
        Me.num9 = New System.Windows.Forms.NumericUpDown
        Me.port1 = New System.IO.Ports.SerialPort(Me.components)
        Me.numy0 = New System.Windows.Forms.NumericUpDown
        Me.numx0 = New System.Windows.Forms.NumericUpDown
        Me.da0 = New System.Windows.Forms.Label
        Me.num0 = New System.Windows.Forms.NumericUpDown
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdqd = New System.Windows.Forms.Button
        Me.label1a = New System.Windows.Forms.Label
        Me.lab1b = New System.Windows.Forms.Label
        Me.rd1 = New System.Windows.Forms.RadioButton
        Me.rd2 = New System.Windows.Forms.RadioButton
        Me.rd4 = New System.Windows.Forms.RadioButton
        Me.rd3 = New System.Windows.Forms.RadioButton
        Me.rd6 = New System.Windows.Forms.RadioButton
        Me.rd5 = New System.Windows.Forms.RadioButton
        Me.rd8 = New System.Windows.Forms.RadioButton
        Me.rd7 = New System.Windows.Forms.RadioButton
        Me.rd10 = New System.Windows.Forms.RadioButton
        Me.rd9 = New System.Windows.Forms.RadioButton
        Me.rd0 = New System.Windows.Forms.RadioButton
        Me.Labtxt = New System.Windows.Forms.Label
        Me.Labzb = New System.Windows.Forms.Label
        Me.numb0 = New System.Windows.Forms.NumericUpDown
        Me.numr0 = New System.Windows.Forms.NumericUpDown
        Me.numb9 = New System.Windows.Forms.NumericUpDown
        Me.numr9 = New System.Windows.Forms.NumericUpDown
        Me.numb8 = New System.Windows.Forms.NumericUpDown
        Me.numb7 = New System.Windows.Forms.NumericUpDown
        Me.numb2 = New System.Windows.Forms.NumericUpDown
        Me.numb6 = New System.Windows.Forms.NumericUpDown
        Me.numb5 = New System.Windows.Forms.NumericUpDown
        Me.numb4 = New System.Windows.Forms.NumericUpDown
        Me.numb3 = New System.Windows.Forms.NumericUpDown
        Me.numb1 = New System.Windows.Forms.NumericUpDown
        Me.numr8 = New System.Windows.Forms.NumericUpDown
        Me.numr7 = New System.Windows.Forms.NumericUpDown
        Me.numr2 = New System.Windows.Forms.NumericUpDown
        Me.numr6 = New System.Windows.Forms.NumericUpDown
        Me.numr5 = New System.Windows.Forms.NumericUpDown
        Me.numr4 = New System.Windows.Forms.NumericUpDown
        Me.numr3 = New System.Windows.Forms.NumericUpDown
        Me.numr1 = New System.Windows.Forms.NumericUpDown
        Me.labcla = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.pcmd1 = New System.Windows.Forms.PictureBox
        CType(Me.num1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numy0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numx0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numr1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcmd1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "窗口标题:"
        '
        'Txtbt
        '
        Me.Txtbt.Location = New System.Drawing.Point(71, 19)
        Me.Txtbt.Name = "Txtbt"
        Me.Txtbt.Size = New System.Drawing.Size(143, 21)
        Me.Txtbt.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(220, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "获取"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(11, 57)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(237, 484)
        Me.ListBox1.TabIndex = 6
        '
        'num1
        '
        Me.num1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num1.Location = New System.Drawing.Point(367, 129)
        Me.num1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num1.Name = "num1"
        Me.num1.Size = New System.Drawing.Size(64, 23)
        Me.num1.TabIndex = 8
        '
        'num3
        '
        Me.num3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num3.Location = New System.Drawing.Point(367, 218)
        Me.num3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num3.Name = "num3"
        Me.num3.Size = New System.Drawing.Size(64, 23)
        Me.num3.TabIndex = 10
        '
        'num4
        '
        Me.num4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num4.Location = New System.Drawing.Point(367, 263)
        Me.num4.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num4.Name = "num4"
        Me.num4.Size = New System.Drawing.Size(64, 23)
        Me.num4.TabIndex = 12
        '
        'num5
        '
        Me.num5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num5.Location = New System.Drawing.Point(367, 307)
        Me.num5.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num5.Name = "num5"
        Me.num5.Size = New System.Drawing.Size(64, 23)
        Me.num5.TabIndex = 14
        '
        'num6
        '
        Me.num6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num6.Location = New System.Drawing.Point(367, 352)
        Me.num6.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num6.Name = "num6"
        Me.num6.Size = New System.Drawing.Size(64, 23)
        Me.num6.TabIndex = 16
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(340, 518)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 34)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'num2
        '
        Me.num2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num2.Location = New System.Drawing.Point(367, 174)
        Me.num2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num2.Name = "num2"
        Me.num2.Size = New System.Drawing.Size(64, 23)
        Me.num2.TabIndex = 19
        '
        'da1
        '
        Me.da1.AutoSize = True
        Me.da1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da1.Location = New System.Drawing.Point(444, 132)
        Me.da1.Name = "da1"
        Me.da1.Size = New System.Drawing.Size(49, 14)
        Me.da1.TabIndex = 20
        Me.da1.Text = "Label8"
        '
        'da2
        '
        Me.da2.AutoSize = True
        Me.da2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da2.Location = New System.Drawing.Point(444, 177)
        Me.da2.Name = "da2"
        Me.da2.Size = New System.Drawing.Size(49, 14)
        Me.da2.TabIndex = 21
        Me.da2.Text = "Label9"
        '
        'da4
        '
        Me.da4.AutoSize = True
        Me.da4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da4.Location = New System.Drawing.Point(444, 264)
        Me.da4.Name = "da4"
        Me.da4.Size = New System.Drawing.Size(56, 14)
        Me.da4.TabIndex = 23
        Me.da4.Text = "Label10"
        '
        'da3
        '
        Me.da3.AutoSize = True
        Me.da3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da3.Location = New System.Drawing.Point(444, 221)
        Me.da3.Name = "da3"
        Me.da3.Size = New System.Drawing.Size(56, 14)
        Me.da3.TabIndex = 22
        Me.da3.Text = "Label11"
        '
        'da6
        '
        Me.da6.AutoSize = True
        Me.da6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da6.Location = New System.Drawing.Point(444, 355)
        Me.da6.Name = "da6"
        Me.da6.Size = New System.Drawing.Size(56, 14)
        Me.da6.TabIndex = 25
        Me.da6.Text = "Label12"
        '
        'da5
        '
        Me.da5.AutoSize = True
        Me.da5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da5.Location = New System.Drawing.Point(444, 314)
        Me.da5.Name = "da5"
        Me.da5.Size = New System.Drawing.Size(56, 14)
        Me.da5.TabIndex = 24
        Me.da5.Text = "Label13"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(488, 518)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 34)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "TEST"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(291, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(82, 21)
        Me.TextBox1.TabIndex = 27
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(379, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(49, 23)
        Me.Button4.TabIndex = 28
        Me.Button4.Text = "查找"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(620, 515)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(103, 37)
        Me.Button5.TabIndex = 29
        Me.Button5.Text = "打印测试"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'da7
        '
        Me.da7.AutoSize = True
        Me.da7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da7.Location = New System.Drawing.Point(444, 400)
        Me.da7.Name = "da7"
        Me.da7.Size = New System.Drawing.Size(56, 14)
        Me.da7.TabIndex = 32
        Me.da7.Text = "Label12"
        '
        'num7
        '
        Me.num7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num7.Location = New System.Drawing.Point(367, 397)
        Me.num7.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num7.Name = "num7"
        Me.num7.Size = New System.Drawing.Size(64, 23)
        Me.num7.TabIndex = 31
        '
        'da8
        '
        Me.da8.AutoSize = True
        Me.da8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da8.Location = New System.Drawing.Point(444, 441)
        Me.da8.Name = "da8"
        Me.da8.Size = New System.Drawing.Size(56, 14)
        Me.da8.TabIndex = 35
        Me.da8.Text = "Label12"
        '
        'num8
        '
        Me.num8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num8.Location = New System.Drawing.Point(367, 438)
        Me.num8.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num8.Name = "num8"
        Me.num8.Size = New System.Drawing.Size(64, 23)
        Me.num8.TabIndex = 34
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'labxy
        '
        Me.labxy.AutoSize = True
        Me.labxy.Location = New System.Drawing.Point(460, 0)
        Me.labxy.Name = "labxy"
        Me.labxy.Size = New System.Drawing.Size(59, 12)
        Me.labxy.TabIndex = 36
        Me.labxy.Text = "Location="
        '
        'numy8
        '
        Me.numy8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy8.Location = New System.Drawing.Point(598, 437)
        Me.numy8.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy8.Name = "numy8"
        Me.numy8.Size = New System.Drawing.Size(63, 23)
        Me.numy8.TabIndex = 60
        '
        'numy7
        '
        Me.numy7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy7.Location = New System.Drawing.Point(598, 396)
        Me.numy7.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy7.Name = "numy7"
        Me.numy7.Size = New System.Drawing.Size(63, 23)
        Me.numy7.TabIndex = 59
        '
        'numy2
        '
        Me.numy2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy2.Location = New System.Drawing.Point(598, 173)
        Me.numy2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy2.Name = "numy2"
        Me.numy2.Size = New System.Drawing.Size(63, 23)
        Me.numy2.TabIndex = 58
        '
        'numy6
        '
        Me.numy6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy6.Location = New System.Drawing.Point(598, 351)
        Me.numy6.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy6.Name = "numy6"
        Me.numy6.Size = New System.Drawing.Size(63, 23)
        Me.numy6.TabIndex = 57
        '
        'numy5
        '
        Me.numy5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy5.Location = New System.Drawing.Point(598, 306)
        Me.numy5.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy5.Name = "numy5"
        Me.numy5.Size = New System.Drawing.Size(63, 23)
        Me.numy5.TabIndex = 56
        '
        'numy4
        '
        Me.numy4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy4.Location = New System.Drawing.Point(598, 262)
        Me.numy4.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy4.Name = "numy4"
        Me.numy4.Size = New System.Drawing.Size(63, 23)
        Me.numy4.TabIndex = 55
        '
        'numy3
        '
        Me.numy3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy3.Location = New System.Drawing.Point(598, 217)
        Me.numy3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy3.Name = "numy3"
        Me.numy3.Size = New System.Drawing.Size(63, 23)
        Me.numy3.TabIndex = 54
        '
        'numy1
        '
        Me.numy1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy1.Location = New System.Drawing.Point(598, 128)
        Me.numy1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy1.Name = "numy1"
        Me.numy1.Size = New System.Drawing.Size(63, 23)
        Me.numy1.TabIndex = 53
        '
        'numx8
        '
        Me.numx8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx8.Location = New System.Drawing.Point(512, 437)
        Me.numx8.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx8.Name = "numx8"
        Me.numx8.Size = New System.Drawing.Size(63, 23)
        Me.numx8.TabIndex = 52
        '
        'numx7
        '
        Me.numx7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx7.Location = New System.Drawing.Point(512, 396)
        Me.numx7.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx7.Name = "numx7"
        Me.numx7.Size = New System.Drawing.Size(63, 23)
        Me.numx7.TabIndex = 51
        '
        'numx2
        '
        Me.numx2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx2.Location = New System.Drawing.Point(512, 173)
        Me.numx2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx2.Name = "numx2"
        Me.numx2.Size = New System.Drawing.Size(63, 23)
        Me.numx2.TabIndex = 50
        '
        'numx6
        '
        Me.numx6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx6.Location = New System.Drawing.Point(512, 351)
        Me.numx6.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx6.Name = "numx6"
        Me.numx6.Size = New System.Drawing.Size(63, 23)
        Me.numx6.TabIndex = 49
        '
        'numx5
        '
        Me.numx5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx5.Location = New System.Drawing.Point(512, 306)
        Me.numx5.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx5.Name = "numx5"
        Me.numx5.Size = New System.Drawing.Size(63, 23)
        Me.numx5.TabIndex = 48
        '
        'numx4
        '
        Me.numx4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx4.Location = New System.Drawing.Point(512, 262)
        Me.numx4.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx4.Name = "numx4"
        Me.numx4.Size = New System.Drawing.Size(63, 23)
        Me.numx4.TabIndex = 47
        '
        'numx3
        '
        Me.numx3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx3.Location = New System.Drawing.Point(512, 217)
        Me.numx3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx3.Name = "numx3"
        Me.numx3.Size = New System.Drawing.Size(63, 23)
        Me.numx3.TabIndex = 46
        '
        'numx1
        '
        Me.numx1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx1.Location = New System.Drawing.Point(512, 128)
        Me.numx1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx1.Name = "numx1"
        Me.numx1.Size = New System.Drawing.Size(63, 23)
        Me.numx1.TabIndex = 45
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(740, 518)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(104, 34)
        Me.Button6.TabIndex = 61
        Me.Button6.Text = "关闭"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'numy9
        '
        Me.numy9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy9.Location = New System.Drawing.Point(598, 477)
        Me.numy9.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy9.Name = "numy9"
        Me.numy9.Size = New System.Drawing.Size(63, 23)
        Me.numy9.TabIndex = 66
        '
        'numx9
        '
        Me.numx9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx9.Location = New System.Drawing.Point(512, 477)
        Me.numx9.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx9.Name = "numx9"
        Me.numx9.Size = New System.Drawing.Size(63, 23)
        Me.numx9.TabIndex = 65
        '
        'num9
        '
        Me.num9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num9.Location = New System.Drawing.Point(367, 478)
        Me.num9.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num9.Name = "num9"
        Me.num9.Size = New System.Drawing.Size(64, 23)
        Me.num9.TabIndex = 63
        '
        'numy0
        '
        Me.numy0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numy0.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.numy0.Location = New System.Drawing.Point(598, 89)
        Me.numy0.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numy0.Name = "numy0"
        Me.numy0.Size = New System.Drawing.Size(63, 23)
        Me.numy0.TabIndex = 71
        '
        'numx0
        '
        Me.numx0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numx0.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.numx0.Location = New System.Drawing.Point(512, 89)
        Me.numx0.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numx0.Name = "numx0"
        Me.numx0.Size = New System.Drawing.Size(63, 23)
        Me.numx0.TabIndex = 70
        '
        'da0
        '
        Me.da0.AutoSize = True
        Me.da0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.da0.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.da0.Location = New System.Drawing.Point(444, 93)
        Me.da0.Name = "da0"
        Me.da0.Size = New System.Drawing.Size(49, 14)
        Me.da0.TabIndex = 69
        Me.da0.Text = "Label8"
        '
        'num0
        '
        Me.num0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.num0.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.num0.Location = New System.Drawing.Point(367, 90)
        Me.num0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num0.Name = "num0"
        Me.num0.Size = New System.Drawing.Size(64, 23)
        Me.num0.TabIndex = 68
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'cmdqd
        '
        Me.cmdqd.Enabled = False
        Me.cmdqd.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdqd.Location = New System.Drawing.Point(747, 52)
        Me.cmdqd.Name = "cmdqd"
        Me.cmdqd.Size = New System.Drawing.Size(75, 27)
        Me.cmdqd.TabIndex = 73
        Me.cmdqd.Text = "确定"
        Me.cmdqd.UseVisualStyleBackColor = True
        '
        'label1a
        '
        Me.label1a.AutoSize = True
        Me.label1a.Location = New System.Drawing.Point(460, 37)
        Me.label1a.Name = "label1a"
        Me.label1a.Size = New System.Drawing.Size(59, 12)
        Me.label1a.TabIndex = 74
        Me.label1a.Text = "Cur text="
        '
        'lab1b
        '
        Me.lab1b.AutoSize = True
        Me.lab1b.Location = New System.Drawing.Point(460, 57)
        Me.lab1b.Name = "lab1b"
        Me.lab1b.Size = New System.Drawing.Size(83, 12)
        Me.lab1b.TabIndex = 75
        Me.lab1b.Text = "Cur Location="
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd1.Location = New System.Drawing.Point(264, 93)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(102, 18)
        Me.rd1.TabIndex = 76
        Me.rd1.Text = "进场车牌号:"
        Me.rd1.UseVisualStyleBackColor = True
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd2.Location = New System.Drawing.Point(264, 133)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(102, 18)
        Me.rd2.TabIndex = 77
        Me.rd2.Text = "进入车牌号:"
        Me.rd2.UseVisualStyleBackColor = True
        '
        'rd4
        '
        Me.rd4.AutoSize = True
        Me.rd4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd4.Location = New System.Drawing.Point(264, 220)
        Me.rd4.Name = "rd4"
        Me.rd4.Size = New System.Drawing.Size(88, 18)
        Me.rd4.TabIndex = 79
        Me.rd4.Text = "进入时间:"
        Me.rd4.UseVisualStyleBackColor = True
        '
        'rd3
        '
        Me.rd3.AutoSize = True
        Me.rd3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd3.Location = New System.Drawing.Point(264, 179)
        Me.rd3.Name = "rd3"
        Me.rd3.Size = New System.Drawing.Size(102, 18)
        Me.rd3.TabIndex = 78
        Me.rd3.Text = "离开车牌号:"
        Me.rd3.UseVisualStyleBackColor = True
        '
        'rd6
        '
        Me.rd6.AutoSize = True
        Me.rd6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd6.Location = New System.Drawing.Point(264, 310)
        Me.rd6.Name = "rd6"
        Me.rd6.Size = New System.Drawing.Size(88, 18)
        Me.rd6.TabIndex = 81
        Me.rd6.Text = "停车时间:"
        Me.rd6.UseVisualStyleBackColor = True
        '
        'rd5
        '
        Me.rd5.AutoSize = True
        Me.rd5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd5.Location = New System.Drawing.Point(264, 267)
        Me.rd5.Name = "rd5"
        Me.rd5.Size = New System.Drawing.Size(88, 18)
        Me.rd5.TabIndex = 80
        Me.rd5.Text = "离开时间:"
        Me.rd5.UseVisualStyleBackColor = True
        '
        'rd8
        '
        Me.rd8.AutoSize = True
        Me.rd8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd8.Location = New System.Drawing.Point(264, 399)
        Me.rd8.Name = "rd8"
        Me.rd8.Size = New System.Drawing.Size(88, 18)
        Me.rd8.TabIndex = 83
        Me.rd8.Text = "剩余车位:"
        Me.rd8.UseVisualStyleBackColor = True
        '
        'rd7
        '
        Me.rd7.AutoSize = True
        Me.rd7.Checked = True
        Me.rd7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd7.Location = New System.Drawing.Point(264, 352)
        Me.rd7.Name = "rd7"
        Me.rd7.Size = New System.Drawing.Size(88, 18)
        Me.rd7.TabIndex = 82
        Me.rd7.TabStop = True
        Me.rd7.Text = "收费金额:"
        Me.rd7.UseVisualStyleBackColor = True
        '
        'rd10
        '
        Me.rd10.AutoSize = True
        Me.rd10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd10.Location = New System.Drawing.Point(264, 483)
        Me.rd10.Name = "rd10"
        Me.rd10.Size = New System.Drawing.Size(88, 18)
        Me.rd10.TabIndex = 85
        Me.rd10.Text = "收费按钮:"
        Me.rd10.UseVisualStyleBackColor = True
        '
        'rd9
        '
        Me.rd9.AutoSize = True
        Me.rd9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd9.Location = New System.Drawing.Point(264, 442)
        Me.rd9.Name = "rd9"
        Me.rd9.Size = New System.Drawing.Size(74, 18)
        Me.rd9.TabIndex = 84
        Me.rd9.Text = "操作员:"
        Me.rd9.UseVisualStyleBackColor = True
        '
        'rd0
        '
        Me.rd0.AutoSize = True
        Me.rd0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd0.Location = New System.Drawing.Point(712, -4)
        Me.rd0.Name = "rd0"
        Me.rd0.Size = New System.Drawing.Size(53, 18)
        Me.rd0.TabIndex = 86
        Me.rd0.Text = "Main"
        Me.rd0.UseVisualStyleBackColor = True
        Me.rd0.Visible = False
        '
        'Labtxt
        '
        Me.Labtxt.AutoSize = True
        Me.Labtxt.Location = New System.Drawing.Point(525, 36)
        Me.Labtxt.Name = "Labtxt"
        Me.Labtxt.Size = New System.Drawing.Size(29, 12)
        Me.Labtxt.TabIndex = 87
        Me.Labtxt.Text = "text"
        '
        'Labzb
        '
        Me.Labzb.AutoSize = True
        Me.Labzb.Location = New System.Drawing.Point(549, 57)
        Me.Labzb.Name = "Labzb"
        Me.Labzb.Size = New System.Drawing.Size(35, 12)
        Me.Labzb.TabIndex = 88
        Me.Labzb.Text = "local"
        '
        'numb0
        '
        Me.numb0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb0.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.numb0.Location = New System.Drawing.Point(770, 89)
        Me.numb0.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb0.Name = "numb0"
        Me.numb0.Size = New System.Drawing.Size(63, 23)
        Me.numb0.TabIndex = 108
        '
        'numr0
        '
        Me.numr0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr0.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.numr0.Location = New System.Drawing.Point(684, 89)
        Me.numr0.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr0.Name = "numr0"
        Me.numr0.Size = New System.Drawing.Size(63, 23)
        Me.numr0.TabIndex = 107
        '
        'numb9
        '
        Me.numb9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb9.Location = New System.Drawing.Point(770, 477)
        Me.numb9.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb9.Name = "numb9"
        Me.numb9.Size = New System.Drawing.Size(63, 23)
        Me.numb9.TabIndex = 106
        '
        'numr9
        '
        Me.numr9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr9.Location = New System.Drawing.Point(684, 477)
        Me.numr9.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr9.Name = "numr9"
        Me.numr9.Size = New System.Drawing.Size(63, 23)
        Me.numr9.TabIndex = 105
        '
        'numb8
        '
        Me.numb8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb8.Location = New System.Drawing.Point(770, 437)
        Me.numb8.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb8.Name = "numb8"
        Me.numb8.Size = New System.Drawing.Size(63, 23)
        Me.numb8.TabIndex = 104
        '
        'numb7
        '
        Me.numb7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb7.Location = New System.Drawing.Point(770, 396)
        Me.numb7.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb7.Name = "numb7"
        Me.numb7.Size = New System.Drawing.Size(63, 23)
        Me.numb7.TabIndex = 103
        '
        'numb2
        '
        Me.numb2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb2.Location = New System.Drawing.Point(770, 173)
        Me.numb2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb2.Name = "numb2"
        Me.numb2.Size = New System.Drawing.Size(63, 23)
        Me.numb2.TabIndex = 102
        '
        'numb6
        '
        Me.numb6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb6.Location = New System.Drawing.Point(770, 351)
        Me.numb6.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb6.Name = "numb6"
        Me.numb6.Size = New System.Drawing.Size(63, 23)
        Me.numb6.TabIndex = 101
        '
        'numb5
        '
        Me.numb5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb5.Location = New System.Drawing.Point(770, 306)
        Me.numb5.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb5.Name = "numb5"
        Me.numb5.Size = New System.Drawing.Size(63, 23)
        Me.numb5.TabIndex = 100
        '
        'numb4
        '
        Me.numb4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb4.Location = New System.Drawing.Point(770, 262)
        Me.numb4.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb4.Name = "numb4"
        Me.numb4.Size = New System.Drawing.Size(63, 23)
        Me.numb4.TabIndex = 99
        '
        'numb3
        '
        Me.numb3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb3.Location = New System.Drawing.Point(770, 217)
        Me.numb3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb3.Name = "numb3"
        Me.numb3.Size = New System.Drawing.Size(63, 23)
        Me.numb3.TabIndex = 98
        '
        'numb1
        '
        Me.numb1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numb1.Location = New System.Drawing.Point(770, 128)
        Me.numb1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numb1.Name = "numb1"
        Me.numb1.Size = New System.Drawing.Size(63, 23)
        Me.numb1.TabIndex = 97
        '
        'numr8
        '
        Me.numr8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr8.Location = New System.Drawing.Point(684, 437)
        Me.numr8.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr8.Name = "numr8"
        Me.numr8.Size = New System.Drawing.Size(63, 23)
        Me.numr8.TabIndex = 96
        '
        'numr7
        '
        Me.numr7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr7.Location = New System.Drawing.Point(684, 396)
        Me.numr7.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr7.Name = "numr7"
        Me.numr7.Size = New System.Drawing.Size(63, 23)
        Me.numr7.TabIndex = 95
        '
        'numr2
        '
        Me.numr2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr2.Location = New System.Drawing.Point(684, 173)
        Me.numr2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr2.Name = "numr2"
        Me.numr2.Size = New System.Drawing.Size(63, 23)
        Me.numr2.TabIndex = 94
        '
        'numr6
        '
        Me.numr6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr6.Location = New System.Drawing.Point(684, 351)
        Me.numr6.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr6.Name = "numr6"
        Me.numr6.Size = New System.Drawing.Size(63, 23)
        Me.numr6.TabIndex = 93
        '
        'numr5
        '
        Me.numr5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr5.Location = New System.Drawing.Point(684, 306)
        Me.numr5.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr5.Name = "numr5"
        Me.numr5.Size = New System.Drawing.Size(63, 23)
        Me.numr5.TabIndex = 92
        '
        'numr4
        '
        Me.numr4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr4.Location = New System.Drawing.Point(684, 262)
        Me.numr4.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr4.Name = "numr4"
        Me.numr4.Size = New System.Drawing.Size(63, 23)
        Me.numr4.TabIndex = 91
        '
        'numr3
        '
        Me.numr3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr3.Location = New System.Drawing.Point(684, 217)
        Me.numr3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr3.Name = "numr3"
        Me.numr3.Size = New System.Drawing.Size(63, 23)
        Me.numr3.TabIndex = 90
        '
        'numr1
        '
        Me.numr1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numr1.Location = New System.Drawing.Point(684, 128)
        Me.numr1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numr1.Name = "numr1"
        Me.numr1.Size = New System.Drawing.Size(63, 23)
        Me.numr1.TabIndex = 89
        '
        'labcla
        '
        Me.labcla.AutoSize = True
        Me.labcla.Location = New System.Drawing.Point(460, 22)
        Me.labcla.Name = "labcla"
        Me.labcla.Size = New System.Drawing.Size(29, 12)
        Me.labcla.TabIndex = 109
        Me.labcla.Text = "text"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(689, 56)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(52, 22)
        Me.Button7.TabIndex = 110
        Me.Button7.Text = "Main"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'pcmd1
        '
        Me.pcmd1.Image = CType(resources.GetObject("pcmd1.Image"), System.Drawing.Image)
        Me.pcmd1.Location = New System.Drawing.Point(740, 15)
        Me.pcmd1.Name = "pcmd1"
        Me.pcmd1.Size = New System.Drawing.Size(29, 25)
        Me.pcmd1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pcmd1.TabIndex = 72
        Me.pcmd1.TabStop = False
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(850, 559)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.labcla)
        Me.Controls.Add(Me.numb0)
        Me.Controls.Add(Me.numr0)
        Me.Controls.Add(Me.numb9)
        Me.Controls.Add(Me.numr9)
        Me.Controls.Add(Me.numb8)
        Me.Controls.Add(Me.numb7)
        Me.Controls.Add(Me.numb2)
        Me.Controls.Add(Me.numb6)
        Me.Controls.Add(Me.numb5)
        Me.Controls.Add(Me.numb4)
        Me.Controls.Add(Me.numb3)
        Me.Controls.Add(Me.numb1)
        Me.Controls.Add(Me.numr8)
        Me.Controls.Add(Me.numr7)
        Me.Controls.Add(Me.numr2)
        Me.Controls.Add(Me.numr6)
        Me.Controls.Add(Me.numr5)
        Me.Controls.Add(Me.numr4)
        Me.Controls.Add(Me.numr3)
        Me.Controls.Add(Me.numr1)
        Me.Controls.Add(Me.Labzb)
        Me.Controls.Add(Me.Labtxt)
        Me.Controls.Add(Me.rd0)
        Me.Controls.Add(Me.rd10)
        Me.Controls.Add(Me.rd9)
        Me.Controls.Add(Me.rd8)
        Me.Controls.Add(Me.rd7)
        Me.Controls.Add(Me.rd6)
        Me.Controls.Add(Me.rd5)
        Me.Controls.Add(Me.rd4)
        Me.Controls.Add(Me.rd3)
        Me.Controls.Add(Me.rd2)
        Me.Controls.Add(Me.rd1)
        Me.Controls.Add(Me.lab1b)
        Me.Controls.Add(Me.label1a)
        Me.Controls.Add(Me.cmdqd)
        Me.Controls.Add(Me.pcmd1)
        Me.Controls.Add(Me.numy0)
        Me.Controls.Add(Me.numx0)
        Me.Controls.Add(Me.da0)
        Me.Controls.Add(Me.num0)
        Me.Controls.Add(Me.numy9)
        Me.Controls.Add(Me.numx9)
        Me.Controls.Add(Me.num9)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.numy8)
        Me.Controls.Add(Me.numy7)
        Me.Controls.Add(Me.numy2)
        Me.Controls.Add(Me.numy6)
        Me.Controls.Add(Me.numy5)
        Me.Controls.Add(Me.numy4)
        Me.Controls.Add(Me.numy3)
        Me.Controls.Add(Me.numy1)
        Me.Controls.Add(Me.numx8)
        Me.Controls.Add(Me.numx7)
        Me.Controls.Add(Me.numx2)
        Me.Controls.Add(Me.numx6)
        Me.Controls.Add(Me.numx5)
        Me.Controls.Add(Me.numx4)
        Me.Controls.Add(Me.numx3)
        Me.Controls.Add(Me.numx1)
        Me.Controls.Add(Me.labxy)
        Me.Controls.Add(Me.da8)
        Me.Controls.Add(Me.num8)
        Me.Controls.Add(Me.da7)
        Me.Controls.Add(Me.num7)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.da6)
        Me.Controls.Add(Me.da5)
        Me.Controls.Add(Me.da4)
        Me.Controls.Add(Me.da3)
        Me.Controls.Add(Me.da2)
        Me.Controls.Add(Me.da1)
        Me.Controls.Add(Me.num2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.num6)
        Me.Controls.Add(Me.num5)
        Me.Controls.Add(Me.num4)
        Me.Controls.Add(Me.num3)
        Me.Controls.Add(Me.num1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Txtbt)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "控件设置"
        CType(Me.num1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numy0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numx0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numr1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcmd1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txtbt As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents num1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents num2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents da1 As System.Windows.Forms.Label
    Friend WithEvents da2 As System.Windows.Forms.Label
    Friend WithEvents da4 As System.Windows.Forms.Label
    Friend WithEvents da3 As System.Windows.Forms.Label
    Friend WithEvents da6 As System.Windows.Forms.Label
    Friend WithEvents da5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents da7 As System.Windows.Forms.Label
    Friend WithEvents num7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents da8 As System.Windows.Forms.Label
    Friend WithEvents num8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents labxy As System.Windows.Forms.Label
    Friend WithEvents numy8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numy7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numy2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numy6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numy5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numy4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numy3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numy1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents numy9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents port1 As System.IO.Ports.SerialPort
    Friend WithEvents numy0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numx0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents da0 As System.Windows.Forms.Label
    Friend WithEvents num0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents pcmd1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents cmdqd As System.Windows.Forms.Button
    Friend WithEvents label1a As System.Windows.Forms.Label
    Friend WithEvents lab1b As System.Windows.Forms.Label
    Friend WithEvents rd1 As System.Windows.Forms.RadioButton
    Friend WithEvents rd2 As System.Windows.Forms.RadioButton
    Friend WithEvents rd4 As System.Windows.Forms.RadioButton
    Friend WithEvents rd3 As System.Windows.Forms.RadioButton
    Friend WithEvents rd6 As System.Windows.Forms.RadioButton
    Friend WithEvents rd5 As System.Windows.Forms.RadioButton
    Friend WithEvents rd8 As System.Windows.Forms.RadioButton
    Friend WithEvents rd7 As System.Windows.Forms.RadioButton
    Friend WithEvents rd10 As System.Windows.Forms.RadioButton
    Friend WithEvents rd9 As System.Windows.Forms.RadioButton
    Friend WithEvents rd0 As System.Windows.Forms.RadioButton
    Friend WithEvents Labtxt As System.Windows.Forms.Label
    Friend WithEvents Labzb As System.Windows.Forms.Label
    Friend WithEvents numb0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numb1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numr1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents labcla As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
End Class
