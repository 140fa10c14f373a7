Public Class PaymentTests
    Private ReadOnly srecord As String = PathAdd(Application.StartupPath, "zf" & Format(Now, "yyyyMMdd") & ".txt")

    Private Sub pay(ByVal f As Form1, ByVal scode As String, ByVal sfee As String)
        callp(f, "dealbarzf", scode, "京B6789C", "2026-12-14 10:00:00", "2026-12-14 12:00:00", "2时0分", sfee, 1)
    End Sub

    ''' <summary>Scans the code into 扫码 as the scanner types it and waits for the payment to end.</summary>
    Private Sub scan(ByVal f As Form1, ByVal c As FakeCenter, ByVal scode As String)
        Dim n As Integer = c.got.Count
        f.tbar.Text = scode
        waitfor(Function() c.got.Count > n)
        waitfor(Function() Not CBool(getp(f, "bDealPay")), 8000)
    End Sub

    <Fact>
    Public Sub TypedAmountOutlivesTheWatcherIsPaidAndTimer1LeavesTheNextCarItsFee()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using toll As New Form
            toll.Text = "收费窗口"
            toll.Controls.Add(New TextBox With {.Text = "京B6789C"})
            toll.Controls.Add(New TextBox With {.Text = "9"})
            toll.Show()
            Using f As Form1 = c.newform("METHOD=1", "PROGTXT=收费窗口", "[GTWND]", "NUM2=1", "NUM6=2")
                f.tsfje.Focus()
                f.tsfje.Text = "7"
                callp(f, "Timerwin_Tick", Nothing, Nothing)
                Assert.Equal("7", f.tsfje.Text)
                callp(f, "tsfje_KeyDown", f.tsfje, New KeyEventArgs(Keys.Enter))
                scan(f, c, "1111")
                Assert.Equal(1, c.count("<tccpay>K1,1111,,7,"))
                callp(f, "Timer1_Tick", Nothing, Nothing)
                toll.Controls(1).Text = "6"
                scan(f, c, "1111")
                Assert.Equal(1, c.count("<tccpay>K1,1111,,6,"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PaidScanAddsItsRowAndRecord()
        If IO.File.Exists(srecord) Then IO.File.Delete(srecord)
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform()
            pay(f, "1111", "15")
            Assert.Equal(1, c.count("<tccpay>K1,1111,"))
            Assert.Equal(1, f.data1.Rows.Count)
            Assert.Equal("微信支付", f.data1.Rows(0).Cells("zffs").Value)
            Assert.Equal("15", f.txtwx.Text)
            Assert.True(waitfor(Function() f.labsj.Text.EndsWith(",paySuccess,15,微信支付</tccpay>" & vbCrLf, StringComparison.Ordinal)))
            Assert.Matches("\t京B6789C\t2026-12-14 10:00:00\t2026-12-14 12:00:00\t2时0分\t15\t微信支付", IO.File.ReadAllText(srecord))
        End Using
    End Sub

    <Fact>
    Public Sub DeclinedCodeAddsNoneAndShowsWhy()
        If IO.File.Exists(srecord) Then IO.File.Delete(srecord)
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform()
            pay(f, "2222", "15")
            Assert.Equal(1, c.count("<tccpay>"))
            Assert.Equal(0, f.data1.Rows.Count)
            Assert.Contains("余额不足", f.labts.Text)
            Assert.False(IO.File.Exists(srecord))
        End Using
    End Sub

    <Fact>
    Public Sub FeeOutsideLimitsOrAlreadyPaidIsNotSent()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform("LTHFEE=5", "MTHFEE=100")
            pay(f, "1111", "3")
            pay(f, "1111", "200")
            pay(f, "1111", "abc")
            Assert.Equal(0, c.count("<tccpay>"))
            pay(f, "1111", "15")
            pay(f, "1111", "15")
            Assert.Equal(1, c.count("<tccpay>"))
            Assert.Contains("已支付", f.labts.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GoodsAmountIsPaidByTradepayAndPollsPayNothing()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform("PAYTYPE=1")
            f.comsp.Text = "饮料"
            callp(f, "getsfinfo", 2, "")
            f.tsfje.Text = "9.5"
            callp(f, "tsfje_KeyDown", f.tsfje, New KeyEventArgs(Keys.Enter))
            callp(f, "getsfinfo", 0, "1111")
            Assert.Equal(1, c.count("<tradepay>"))
            Assert.Equal(1, c.count("<tradepay>K1,1111,,9.5,"))
            Assert.Equal("9.5", f.data2.Rows(0).Cells("SFJE2").Value)
        End Using
    End Sub

    <Fact>
    Public Sub GoodsAmountReadByTheStartHotkeyIsPaidByTheScan()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform("PAYTYPE=1"), toll As Form = newtoll(New String() {"15"}, False)
            saveitem(toll, 0, 6)
            getsysini()
            callp(f, "WndProc", Message.Create(f.Handle, &H312, New IntPtr(1), IntPtr.Zero))
            Assert.Equal("15", f.tsfje.Text)
            scan(f, c, "1111")
            Assert.Equal(1, c.count("<tradepay>K1,1111,,15,"))
        End Using
    End Sub
End Class
