''' <summary>The receipt printer's port (BASESET/PRNCOMM), opened by Form2's 设置.</summary>
Public Class Form5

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
