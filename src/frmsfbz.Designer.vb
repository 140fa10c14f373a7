<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsfbz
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.nummf = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.numfd = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.rd1 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.nummc = New System.Windows.Forms.NumericUpDown
        Me.rd2 = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.numsjje = New System.Windows.Forms.NumericUpDown
        Me.rd3 = New System.Windows.Forms.RadioButton
        Me.ksrq = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.jsrq = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.comfs2 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.numzje2 = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.numzje1 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.numzsj1 = New System.Windows.Forms.NumericUpDown
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkyxq = New System.Windows.Forms.CheckBox
        Me.comfs1 = New System.Windows.Forms.ComboBox
        CType(Me.nummf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numfd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nummc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numsjje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numzje2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numzje1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numzsj1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "免费时间:"
        '
        'nummf
        '
        Me.nummf.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nummf.Location = New System.Drawing.Point(114, 28)
        Me.nummf.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nummf.Name = "nummf"
        Me.nummf.Size = New System.Drawing.Size(65, 26)
        Me.nummf.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(185, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 108
        Me.Label2.Text = "分钟"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(458, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "元"
        '
        'numfd
        '
        Me.numfd.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numfd.Location = New System.Drawing.Point(387, 28)
        Me.numfd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numfd.Name = "numfd"
        Me.numfd.Size = New System.Drawing.Size(65, 26)
        Me.numfd.TabIndex = 110
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(306, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "每日封顶:"
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd1.Location = New System.Drawing.Point(36, 92)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(130, 20)
        Me.rd1.TabIndex = 112
        Me.rd1.Text = "按次收费,每次"
        Me.rd1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(237, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "元"
        '
        'nummc
        '
        Me.nummc.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nummc.Location = New System.Drawing.Point(166, 88)
        Me.nummc.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nummc.Name = "nummc"
        Me.nummc.Size = New System.Drawing.Size(65, 26)
        Me.nummc.TabIndex = 113
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd2.Location = New System.Drawing.Point(36, 149)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(130, 20)
        Me.rd2.TabIndex = 115
        Me.rd2.Text = "按时间收费,每"
        Me.rd2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(347, 149)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "元"
        '
        'numsjje
        '
        Me.numsjje.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numsjje.Location = New System.Drawing.Point(276, 144)
        Me.numsjje.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numsjje.Name = "numsjje"
        Me.numsjje.Size = New System.Drawing.Size(65, 26)
        Me.numsjje.TabIndex = 118
        '
        'rd3
        '
        Me.rd3.AutoSize = True
        Me.rd3.Checked = True
        Me.rd3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rd3.Location = New System.Drawing.Point(36, 216)
        Me.rd3.Name = "rd3"
        Me.rd3.Size = New System.Drawing.Size(14, 13)
        Me.rd3.TabIndex = 120
        Me.rd3.TabStop = True
        Me.rd3.UseVisualStyleBackColor = True
        '
        'ksrq
        '
        Me.ksrq.Enabled = False
        Me.ksrq.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ksrq.Location = New System.Drawing.Point(109, 369)
        Me.ksrq.Name = "ksrq"
        Me.ksrq.Size = New System.Drawing.Size(158, 26)
        Me.ksrq.TabIndex = 122
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(279, 375)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 123
        Me.Label9.Text = "到"
        '
        'jsrq
        '
        Me.jsrq.Enabled = False
        Me.jsrq.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.jsrq.Location = New System.Drawing.Point(309, 369)
        Me.jsrq.Name = "jsrq"
        Me.jsrq.Size = New System.Drawing.Size(158, 26)
        Me.jsrq.TabIndex = 124
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.comfs2)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.numzje2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.numzje1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.numzsj1)
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(56, 216)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(315, 126)
        Me.GroupBox1.TabIndex = 125
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "指定规则"
        '
        'comfs2
        '
        Me.comfs2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comfs2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comfs2.FormattingEnabled = True
        Me.comfs2.Items.AddRange(New Object() {"小时", "总计", "半小时"})
        Me.comfs2.Location = New System.Drawing.Point(49, 71)
        Me.comfs2.Name = "comfs2"
        Me.comfs2.Size = New System.Drawing.Size(95, 24)
        Me.comfs2.TabIndex = 130
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 16)
        Me.Label13.TabIndex = 129
        Me.Label13.Text = "后每"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(231, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 16)
        Me.Label14.TabIndex = 128
        Me.Label14.Text = "元"
        '
        'numzje2
        '
        Me.numzje2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numzje2.Location = New System.Drawing.Point(160, 71)
        Me.numzje2.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numzje2.Name = "numzje2"
        Me.numzje2.Size = New System.Drawing.Size(65, 26)
        Me.numzje2.TabIndex = 127
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(17, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 124
        Me.Label12.Text = "前"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(230, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 16)
        Me.Label10.TabIndex = 123
        Me.Label10.Text = "元"
        '
        'numzje1
        '
        Me.numzje1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numzje1.Location = New System.Drawing.Point(159, 26)
        Me.numzje1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numzje1.Name = "numzje1"
        Me.numzje1.Size = New System.Drawing.Size(65, 26)
        Me.numzje1.TabIndex = 122
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(120, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 16)
        Me.Label11.TabIndex = 121
        Me.Label11.Text = "分钟"
        '
        'numzsj1
        '
        Me.numzsj1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.numzsj1.Location = New System.Drawing.Point(49, 27)
        Me.numzsj1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numzsj1.Name = "numzsj1"
        Me.numzsj1.Size = New System.Drawing.Size(65, 26)
        Me.numzsj1.TabIndex = 120
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(555, 340)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 33)
        Me.Button2.TabIndex = 127
        Me.Button2.Text = "关闭"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(555, 288)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 33)
        Me.Button1.TabIndex = 126
        Me.Button1.Text = "保存"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkyxq
        '
        Me.chkyxq.AutoSize = True
        Me.chkyxq.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkyxq.Location = New System.Drawing.Point(23, 372)
        Me.chkyxq.Name = "chkyxq"
        Me.chkyxq.Size = New System.Drawing.Size(83, 20)
        Me.chkyxq.TabIndex = 128
        Me.chkyxq.Text = "有效期:"
        Me.chkyxq.UseVisualStyleBackColor = True
        '
        'comfs1
        '
        Me.comfs1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comfs1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comfs1.FormattingEnabled = True
        Me.comfs1.Items.AddRange(New Object() {"小时", "总计", "半小时"})
        Me.comfs1.Location = New System.Drawing.Point(166, 147)
        Me.comfs1.Name = "comfs1"
        Me.comfs1.Size = New System.Drawing.Size(95, 24)
        Me.comfs1.TabIndex = 129
        '
        'frmsfbz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(663, 418)
        Me.Controls.Add(Me.comfs1)
        Me.Controls.Add(Me.chkyxq)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.jsrq)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ksrq)
        Me.Controls.Add(Me.rd3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.numsjje)
        Me.Controls.Add(Me.rd2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nummc)
        Me.Controls.Add(Me.rd1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.numfd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nummf)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsfbz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "停车场收费标准"
        CType(Me.nummf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numfd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nummc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numsjje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numzje2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numzje1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numzsj1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nummf As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numfd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rd1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nummc As System.Windows.Forms.NumericUpDown
    Friend WithEvents rd2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents numsjje As System.Windows.Forms.NumericUpDown
    Friend WithEvents rd3 As System.Windows.Forms.RadioButton
    Friend WithEvents ksrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents jsrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents numzje1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents numzsj1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents numzje2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkyxq As System.Windows.Forms.CheckBox
    Friend WithEvents comfs1 As System.Windows.Forms.ComboBox
    Friend WithEvents comfs2 As System.Windows.Forms.ComboBox
End Class
