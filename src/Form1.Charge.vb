Option Compare Text

Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private sflqz As String
    Private Username, spresfcph, spresfje As String
    Private lSfhnd As Integer, sMtzero As String
    Private iMnuma() As Integer
    Private dAddje As Single, dDirectJe As Integer, sAddFee0 As String, bDealPay As Boolean
    Dim arrMhwnd() As Int32
    Dim sjsspmc, sjsspje, scurDy As String

    Private Const WM_GETTEXTLENGTH As Integer = &HE
    Private Const WM_GETTEXT As Integer = &HD
    Private Const LB_GETTEXT = &H189
    Private Const LB_GETTEXTLEN = &H18A

    Private Sub dealsjpay(ByVal obj1 As Object)
        Dim s1 As String, ss1 As String, st11 As String, st12 As String
        s1 = CStr(obj1)
        ' The first 10 characters are skipped. The rest, up to "</", is split on commas into user,
        ' st11, and st12. st12 keeps any further commas. A comma at position 0 is not treated as a
        ' separator.
        ss1 = s1.Substring(10)
        If ss1.IndexOf("</") > 0 Then ss1 = ss1.Substring(0, ss1.IndexOf("</"))
        st11 = ""
        If ss1.IndexOf(",") > 0 Then st11 = ss1.Substring(ss1.IndexOf(",") + 1)
        st12 = ""
        If st11.IndexOf(",") > 0 Then st12 = st11.Substring(st11.IndexOf(",") + 1)
        If st11.IndexOf(",") > 0 Then st11 = st11.Substring(0, st11.IndexOf(","))
        If ss1.IndexOf(",") > 0 Then ss1 = ss1.Substring(0, ss1.IndexOf(","))
        ' Only notices whose first field matches Username are processed. Any others are dropped.
        If ss1 = Username Then dotcczfend(st12, "手机支付", st11, "", Format(Now, "yyyy-MM-dd HH:mm:ss"), "", 1, "0")
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        closeme() : dAddje = 0
    End Sub
    Private Sub closeme()
        setcontext(labts, "", "0")
        tbar.Text = ""
        ' With iMethod 9 the form is minimized instead of hidden.
        If iMethod <> 9 Then
            Visible = False
        Else
            WindowState = FormWindowState.Minimized
        End If
    End Sub
    Private Function getsfinfo(Optional ByVal ib1 As Integer = 1, Optional ByVal sewm As String = "") As String()
        'ib1=1显示界面，0处理数据，2刷下一页
        On Error Resume Next
        ' New String(6) gives 7 slots, 0 to 6. Index 6 is never filled. The slots are 0 plate, 1
        ' duration, 2 fee if new or "0", 3 and 4 times, 5 dDirectJe.
        Dim arr1 As String() = New String(6) {}, arr0 As String()
        arr0 = arr1
        ' A 19-character scan ending in Tab is an 18-character code plus the scanner's Tab. It is
        ' paid at once for dDirectJe, without any fee lookup.
        If ib1 = 0 And sewm.Length = 19 Then
            If Microsoft.VisualBasic.Right(sewm, 1) = vbTab Then
                sewm = Microsoft.VisualBasic.Left(sewm, 18)
                dealbarzf(sewm, "", Format(Now, "yyyy-MM-dd HH:mm:ss"), "", "", CStr(dDirectJe), 0)
                Return arr1
            End If
        End If
        If iXflx <> 0 Then
            If Trim(sjsspmc) = "" Then sjsspmc = "商品"
            If ib1 = 1 Then
                Visible = True
                getcontext()
                setcontext2(tsfje, sjsspje, "0")
                TopMost = True
                WindowState = FormWindowState.Normal
                Focus()
                tbar.Focus()
            ElseIf ib1 = 0 Then
                ' A bad goods amount is reset to "0" so the next scan cannot reuse it.
                If Not IsNumeric(sjsspje) Then closemsgwnd("frmscan") : sherrwnd("金额错误,请重新扫码") : arr1(0) = "" : arr1(1) = "" : arr1(2) = sjsspje : arr1(3) = "" : arr1(4) = "" : arr1(5) = CStr(dDirectJe) : sjsspje = "0" : Return arr1
                If Val(sjsspje) <= 0 Then closemsgwnd("frmscan") : sherrwnd("金额错误,请重新扫码") : arr1(0) = "" : arr1(1) = "" : arr1(2) = sjsspje : arr1(3) = "" : arr1(4) = "" : arr1(5) = CStr(dDirectJe) : sjsspje = "0" : Return arr1
                dealbarzf(sewm, sjsspmc, "", "", "", sjsspje, 1)
            End If
            arr1(0) = "" : arr1(1) = "" : arr1(2) = sjsspje : arr1(3) = "" : arr1(4) = "" : arr1(5) = CStr(dDirectJe) : sjsspje = "0"
            Return arr1
        End If
        If ib1 = 1 Then
            Visible = True
            ' -1 is HWND_TOPMOST. &H43 is SWP_NOSIZE, SWP_NOMOVE and SWP_SHOWWINDOW, so the window
            ' is raised without moving or resizing.
            SetWindowPos(Me.Handle, -1, 0, 0, 0, 0, &H43)
            TopMost = True
            Me.Activate()
            SetForegroundWindow(Me.Handle)
            WindowState = FormWindowState.Normal
            Focus()
            tbar.Focus()
        End If
        Dim sh1, sh2, sh3, sh4, sh5, sh6, ss6 As String, rs1 As String()
        If iMethod = 1 Or iMethod = 3 Then
            '1：玉柴加油机表单，3：新盟加油机
            setcontext2(tcph, "", "0")
            setcontext2(ttcsj, "", "0")
            setcontext2(tsfje, "", "0")
            setcontext2(toutinsj, "", "0")
            setcontext2(toutsj, "", "0")
            If lSfhnd = 0 Then
                getwndkz()
                If lSfhnd > 0 Then
                    getsubwnd(lSfhnd)
                End If
            End If
            If lSfhnd = 0 Then Return arr0
            ' iMnuma(1..6) are indexes into arrMhwnd. A zero in slot 2, the plate source, means
            ' nothing can be read.
            If iMnuma(2) = 0 Then Return arr0
            sh1 = GetText(arrMhwnd(iMnuma(1)))
            sh3 = GetText(arrMhwnd(iMnuma(2)))
            sh2 = GetText(arrMhwnd(iMnuma(3)))
            sh4 = GetText(arrMhwnd(iMnuma(4)))
            sh6 = GetText(arrMhwnd(iMnuma(5)))
            sh5 = GetText(arrMhwnd(iMnuma(6)))
            If dAddje > 0 Then sh5 = CStr(dAddje)
            ' Full-width digits become half-width, and 元 and ￥ are removed, so IsNumeric accepts
            ' the value. For example, "１５元" becomes "15".
            sh5 = StrConv(sh5, VbStrConv.Narrow)
            sh5 = sh5.Replace("元", "") : sh5 = sh5.Replace("￥", "")
            ss6 = "0"
            If IsNumeric(sh5) Then
                If CSng(sh5) >= 0 Then
                    ' Option Compare Text makes these string comparisons case-insensitive. When
                    ' fee and plate match the previous ones, ss6 stays "0", meaning no new charge.
                    If sh5 <> spresfje Or sh3 <> spresfcph Then
                        setcontext2(tcph, sh3, "0")
                        setcontext2(ttcsj, sh6, "0")
                        setcontext2(tsfje, sh5, "0")
                        setcontext2(toutinsj, sh2, "0")
                        setcontext2(toutsj, sh4, "0")
                        ss6 = sh5
                    End If
                End If
            End If
            arr1(0) = sh3 : arr1(1) = sh6 : arr1(2) = ss6 : arr1(3) = sh2 : arr1(4) = sh4 : arr1(5) = CStr(dDirectJe)
            arr0 = arr1
            If ib1 = 0 Then
                dealbarzf(sewm, sh3, sh2, sh4, sh6, sh5, 1)
            End If
            Return arr0
        End If
        If iMethod = 2 Or iMethod = 10 Or iMethod = 0 Then
            '2：扫描路途平台，10：中石油一期平台，0：默认路途平台
            rs1 = getshibieresult(ib1)
            sh3 = rs1(0)
            sh1 = rs1(0) : sh2 = rs1(1) : If Not IsDate(sh2) Then sh2 = Format(Now, "yyyy-MM-dd HH:mm:ss")
            sh4 = rs1(2) : If Not IsDate(sh4) Then sh4 = Format(Now, "yyyy-MM-dd HH:mm:ss")
            sh6 = rs1(3)
            sh5 = rs1(4)
            If sh5 = "" Then sh5 = "0"
            If dAddje > 0 Then sh5 = CStr(dAddje)
            sh5 = StrConv(sh5, VbStrConv.Narrow)
            sh5 = sh5.Replace("元", "") : sh5 = sh5.Replace("￥", "")
            ' A non-"0" sAddFee0 overrides both the read fee and dAddje.
            If sAddFee0 <> "0" Then sh5 = sAddFee0
            ' With ib1 = 2, the next-page refresh leaves the displayed fields untouched.
            If ib1 <> 2 Then
                setcontext2(tcph, sh1, "0")
                setcontext2(ttcsj, sh6, "0")
                setcontext2(tsfje, sh5, "0")
                setcontext2(toutinsj, "", "0")
                setcontext2(toutsj, "", "0")
            End If
            ss6 = "0"
            If IsNumeric(sh5) Then
                If CSng(sh5) >= 0 Then
                    ' And binds tighter than Or, so this reads as sh5 <> spresfje Or (sh1 <>
                    ' spresfcph And ib1 <> 2). A fee change refreshes the fields even on a page
                    ' refresh, while a plate-only change does not.
                    If sh5 <> spresfje Or sh1 <> spresfcph And ib1 <> 2 Then
                        setcontext2(tcph, sh1, "0")
                        setcontext2(ttcsj, sh6, "0")
                        setcontext2(tsfje, sh5, "0")
                        setcontext2(toutinsj, sh2, "0")
                        setcontext2(toutsj, sh4, "0")
                        ss6 = sh5
                    End If
                End If
            End If
            arr1(0) = sh1 : arr1(1) = sh6 : arr1(2) = ss6 : arr1(3) = sh2 : arr1(4) = sh4 : arr1(5) = CStr(dDirectJe)
            arr0 = arr1
            If ib1 = 0 Then
                dealbarzf(sewm, sh1, sh2, sh4, sh6, sh5, 1)
            End If
            Return arr0
        End If
        Dim sfn0, sfn1, sh0() As String, sh00, sh00q, s5, ts1, ts2 As String
        Dim dms6 As Integer
        If iMethod = 4 Then
            '汇能 加油机文件
            Dim sfn2, sjh6 As String
            sfn2 = sflqz & Format(Now, "yyyyMMdd") & ".txt"
            If Dir(sfn2) = "" Then Return arr0
            sh00 = PathAdd(Application.StartupPath, "tmpf.txt")
            If Dir(sh00) <> "" Then Kill(sh00)
            ' Only a copy of the log is read, and the copy is deleted afterwards.
            FileCopy(sfn2, sh00)
            sfn2 = sh00
            If Dir(sfn2) = "" Then Return arr0
            sh0 = System.IO.File.ReadAllLines(sfn2, System.Text.Encoding.Default)
            ' Lines are walked from last to first so the newest entry wins. The loop ends at the
            ' first accepted entry.
            For m1 = sh0.Length - 1 To 0 Step -1
                sh00 = sh0(m1)
                If sh00.IndexOf("计费用时") > 0 Then
                    sh00q = sh00  '【枪6：05867871】计费用时：2秒
                    sh00 = sh00.Substring(sh00.IndexOf("【") + 1)
                    sh3 = sh00.Substring(0, sh00.IndexOf("】"))
                    sh3 = Trim(sh3)
                    sh00 = sh00.Substring(sh00.LastIndexOf("：") + 1)
                    sjh6 = sh00 : sjh6 = CInt(sh00)
                    sh1 = "" : sh1 = Format(Now, "yyyy-MM-dd HH:mm:ss") : dms6 = 0
                    dms6 = Val(sh00)
                    ' The start time is now minus the logged duration, in seconds when it is
                    ' given in 秒, else in minutes.
                    Dim iunit As DateInterval = DateInterval.Minute
                    If sh00.Contains("秒") Then iunit = DateInterval.Second
                    sh2 = Format(DateAdd(iunit, -dms6, CDate(sh1)), "yyyy-MM-dd HH:mm:ss")
                    ' The fee is on the line before the duration line, after its colon.
                    sh00 = sh0(m1 - 1)
                    s5 = ""
                    s5 = sh00.Substring(sh00.IndexOf("：") + 1) : s5 = s5.Replace("元", "")
                    If IsNumeric(s5) Then
                        If CSng(s5) > -1 Then
                            ' With sMtzero = "1", zero-fee entries are skipped and older lines are
                            ' searched.
                            If sMtzero = "1" Then
                                If CSng(s5) = 0 Then
                                    Continue For
                                End If
                            End If
                            ' The same plate and fee as last time means it is already shown, so
                            ' the loop stops without updating.
                            If spresfcph = sh3 And spresfje = s5 Then Exit For
                            setcontext2(tcph, sh3, "0")
                            setcontext2(ttcsj, sjh6, "0")
                            setcontext2(tsfje, s5, "0")
                            setcontext2(toutinsj, sh2, "0")
                            setcontext2(toutsj, sh1, "0")
                            arr1(0) = sh3 : arr1(1) = sjh6 : arr1(2) = s5 : arr1(3) = sh2 : arr1(4) = sh1 : arr1(5) = CStr(dDirectJe)
                            If ib1 = 0 Then
                                dealbarzf(sewm, sh3, sh2, sh1, sjh6, s5, 1)
                                Exit For
                            End If
                            Exit For
                        End If
                    End If
                End If
            Next
            If Dir(sfn2) <> "" Then Kill(sfn2)
            Return arr0
        End If
        sfn0 = sflqz & Format(Now, "yyyy-MM-dd") & ".log"
        If Dir(sfn0) = "" Then Return arr0
        sfn1 = PathAdd(System.Windows.Forms.Application.StartupPath, "tmpf.txt")
        If Dir(sfn1) <> "" Then Kill(sfn1)
        FileCopy(sfn0, sfn1)
        sfn0 = sfn1
        If Dir(sfn0) = "" Then Return arr0
        sh0 = System.IO.File.ReadAllLines(sfn0, System.Text.Encoding.Default)
        For m1 = sh0.Length - 1 To 0 Step -1
            sh00 = sh0(m1)
            If sh00.IndexOf("Show LED text") > 0 Then
                sh00q = sh00
                sh00 = sh00.Substring(sh00.IndexOf("您好") + 2)
                ' A new-energy plate has an eighth letter or digit.
                sh3 = Microsoft.VisualBasic.Left(sh00, 7)
                If sh00.Length > 7 AndAlso AscW(sh00(7)) < 128 AndAlso Char.IsLetterOrDigit(sh00(7)) Then sh3 = Microsoft.VisualBasic.Left(sh00, 8)
                sh00 = sh00.Substring(sh3.Length)
                s5 = sh00.Substring(0, sh00.IndexOf("需"))
                ' Duration segments shorter than 5 characters are ignored. The first two
                ' characters are dropped.
                If s5.Length >= 5 Then
                    s5 = s5.Substring(2)
                    ' Characters 6 to 13 of the log line hold the HH:mm:ss time, which is joined
                    ' with today's date.
                    ts1 = Format(Now, "yyyy-MM-dd") & " " & sh00q.Substring(6, 8)
                    dms6 = 0
                    ' The hours before 时 become minutes. When 分 is present, the number after 时 is
                    ' added. With no 时, IndexOf gives -1 and the minute read starts at 0. For
                    ' example, "2时05分" and "2时5分" give 125 and "35分" gives 35.
                    If InStr(1, s5, "时") > 0 Then
                        dms6 = CInt(s5.Substring(0, s5.IndexOf("时")))
                    End If
                    dms6 = dms6 * 60
                    If InStr(1, s5, "分") > 0 Then
                        dms6 = dms6 + CInt(Val(s5.Substring(s5.IndexOf("时") + 1)))
                    End If
                    ' Entry time is the log time minus the duration. The log time itself is used
                    ' as the exit time.
                    sh4 = Format(DateAdd(DateInterval.Minute, -dms6, CDate(ts1)), "yyyy-MM-dd HH:mm:ss")
                    ' The fee is read between the first 费 and the following 元.
                    sh00 = sh00.Substring(sh00.IndexOf("费") + 1)   '175元已到账．
                    ts2 = sh00.Substring(0, sh00.IndexOf("元"))
                    If IsNumeric(ts2) Then
                        If CSng(ts2) > -1 Then
                            If sMtzero = "1" Then
                                If CSng(ts2) = 0 Then
                                    Continue For
                                End If
                            End If
                            If spresfcph = sh3 And spresfje = ts2 Then Exit For
                            setcontext2(tcph, sh3, "0")
                            setcontext2(ttcsj, s5, "0")
                            setcontext2(tsfje, ts2, "0")
                            setcontext2(toutinsj, sh4, "0")
                            setcontext2(toutsj, ts1, "0")
                            arr1(0) = sh3 : arr1(1) = s5 : arr1(2) = ts2 : arr1(3) = sh4 : arr1(4) = ts1 : arr1(5) = CStr(dDirectJe)
                            If ib1 = 0 Then
                                dealbarzf(sewm, sh3, sh4, ts1, s5, ts2, 1)
                                Exit For
                            End If
                            Exit For
                        End If
                    End If
                End If
            End If
        Next
        If Dir(sfn0) <> "" Then Kill(sfn0)
        Return arr0
    End Function
    Private Sub cxinfo()
        On Error Resume Next
        Visible = True
        WindowState = FormWindowState.Normal
        TopMost = True
        SetWindowPos(Me.Handle, -1, 0, 0, 0, 0, &H43)
    End Sub
    Private Function GetText(ByVal hdl As Integer) As String
        On Error Resume Next
        Dim Length As Integer, Buffer As StringBuilder, TextReceived As Integer
        Length = SendMessage(hdl, WM_GETTEXTLENGTH, 0, Nothing)  ' Получаем значение длины окна
        ' One extra character is needed for the terminating null that WM_GETTEXT writes.
        Length = Length + 1        'увеличиваем размер буфера.
        Buffer = New StringBuilder(Length)        ' Инициализируем буфер.
        TextReceived = SendMessage(hdl, WM_GETTEXT, Length, Buffer)       ' Отправляем WM_GETTEXT сообщение.
        ' A failed or empty read returns "NN", not "". IsNumeric rejects it, so no fee is shown.
        If TextReceived = 0 Then GetText = "NN" : Exit Function
        GetText = Buffer.ToString()        ' Преобразуем в String принятый текст.
    End Function
    Private Function GetLstText(ByVal hdl As Integer, ByVal idx As Integer) As String
        On Error Resume Next
        Dim Length As Integer, Buffer As StringBuilder, TextReceived As Integer
        Length = SendMessage(hdl, LB_GETTEXTLEN, idx, Nothing)  ' Получаем значение длины окна
        ' LB_GETTEXT does not take a buffer size, so a margin is added to the reported length.
        Length = Length + 10        'увеличиваем размер буфера.
        Buffer = New StringBuilder(Length)        ' Инициализируем буфер.
        TextReceived = SendMessage(hdl, LB_GETTEXT, idx, Buffer)
        If TextReceived = 0 Then GetLstText = "NN" : Exit Function
        GetLstText = Buffer.ToString()        ' Преобразуем в String принятый текст.
    End Function
    Private Sub bringtop()
        ' Invoke runs the focus change on the form's UI thread.
        Dim da As New SettxtFCS(AddressOf bttxtFCS)
        Me.Invoke(da)
    End Sub
    Private Function getwndkz() As Integer
        Dim lhqz As Integer = 0
        Dim stitle As String = cIni.GetValue("BASESET", "PROGTXT", "")
        If Trim(stitle) <> "" Then lhqz = FindWindow(vbNullString, stitle)
        lSfhnd = lhqz
        Return lhqz
    End Function
    Private Sub bttxtFCS()
        Dim lwndkz As Integer = getwndkz()
        If lwndkz > 0 Then
            Dim idThread As Integer
            Dim idTargetThread As Integer
            Dim ForegroundWindow As Integer
            Dim rll As Integer
            Dim mpid As Integer
            rll = lwndkz
            ForegroundWindow = GetForegroundWindow()
            idThread = GetCurrentThreadId()
            idTargetThread = GetWindowThreadProcessId(ForegroundWindow, mpid)
            ' Attaching to the foreground window's input thread lets SetForegroundWindow succeed
            ' from this process. The threads are detached again afterwards.
            AttachThreadInput(idThread, idTargetThread, True)
            ShowWindow(rll, 1)
            ' Setting topmost and then, after 100 ms, not-topmost brings the window to the front
            ' without leaving it pinned.
            SetWindowPos(rll, -1, 0, 0, 0, 0, &H43)
            Sleep(100)
            SetWindowPos(rll, -2, 0, 0, 0, 0, &H43)
            SetForegroundWindow(rll)
            AttachThreadInput(idThread, idTargetThread, False)
        End If
    End Sub
    Private Sub MySendKey(ByVal bkey As Int64)
        Dim Keyinfo(1) As GENERALINPUT, Key As KEYBDINPUT
        ' Each INPUT union is held as a 24-byte buffer. Key-down and key-up go out in one
        ' SendInput call.
        Keyinfo(0).xi = New Byte(23) {}
        Keyinfo(1).xi = New Byte(23) {}
        Key.wVk = bkey : Key.dwFlags = 0 : Keyinfo(0).dwType = INPUT_KEYBOARD
        CopyMemory(Keyinfo(0).xi(0), Key, Len(Key))        ' key down
        Key.wVk = bkey : Key.dwFlags = KEYEVENTF_KEYUP : Keyinfo(1).dwType = INPUT_KEYBOARD
        CopyMemory(Keyinfo(1).xi(0), Key, Len(Key))        'keyup
        SendInput(2, Keyinfo(0), Len(Keyinfo(0)))
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Visible = False
        TopMost = False
        bringtop()
    End Sub

    Public Sub dealbackfee(ByVal obj1 As Object)
        On Error Resume Next
        Dim s1, s2, s3, s5, s6, s7 As String
        Dim iq1 As Integer

        s1 = CStr(obj1)
        ' The code is embedded between single quotes in the request text, so quotes and
        ' backslashes are rejected before anything is sent.
        If s1.Length < 8 Or s1.IndexOfAny(New Char() {"'"c, Chr(34), "\"c}) >= 0 Then
            sherrwnd("二维码错误,不能退款")
            dBackFee = 0
            ' Every exit clears bDealPay and the scan-window flags, or later scans stay blocked.
            bDealPay = False : iScanWndType = 0 : bInScanWindow = False : bInBackWindow = False
            Exit Sub
        End If
        If dBackFee <= 0 Then
            sherrwnd("退款金额不正确,不能退款")
            dBackFee = 0
            bDealPay = False : iScanWndType = 0 : bInScanWindow = False : bInBackWindow = False
            Exit Sub
        End If
        bDealPay = True
        showmsgwnd()
        Sleep(20)
        s7 = "{'refund_trade_no':'" & s1 & "','refund_money':'" & dBackFee.ToString & "','remark':'商户退款备注','staff_num':'" & scurDy & "'}"
        s5 = sgetjiamistr(s7, "pay/mobile-refund")
        ' The reply is read at fixed offsets. The result code is characters 9 to 14, and the
        ' message runs from offset 28 to the next double quote.
        s2 = s5.Substring(9, 6) : s3 = s5.Substring(28) : s3 = s3.Substring(0, s3.IndexOf(Chr(34)))
        If Trim(s2) = "000000" Then
            '{"time_stamp":"20181024111656","refund_status":0,"order_number":"qd-system-20181024111632440-2-1-refund"}
            s2 = s5.Substring(s5.IndexOf("refund_status") + 15, 1)
            If Trim(s2) = "1" Then
                s5 = "paySuccess"
            Else
                If Trim(s2) = "0" Then
                    ' "order_number" plus the quote, colon and opening quote is 15 characters. The
                    ' value runs to the next double quote.
                    s6 = s5.Substring(s5.IndexOf("order_number") + 15) : s6 = s6.Substring(0, s6.IndexOf(Chr(34)))
                    iq1 = 0
                    ' The refund is polled once a second for up to 30 tries. A result code other
                    ' than 000000 ends it as not refunded. It also ends early once iScanWndType is
                    ' reset to 0 elsewhere.
                    Do
                        s7 = "{'order_number':'" & s6 & "'}"
                        s5 = sgetjiamistr(s7, "order/refund-query")
                        s2 = s5.Substring(9, 6)
                        If s2 <> "000000" Then
                            s3 = s5.Substring(28) : s3 = s3.Substring(0, s3.IndexOf(Chr(34)))
                            s5 = "未退款" & s3
                            Exit Do
                        End If
                        s2 = s5.Substring(s5.IndexOf("refund_status") + 15, 1)
                        If Trim(s2) = "1" Then
                            s5 = "paySuccess"
                            Exit Do
                        End If
                        s5 = "未退款"
                        Sleep(1000)
                        iq1 = iq1 + 1
                        If iScanWndType = 0 Then Exit Do
                    Loop Until iq1 >= 30
                Else
                    s5 = "未退款"
                End If
            End If
        Else
            s5 = s3
        End If
        closemsgwnd("frmuser")
        ' dBackFee is cleared before the result is shown, so the amount cannot be refunded twice.
        dBackFee = 0
        If s5.IndexOf("paySuccess") >= 0 Then
            sherrwnd("退款成功")
        Else
            sherrwnd("退款失败" & s5)
        End If
        ' The pause keeps the result message visible before the flags are cleared.
        Sleep(2000)
        bDealPay = False : iScanWndType = 0 : bInScanWindow = False : bInBackWindow = False
    End Sub
    Public Sub dealdzq(ByVal obj1 As Object)
        On Error Resume Next
        Dim s1, s2, s5, s7 As String

        ' The scan type is set before validation. Every exit resets it to 0.
        iScanWndType = 3
        bDealPay = True
        showmsgwnd()
        s1 = CStr(obj1)
        ' The code goes into a comma-separated payload inside <chkcoupon> tags, so commas and
        ' angle brackets are rejected.
        If s1.Length < 5 Or s1.IndexOfAny(New Char() {","c, "<"c, ">"c}) >= 0 Then
            closemsgwnd("frmuser")
            sherrwnd("二维码错误,不能核验电子券")
            bDealPay = False : iScanWndType = 0 : bInScanWindow = False : bInBackWindow = False
            Exit Sub
        End If
        s7 = sappkey & ",check," & s1 & "," & Username
        s2 = sendconmsg("<chkcoupon>" & s7 & "</chkcoupon>" & vbNewLine, 0)
        closemsgwnd("frmuser")
        ' IndexOf > 0 means a match at position 0 does not count. The amount is taken from after
        ' "yes," up to the next "<".
        If s2.IndexOf("yes,") > 0 Then
            s5 = s2.Substring(s2.IndexOf("yes,") + 4)
            If s5.IndexOf("<") > 0 Then s5 = s5.Substring(0, s5.IndexOf("<"))
            ' The use request is sent only after the operator confirms the amount.
            If MsgBox("当前电子券金额:" & s5 & ",是否确认用当前电子券支付?", vbYesNo) = vbYes Then
                s7 = sappkey & ",use," & s1 & "," & Username
                s2 = sendconmsg("<chkcoupon>" & s7 & "</chkcoupon>" & vbNewLine, 0)
                ' Success of the use step is signalled by "no,use" in the reply.
                If s2.IndexOf("no,use") > 0 Then
                    sherrwnd("电子券支付金额:" & s5 & "成功！")
                    MsgBox("电子券支付金额:" & s5 & "成功！")
                Else
                    sherrwnd("电子券支付金额:" & s5 & "失败！")
                    MsgBox("电子券支付金额:" & s5 & "失败！")
                End If
            End If
        ElseIf s2.IndexOf("no,") > 0 Then
            sherrwnd("电子券已失效或已使用")
        Else
            sherrwnd("电子券核验失败" & s2)
        End If
        Sleep(2000)
        bDealPay = False : iScanWndType = 0 : bInScanWindow = False : bInBackWindow = False
    End Sub
End Class
