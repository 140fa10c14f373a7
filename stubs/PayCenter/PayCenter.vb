' STAND-IN for the pay center, which cannot be had here. A console program that speaks the
' program's TCP protocol (one message per write, the tag at offset 0, the order id in the comma
' field the program waits on), answers the logon, takes payments from its own pay codes, keeps
' a ledger, answers queries and e-coupons, serves the refund platform over HTTP and logs all it
' receives. Typed on its console: getfee | phonepay USER,PLATE,FEE | send RAW | update FILE |
' ledger | quit. update sends FILE as a relay sends a program update (BBEGIN, DAT chunks, BEND);
' over HTTP it also serves the files of its folder by name (GET /NAME).
' Files in its folder (the second argument, default the current one):
'   paycodes.txt  CODE=BALANCE     a code starting 1 pays as 微信支付, any other as 支付宝支付
'   coupons.txt   CODE=AMOUNT      a used coupon gets ",used" appended
'   ledger.txt    ORDERID,CODE,FEE,METHOD,NAME,TIME,REFUNDED   (written by it)
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions

Module PayCenter
    Private sdir As String = ".", iport As Integer = 8095
    Private ReadOnly clients As New List(Of NetworkStream)
    Private ReadOnly appkeys As New List(Of String)
    Private ReadOnly lk As New Object
    Private ReadOnly utf8 As New UTF8Encoding(False)

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then iport = CInt(args(0))
        If args.Length > 1 Then sdir = args(1)
        Dim lsn As New TcpListener(IPAddress.Loopback, iport)
        lsn.Start()
        Dim http As New HttpListener
        http.Prefixes.Add("http://127.0.0.1:" & (iport + 1) & "/")
        http.Start()
        startthread(Sub()
                        Do
                            Dim cli As TcpClient = lsn.AcceptTcpClient()
                            startthread(Sub() clientloop(cli))
                        Loop
                    End Sub)
        startthread(Sub()
                        Do
                            Dim ctx As HttpListenerContext = http.GetContext()
                            startthread(Sub() serverefund(ctx))
                        Loop
                    End Sub)
        logit("pay center on 127.0.0.1:" & iport & ", refunds on http://127.0.0.1:" & (iport + 1) & "/, files in " & IO.Path.GetFullPath(sdir))
        Do
            Dim sline As String = Console.ReadLine()
            If sline Is Nothing Then
                Threading.Thread.Sleep(Threading.Timeout.Infinite)
            End If
            sline = sline.Trim
            If sline = "quit" Then Exit Do
            If sline = "getfee" Then
                push("<getfee></getfee>" & vbCrLf)
            ElseIf sline.StartsWith("phonepay ") Then
                push("<phonepay>" & sline.Substring(9).Trim & "</phonepay>" & vbCrLf)
            ElseIf sline.StartsWith("send ") Then
                push(sline.Substring(5))
            ElseIf sline.StartsWith("update ") Then
                Dim b() As Byte = IO.File.ReadAllBytes(IO.Path.Combine(sdir, sline.Substring(7).Trim))
                push("BBEGIN")
                For i As Integer = 0 To b.Length - 1 Step 1000
                    Dim n As Integer = Math.Min(1000, b.Length - i)
                    pushbytes(Encoding.ASCII.GetBytes("DAT" & n.ToString("0000")).Concat(b.Skip(i).Take(n)).ToArray)
                Next
                push("BEND")
            ElseIf sline = "ledger" Then
                For Each l As String In readlines("ledger.txt")
                    Console.WriteLine(l)
                Next
            End If
        Loop
        Environment.Exit(0)
    End Sub

    Private Sub startthread(ByVal sub1 As Threading.ThreadStart)
        Dim th As New Threading.Thread(sub1)
        th.IsBackground = True
        th.Start()
    End Sub

    Private Sub logit(ByVal s As String)
        Dim sl As String = Format(Now, "HH:mm:ss") & " " & s
        SyncLock lk
            Console.WriteLine(sl)
            IO.File.AppendAllText(IO.Path.Combine(sdir, "paycenter.log"), sl & vbLf)
        End SyncLock
    End Sub

    Private Sub push(ByVal smsg As String)
        SyncLock clients
            For Each stm As NetworkStream In clients.ToArray
                Try
                    send(stm, smsg)
                Catch ex As Exception
                    clients.Remove(stm)
                End Try
            Next
        End SyncLock
        logit("pushed to " & clients.Count & ": " & smsg.Trim)
    End Sub

    Private Sub pushbytes(ByVal b() As Byte)
        SyncLock clients
            For Each stm As NetworkStream In clients.ToArray
                stm.Write(b, 0, b.Length)
            Next
        End SyncLock
        Threading.Thread.Sleep(100)
    End Sub

    Private Sub send(ByVal stm As NetworkStream, ByVal smsg As String)
        Dim b() As Byte = Encoding.UTF8.GetBytes(smsg)
        stm.Write(b, 0, b.Length)
        Threading.Thread.Sleep(30)
    End Sub

    Private Sub clientloop(ByVal cli As TcpClient)
        Dim stm As NetworkStream = cli.GetStream()
        SyncLock clients
            clients.Add(stm)
        End SyncLock
        logit("client " & cli.Client.RemoteEndPoint.ToString & " connected")
        Dim b(4095) As Byte
        Try
            Do
                Dim n As Integer = stm.Read(b, 0, b.Length)
                If n <= 0 Then Exit Do
                For Each smsg As String In Encoding.UTF8.GetString(b, 0, n).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                    logit("recv: " & smsg)
                    Dim sret As String = answer(smsg)
                    If sret <> "" Then
                        send(stm, sret & vbCrLf)
                        logit("sent: " & sret)
                    End If
                Next
            Loop
        Catch ex As Exception
        End Try
        SyncLock clients
            clients.Remove(stm)
        End SyncLock
        logit("client disconnected")
    End Sub

    Private Function field(ByVal f() As String, ByVal i As Integer) As String
        If i >= f.Length Then Return ""
        Dim s As String = f(i)
        If s.IndexOf("<") >= 0 Then s = s.Substring(0, s.IndexOf("<"))
        Return s.Trim
    End Function

    ''' <summary>The reply to one message from the program, or "" for none.</summary>
    Function answer(ByVal smsg As String) As String
        Dim f() As String = smsg.Split(","c)
        Dim stag As String = Regex.Match(smsg, "^<(\w+)>").Groups(1).Value
        SyncLock lk
            Select Case stag
                Case "logon_sucess"
                    Dim skey As String = f(0).Substring(14)
                    If Not appkeys.Contains(skey) Then appkeys.Add(skey)
                    Return "<logon_sucess>" & skey & ",ok</logon_sucess>"
                Case "tccpay"
                    Return "<tccpay>" & pay(field(f, 11), field(f, 1), field(f, 3), field(f, 4)) & "</tccpay>"
                Case "tradepay"
                    Return "<tradepay>" & pay(field(f, 5), field(f, 1), field(f, 3), field(f, 4)) & "</tradepay>"
                Case "payquery", "traquery"
                    Dim sid As String = field(f, If(stag = "payquery", 5, 2))
                    Dim l() As String = findorder(sid)
                    If l Is Nothing Then Return "<" & stag & ">" & sid & ",PayFail,无此订单</" & stag & ">"
                    Return "<" & stag & ">" & sid & ",paySuccess," & l(2) & "," & l(3) & "</" & stag & ">"
                Case "chkcoupon"
                    Return "<chkcoupon>" & field(f, 3) & "," & coupon(field(f, 1), field(f, 2)) & "</chkcoupon>"
                Case "tccincar"
                    Return "<tccincar>" & field(f, 8) & ",ok</tccincar>"
                Case "tccoutcar"
                    Return "<tccoutcar>" & field(f, 13) & ",ok</tccoutcar>"
            End Select
        End SyncLock
        Return ""
    End Function

    Private Function readlines(ByVal sname As String) As List(Of String)
        Dim sf As String = IO.Path.Combine(sdir, sname)
        If Not IO.File.Exists(sf) Then Return New List(Of String)
        Return IO.File.ReadAllLines(sf, utf8).Where(Function(l) l.Trim <> "").ToList
    End Function

    Private Sub writelines(ByVal sname As String, ByVal lines As List(Of String))
        IO.File.WriteAllLines(IO.Path.Combine(sdir, sname), lines, utf8)
    End Sub

    Private Function findorder(ByVal sid As String) As String()
        For Each l As String In readlines("ledger.txt")
            If l.Split(","c)(0) = sid Then Return l.Split(","c)
        Next
        Return Nothing
    End Function

    ''' <summary>Charges fee to the pay code: "id,paySuccess,fee,method" or "id,PayFail,reason".</summary>
    Private Function pay(ByVal sid As String, ByVal scode As String, ByVal sfee As String, ByVal sname As String) As String
        Dim l() As String = findorder(sid)
        If l IsNot Nothing Then Return sid & ",paySuccess," & l(2) & "," & l(3)
        Dim dfee As Decimal
        If Not Decimal.TryParse(sfee, dfee) OrElse dfee <= 0 Then Return sid & ",PayFail,金额错误"
        Dim codes As List(Of String) = readlines("paycodes.txt")
        Dim i As Integer = codes.FindIndex(Function(c) c.Split("="c)(0).Trim = scode)
        If i < 0 Then Return sid & ",PayFail,付款码无效"
        Dim dbal As Decimal = CDec(codes(i).Split("="c)(1))
        If dbal < dfee Then Return sid & ",PayFail,余额不足"
        codes(i) = scode & "=" & (dbal - dfee).ToString
        writelines("paycodes.txt", codes)
        Dim smethod As String = If(scode.StartsWith("1"), "微信支付", "支付宝支付")
        IO.File.AppendAllText(IO.Path.Combine(sdir, "ledger.txt"), String.Join(",", sid, scode, dfee.ToString, smethod, sname, Format(Now, "yyyy-MM-dd HH:mm:ss"), "0") & vbLf, utf8)
        Return sid & ",paySuccess," & dfee.ToString & "," & smethod
    End Function

    ''' <summary>check: "yes,AMOUNT" or "no,…"; use: "no,use" once it is spent, else "fail,…".</summary>
    Private Function coupon(ByVal sop As String, ByVal scode As String) As String
        Dim lines As List(Of String) = readlines("coupons.txt")
        Dim i As Integer = lines.FindIndex(Function(c) c.Split("="c)(0).Trim = scode)
        If i < 0 Then Return If(sop = "use", "fail,invalid", "no,invalid")
        Dim v() As String = lines(i).Split("="c)(1).Split(","c)
        If v.Length > 1 Then Return If(sop = "use", "fail,spent", "no,spent")
        If sop <> "use" Then Return "yes," & v(0)
        lines(i) = lines(i) & ",used"
        writelines("coupons.txt", lines)
        Return "no,use," & v(0)
    End Function

    Private Function jsonval(ByVal sjson As String, ByVal skey As String) As String
        Return Regex.Match(sjson, """" & skey & """\s*:\s*""?([^"",}]*)").Groups(1).Value
    End Function

    Private Function md5hex(ByVal s As String) As String
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Return String.Concat(md5.ComputeHash(Encoding.UTF8.GetBytes(s)).Select(Function(x) x.ToString("X2")))
        End Using
    End Function

    ''' <summary>pay/mobile-refund and order/refund-query, signed with a merchant key that logged on.</summary>
    Private Sub serverefund(ByVal ctx As HttpListenerContext)
        If ctx.Request.HttpMethod = "GET" Then
            Dim sf As String = IO.Path.Combine(sdir, IO.Path.GetFileName(ctx.Request.Url.AbsolutePath))
            logit("http GET " & sf)
            If IO.File.Exists(sf) Then
                Dim bf() As Byte = IO.File.ReadAllBytes(sf)
                ctx.Response.OutputStream.Write(bf, 0, bf.Length)
            Else
                ctx.Response.StatusCode = 404
            End If
            ctx.Response.Close()
            Return
        End If
        Dim sbody As String
        Using rd As New IO.StreamReader(ctx.Request.InputStream, utf8)
            sbody = rd.ReadToEnd
        End Using
        logit("http " & ctx.Request.Url.AbsolutePath & " " & sbody)
        Dim sret As String
        SyncLock lk
            If Not appkeys.Any(Function(k) md5hex(sbody & k) = ctx.Request.Headers("sign")) Then
                sret = "{""code"":""100002"",""message"":""签名错误""}"
            ElseIf ctx.Request.Url.AbsolutePath.EndsWith("pay/mobile-refund") Then
                sret = refund(jsonval(sbody, "refund_trade_no"), jsonval(sbody, "refund_money"))
            ElseIf ctx.Request.Url.AbsolutePath.EndsWith("order/refund-query") Then
                Dim l() As String = findorder(jsonval(sbody, "order_number").Replace("-refund", ""))
                If l Is Nothing Then
                    sret = "{""code"":""100003"",""message"":""无此订单""}"
                Else
                    sret = "{""code"":""000000"",""message"":""ok"",""refund_status"":" & l(6) & "}"
                End If
            Else
                sret = "{""code"":""100004"",""message"":""无此接口""}"
            End If
        End SyncLock
        logit("http reply " & sret)
        Dim b() As Byte = Encoding.UTF8.GetBytes(sret)
        ctx.Response.ContentType = "application/json"
        ctx.Response.OutputStream.Write(b, 0, b.Length)
        ctx.Response.Close()
    End Sub

    ''' <summary>Refunds the newest unrefunded payment made with the code, once, no more than was paid.</summary>
    Private Function refund(ByVal scode As String, ByVal smoney As String) As String
        Dim lines As List(Of String) = readlines("ledger.txt")
        Dim i As Integer = lines.FindLastIndex(Function(l) l.Split(","c)(1) = scode AndAlso l.Split(","c)(6) = "0")
        If i < 0 Then Return "{""code"":""100001"",""message"":""无可退款的订单""}"
        Dim l1() As String = lines(i).Split(","c)
        Dim dmoney As Decimal
        If Not Decimal.TryParse(smoney, dmoney) OrElse dmoney <= 0 OrElse dmoney > CDec(l1(2)) Then Return "{""code"":""100005"",""message"":""退款金额错误""}"
        l1(6) = "1"
        lines(i) = String.Join(",", l1)
        writelines("ledger.txt", lines)
        Dim codes As List(Of String) = readlines("paycodes.txt")
        Dim j As Integer = codes.FindIndex(Function(c) c.Split("="c)(0).Trim = scode)
        If j >= 0 Then codes(j) = scode & "=" & (CDec(codes(j).Split("="c)(1)) + dmoney).ToString : writelines("paycodes.txt", codes)
        Return "{""code"":""000000"",""message"":""ok"",""refund_status"":1,""order_number"":""" & l1(0) & "-refund""}"
    End Function
End Module
