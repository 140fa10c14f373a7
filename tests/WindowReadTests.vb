Public Class WindowReadTests
    <Fact>
    Public Sub Form3ListingIndicesReadPlateAndFeeAndTestPressesTheButton()
        newini("METHOD=1")
        Dim toll As New Form With {.Text = "收费窗口", .StartPosition = FormStartPosition.Manual, .Location = New Point(100, 50)}
        Dim pnl As New Panel With {.Dock = DockStyle.Fill}
        toll.Controls.Add(pnl)
        Dim npress As Integer = 0
        Dim cmdsf As New Button With {.Text = "收费"}
        AddHandler cmdsf.Click, Sub() npress += 1
        pnl.Controls.Add(cmdsf)
        For Each s As String In {"2026-12-14 12:00:00", "35", "京B6789C"}
            pnl.Controls.Add(New TextBox With {.Text = s})
        Next
        toll.Show()
        Using f3 As New Form3
            f3.Show()
            f3.Txtbt.Text = "收费窗口"
            f3.Button1.PerformClick()
            Dim items As List(Of String) = f3.ListBox1.Items.Cast(Of String).ToList
            Dim idx As Func(Of String, String) = Function(s) items.First(Function(x) x.Split(" "c)(3) = s).Split(" "c)(0)
            cIni.SetValue("GTWND", "NUM2", idx("京B6789C"))
            cIni.SetValue("GTWND", "NUM6", idx("35"))
            f3.num2.Value = CDec(idx("京B6789C")) : f3.num6.Value = CDec(idx("35")) : f3.num9.Value = CDec(idx("收费"))
            f3.Button3.PerformClick()
            Assert.Equal("35", f3.da6.Text)
            Assert.Equal(1, npress)
            Dim tb As Control = pnl.Controls(1)
            pnl.Controls.Remove(tb)
            f3.num0.Value = items.Count
            f3.Button1.PerformClick()
            f3.Button3.PerformClick()
            Assert.Equal("NN", f3.da0.Text)
            pnl.Controls.Add(tb) : pnl.Controls.SetChildIndex(tb, 1)
            f3.TextBox1.Text = "["
            f3.Button4.PerformClick()
        End Using
        Using f As New Form1
            f.Show()
            Dim arr() As String = CType(callp(f, "getsfinfo", 2, ""), String())
            Assert.Equal("京B6789C", arr(0))
            Assert.Equal("35", arr(2))
            Assert.Equal("35", f.tsfje.Text)
        End Using
        toll.Close()
    End Sub
End Class
