Public Class LogFileTests
    Private ReadOnly slog As String = PathAdd(Application.StartupPath, "led")

    Private Function ledform(ByVal c As FakeCenter, ParamArray keys() As String) As Form1
        IO.File.WriteAllLines(slog & Format(Now, "yyyy-MM-dd") & ".log", {
            "[INFO]10:15:30 Show LED text 您好苏AD12345停车2时5分需缴费15元已到账．",
            "[INFO]10:20:00 Show LED text 您好京B6789C停车35分需缴费0元已到账．"})
        Dim f As Form1 = c.newform({"METHOD=5", "LOGPATH=" & slog}.Concat(keys).ToArray)
        f.Timerfrwj.Enabled = False
        Return f
    End Function

    <Fact>
    Public Sub LedLogGivesNewestChargeAndSkipsZeroFees()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = ledform(c, "MTZERO=1")
            Dim arr() As String = CType(callp(f, "getsfinfo", 2, ""), String())
            Assert.Equal({"苏AD12345", "2时5分", "15", Format(Today, "yyyy-MM-dd") & " 08:10:30", Format(Today, "yyyy-MM-dd") & " 10:15:30"}, arr.Take(5).ToArray)
            Assert.Equal("苏AD12345", f.tcph.Text)
        End Using
        Using f As Form1 = ledform(c)
            Assert.Equal("京B6789C", CType(callp(f, "getsfinfo", 2, ""), String())(0))
        End Using
    End Sub

    <Fact>
    Public Sub DispenserLogGivesGunDurationAndFee()
        IO.File.WriteAllLines(slog & Format(Now, "yyyyMMdd") & ".txt", {"加油金额：15元", "【枪6：05867871】计费用时：2秒"})
        newini("METHOD=4", "LOGPATH=" & slog)
        Using f As New Form1
            f.Show()
            f.Timerfrwj.Enabled = False
            Dim arr() As String = CType(callp(f, "getsfinfo", 2, ""), String())
            Assert.Equal({"枪6：05867871", "2秒", "15"}, arr.Take(3).ToArray)
            Assert.Equal(2, DateDiff(DateInterval.Second, CDate(arr(3)), CDate(arr(4))))
        End Using
    End Sub

    <Fact>
    Public Sub ScannedCodePaysTheLoggedChargeOnce()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = ledform(c, "MTZERO=1", "FRONTSTR=QR")
            f.tbar.Text = "QR1111"
            callp(f, "takebar")
            f.tbar.Text = "QR1111"
            callp(f, "takebar")
            Assert.True(waitfor(Function() f.data1.Rows.Count > 0, 10000))
            Assert.Equal(1, c.count("<tccpay>K1,1111,,15,苏AD12345,"))
            Assert.True(waitfor(Function() Not CBool(getp(f, "bDealPay")), 10000))
            Assert.Equal(1, c.count("<tccpay>"))
        End Using
    End Sub
End Class
