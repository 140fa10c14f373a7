Public Class RefundCouponPhoneTests
    ''' <summary>Answers the first message box that opens with the button of that caption.</summary>
    Private Sub answerbox(ByVal sbutton As String)
        Dim box As Form = Nothing
        Assert.True(waitfor(Function()
                                box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType.Name.Contains("MessageBox"))
                                Return box IsNot Nothing
                            End Function, 20000))
        box.Invoke(New Action(Sub() box.Controls.OfType(Of Button).First(Function(b) b.Text = sbutton).PerformClick()))
        waitfor(Function() Not Application.OpenForms.Cast(Of Form).Contains(box))
    End Sub

    <Fact>
    Public Sub RefundOfAPaidOrderSucceedsOnce()
        Dim port As Integer = CType(newcenter().LocalEndpoint, Net.IPEndPoint).Port + 1
        Dim http As New Net.HttpListener
        http.Prefixes.Add("http://127.0.0.1:" & port & "/")
        http.Start()
        Dim nrefunded As Integer = 0
        Dim th As New Threading.Thread(Sub()
                                           Do
                                               Dim ctx As Net.HttpListenerContext = http.GetContext()
                                               Dim sbody As String = New IO.StreamReader(ctx.Request.InputStream).ReadToEnd
                                               Dim sret As String = "{""code"":""100002"",""message"":""签名错误""}"
                                               If ctx.Request.Headers("sign") = md5hex(sbody & "K1") And ctx.Request.Url.AbsolutePath = "/pay/mobile-refund" And sbody.Contains("""refund_trade_no"":""R123456789""") Then
                                                   nrefunded += 1
                                                   sret = If(nrefunded = 1, "{""code"":""000000"",""message"":""ok"",""refund_status"":1,""order_number"":""O1-refund""}", "{""code"":""100001"",""message"":""已退款""}")
                                               End If
                                               Dim b() As Byte = Text.Encoding.UTF8.GetBytes(sret)
                                               ctx.Response.OutputStream.Write(b, 0, b.Length)
                                               ctx.Response.Close()
                                           Loop
                                       End Sub)
        th.IsBackground = True
        th.Start()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform("PAYURL=http://127.0.0.1:" & port & "/")
            dBackFee = 15 : iScanWndType = 2
            f.dealbackfee("R123456789")
            Assert.Equal("退款成功", f.labts.Text)
            dBackFee = 15 : iScanWndType = 2
            f.dealbackfee("R123456789")
            Assert.Contains("已退款", f.labts.Text)
            Assert.Equal(2, nrefunded)
        End Using
        http.Stop()
    End Sub

    <Fact>
    Public Sub CouponChecksIsUsedThenReadsAsUsed()
        Dim bused As Boolean = False
        Dim c As New FakeCenter(Function(m)
                                    Dim f() As String = m.Split(","c)
                                    If Not m.StartsWith("<chkcoupon>") Then Return FakeCenter.payanswer(m)
                                    Dim sret As String = If(f(2) <> "DZQ12345" Or bused, "no,spent", If(f(1) = "use", "no,use", "yes,5"))
                                    If f(1) = "use" Then bused = True
                                    Return "<chkcoupon>" & f(3).Split("<"c)(0) & "," & sret & "</chkcoupon>"
                                End Function)
        Using f As Form1 = c.newform()
            f.TextBox1.Text = "DZQ12345"
            callp(f, "Button8_Click", f.Button8, EventArgs.Empty)
            answerbox("Yes")
            answerbox("OK")
            Assert.True(waitfor(Function() f.labts.Text = "电子券支付金额:5成功！"))
            Assert.True(bused)
            Assert.True(waitfor(Function() iScanWndType = 0, 5000))
            callp(f, "Button8_Click", f.Button8, EventArgs.Empty)
            Assert.True(waitfor(Function() f.labts.Text = "电子券已失效或已使用", 10000))
        End Using
    End Sub

    <Fact>
    Public Sub PhoneNoticeAddsOneRowHoweverOftenRepeated()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform()
            For i As Integer = 1 To 3
                sendmsg(c.stm, "<phonepay>2,京B6789C,12</phonepay>" & vbCrLf)
                waitfor(Function() False, 1500)
            Next
            Assert.Equal(1, f.data1.Rows.Count)
            Assert.Equal("手机支付", f.data1.Rows(0).Cells("zffs").Value)
            Assert.Equal("京B6789C", f.data1.Rows(0).Cells("cph").Value)
        End Using
    End Sub
End Class
