Public Class QueryTests
    <Fact>
    Public Sub QueryKeepsOneDayAndOneClerkWithTotals()
        Dim sday As String = PathAdd(Application.StartupPath, "zf" & Format(Now, "yyyyMMdd") & ".txt")
        Dim sprev As String = PathAdd(Application.StartupPath, "zf" & Format(Now.AddDays(-1), "yyyyMMdd") & ".txt")
        If IO.File.Exists(sday) Then IO.File.Delete(sday)
        IO.File.WriteAllText(sprev, String.Join(vbTab, Format(Now.AddDays(-1), "yyyy-MM-dd HH:mm:ss"), "京A0", "", "", "", "20", "微信支付", "张三", "", "", "") & vbCrLf)
        newini()
        cIni.SetValue("OPLIST", "N01", "张三") : cIni.SetValue("OPLIST", "N02", "李四")
        Using f As New Form1
            f.Show()
            For Each r As Object() In {New Object() {0, "15", "微信支付", "京A1"}, New Object() {0, "5", "支付宝支付", "京A2"}, New Object() {1, "8", "微信支付", "京A3"}}
                f.comczy.SelectedIndex = CInt(r(0))
                callp(f, "dotcczfend", r(1), r(2), r(3), "", Format(Now, "yyyy-MM-dd HH:mm:ss"), "", 1, "0")
            Next
            f.kssj1.Text = Format(Today, "yyyy-MM-dd HH:mm:ss") : f.jssj1.Text = Format(Now.AddMinutes(1), "yyyy-MM-dd HH:mm:ss")
            f.comczy.SelectedIndex = 0
            f.cmdcx.PerformClick()
            Assert.Equal({"京A1", "京A2"}, f.data1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells("cph").Value)).ToArray)
            Assert.Equal("15", f.txtwx.Text)
            Assert.Equal("5", f.txtzfb.Text)
            f.kssj1.Text = "2026-13-45"
            f.cmdcx.PerformClick()
            Assert.Equal(0, f.data1.Rows.Count)
            Assert.Equal("查询时间格式错误", f.labts.Text)
        End Using
    End Sub
End Class
