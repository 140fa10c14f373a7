''' <summary>The receipt printer's port (BASESET/PRNCOMM), opened by Form2's 设置.</summary>
Public Class Form5
    Inherits System.Windows.Forms.Form

    Friend WithEvents tprncomm As New TextBox With {.Location = New Point(96, 16), .Size = New Size(140, 21)}
    Friend WithEvents cmdok As New Button With {.Text = "确定", .Location = New Point(40, 56), .Size = New Size(80, 28)}
    Friend WithEvents cmdclose As New Button With {.Text = "关闭", .Location = New Point(140, 56), .Size = New Size(80, 28)}

    Public Sub New()
        Text = "打印机设置"
        ClientSize = New Size(260, 100)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(New Label With {.Text = "打印端口:", .Location = New Point(16, 19), .AutoSize = True})
        Controls.AddRange(New Control() {tprncomm, cmdok, cmdclose})
        CancelButton = cmdclose
    End Sub

    Private Sub Form5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        tprncomm.Text = cIni.GetValue("BASESET", "PRNCOMM", "com1")
    End Sub

    Private Sub cmdok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdok.Click
        cIni.SetValue("BASESET", "PRNCOMM", Trim(tprncomm.Text))
    End Sub

    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Close()
    End Sub
End Class
