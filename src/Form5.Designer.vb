<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.tprncomm = New System.Windows.Forms.TextBox
        Me.cmdok = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "打印端口:"
        '
        'tprncomm
        '
        Me.tprncomm.Location = New System.Drawing.Point(96, 16)
        Me.tprncomm.Name = "tprncomm"
        Me.tprncomm.Size = New System.Drawing.Size(140, 21)
        Me.tprncomm.TabIndex = 1
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(40, 56)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(80, 28)
        Me.cmdok.TabIndex = 2
        Me.cmdok.Text = "确定"
        '
        'cmdclose
        '
        Me.cmdclose.Location = New System.Drawing.Point(140, 56)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(80, 28)
        Me.cmdclose.TabIndex = 3
        Me.cmdclose.Text = "关闭"
        '
        'Form5
        '
        Me.CancelButton = Me.cmdclose
        Me.ClientSize = New System.Drawing.Size(260, 100)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tprncomm)
        Me.Controls.Add(Me.cmdok)
        Me.Controls.Add(Me.cmdclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "打印机设置"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tprncomm As System.Windows.Forms.TextBox
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
