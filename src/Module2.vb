Imports System.Drawing.Imaging

Module Module2
    Public cIni As New IniFile

    Public sappkey As String = "", sHxsvrip As String = "", stailstr As String = ""
    Public iMethod, iXflx, igetwndmode, isfbutX2, isfbutY2 As Integer
    Public iSysSbms, iSysSbms2, ibeforePix, ibeforePix2, imafterPix As Integer
    Public inmainx, inmainy, inmainInx, inmainIny As Integer
    Public dBackFee As Single, iScanWndType As Integer, bInScanWindow, bInBackWindow As Boolean

    Public Const INPUT_KEYBOARD As Integer = 1
    Public Const KEYEVENTF_KEYUP As Integer = &H2
    Public Const WM_GETTEXT As Integer = &HD

    Public Structure Tretdat
        Public sgetstr As String
        Public arrdat As Integer(,)
        Public ichwid As Integer
    End Structure

    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Public Structure POINTAPI
        Public x As Integer
        Public y As Integer
    End Structure

    Public Structure KEYBDINPUT
        Public wVk As Short
        Public wScan As Short
        Public dwFlags As Integer
        Public time As Integer
        Public dwExtraInfo As Integer
    End Structure

    Public Structure GENERALINPUT
        Public dwType As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=24), VBFixedArray(23)> Public xi() As Byte
    End Structure

    Public Delegate Sub SettxtFCS()

    ''' <summary>Joins a folder and a file name with exactly one separator.</summary>
    Public Function PathAdd(ByVal sdir As String, ByVal sfile As String) As String
        Dim sep As Char = IO.Path.DirectorySeparatorChar
        Return sdir.TrimEnd(sep, "\"c, "/"c) & sep & sfile.TrimStart(sep, "\"c, "/"c)
    End Function

    Public Sub Sleep(ByVal ms As Integer)
        Threading.Thread.Sleep(ms)
    End Sub

    ''' <summary>Reads an ini value as a whole number; blank or non-numeric gives 0.</summary>
    Private Function iniint(ByVal ssec As String, ByVal skey As String) As Integer
        Return CInt(Int(Val(cIni.GetValue(ssec, skey, "0"))))
    End Function

    ''' <summary>Loads every ini-backed global from hxtccsvr.ini.</summary>
    Public Sub getsysini()
        sappkey = cIni.GetValue("BASESET", "PKEY", "")
        sHxsvrip = cIni.GetValue("BASESET", "SERVERIP", "")
        iMethod = iniint("BASESET", "METHOD")
        iXflx = iniint("BASESET", "PAYTYPE")
        stailstr = cIni.GetValue("BASESET", "TAILSTR", "")
        igetwndmode = iniint("BASESET", "GETWNDMODE")
        isfbutX2 = iniint("BASESET", "FEEBUTX2")
        isfbutY2 = iniint("BASESET", "FEEBUTY2")
        iSysSbms = iniint("BASESET", "STRONGREC")
        iSysSbms2 = iniint("BASESET", "STRONGRECTYP")
        ibeforePix = iniint("BASESET", "BEFOREPIX")
        ibeforePix2 = iniint("BASESET", "BEFOREPIX2")
        imafterPix = iniint("BASESET", "MAFTERPIX")
        inmainx = iniint("GTWND", "NUMXM")
        inmainy = iniint("GTWND", "NUMYM")
        inmainInx = iniint("GTWND", "NUMXMIN")
        inmainIny = iniint("GTWND", "NUMYMIN")
        getsbpos()
    End Sub

    ''' <summary>
    ''' A new bitmap of the screen rectangle (x1+xm, y1+ym)-(x2+xm, y2+ym), or Nothing. With
    ''' iSysSbms = 1 and a window, the rectangle is relative to that window (iSysSbms2 = 1: its
    ''' client area).
    ''' </summary>
    Public Function GetSerPic(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal hwnd As Integer, ByVal xm As Integer, ByVal ym As Integer) As Image
        Try
            If x2 <= x1 Or y2 <= y1 Then Return Nothing
            Dim bmp As New Bitmap(x2 - x1, y2 - y1, PixelFormat.Format24bppRgb)
            If iSysSbms = 1 And hwnd <> 0 Then
                Dim r As RECT
                GetWindowRect(hwnd, r)
                If iSysSbms2 = 1 Then
                    Dim p As POINTAPI
                    If ClientToScreen(hwnd, p) <> 0 Then r.Left = p.x : r.Top = p.y
                End If
                xm += r.Left : ym += r.Top
            End If
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(x1 + xm, y1 + ym, 0, 0, bmp.Size)
            g.Dispose()
            Return bmp
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>Appends one line to the daily log syserr(yyyy-MM-dd).log beside the program.</summary>
    Public Sub writeflxx(ByVal str1 As String)
        Try
            IO.File.AppendAllText(PathAdd(Application.StartupPath, "syserr" & Format(Now, "yyyy-MM-dd") & ".log"), str1 & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Recognition regions by Form2 item (1 to 12): left, top, right, bottom, threshold, 小于.</summary>
    Public arrsbpos(12, 5) As Integer
    Private ReadOnly sblock As New Object

    ''' <summary>Reloads the recognition regions (GPOS items 1 to 12).</summary>
    Public Sub getsbpos()
        SyncLock sblock
            For n As Integer = 1 To 12
                arrsbpos(n, 0) = iniint("GPOS", "FX" & n)
                arrsbpos(n, 1) = iniint("GPOS", "FY" & n)
                arrsbpos(n, 2) = iniint("GPOS", "LX" & n)
                arrsbpos(n, 3) = iniint("GPOS", "LY" & n)
                arrsbpos(n, 4) = CInt(Val(cIni.GetValue("GPOS", "TS" & n, "180")))
                arrsbpos(n, 5) = iniint("GPOS", "TSNOT" & n)
            Next
        End SyncLock
    End Sub

    ''' <summary>Clicks the left mouse button at a screen point.</summary>
    Public Sub clickat(ByVal x As Integer, ByVal y As Integer)
        SetCursorPos(x, y)
        mouse_event(2, 0, 0, 0, 0)
        mouse_event(4, 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Reads Form2 item n by recognition as type ilx, with the window offset Form2 computes: the
    ''' entry window (PROGTXTIN, origin NUMXMIN/NUMYMIN) for item 1, else the toll window
    ''' (PROGTXT, origin NUMXM/NUMYM). "" when the region is not set.
    ''' </summary>
    Public Function readsbitem(ByVal n As Integer, ByVal ilx As Integer) As String
        SyncLock sblock
            If arrsbpos(n, 2) <= arrsbpos(n, 0) Or arrsbpos(n, 3) <= arrsbpos(n, 1) Then Return ""
            Dim skey As String = "PROGTXT", ox As Integer = inmainx, oy As Integer = inmainy
            If n = 1 Then skey = "PROGTXTIN" : ox = inmainInx : oy = inmainIny
            Dim stitle As String = cIni.GetValue("BASESET", skey, "")
            Dim liswnd As Integer = 0, xm As Integer = 0, ym As Integer = 0
            If Trim(stitle) <> "" Then liswnd = FindWindow(vbNullString, stitle)
            If liswnd > 0 Then
                If iSysSbms = 1 Then
                    xm = -ox : ym = -oy
                Else
                    Dim wndrt As RECT
                    If GetWindowRect(liswnd, wndrt) > 0 Then xm = wndrt.Left - ox : ym = wndrt.Top - oy
                End If
            End If
            Return sbread(arrsbpos(n, 0), arrsbpos(n, 1), arrsbpos(n, 2), arrsbpos(n, 3), liswnd, xm, ym, ilx, itemts(n))
        End SyncLock
    End Function

    ''' <summary>Item n's threshold, negative when its 小于 box is set.</summary>
    Private Function itemts(ByVal n As Integer) As Integer
        If arrsbpos(n, 5) = 1 Then Return -arrsbpos(n, 4)
        Return arrsbpos(n, 4)
    End Function

    ''' <summary>Reads item n at its plain screen coordinates, as frmset's 确定 captures it.</summary>
    Public Function readsbscreen(ByVal n As Integer, ByVal ilx As Integer) As String
        Return sbread(arrsbpos(n, 0), arrsbpos(n, 1), arrsbpos(n, 2), arrsbpos(n, 3), 0, 0, 0, ilx, itemts(n))
    End Function

    ''' <summary>Recognises the rectangle as GetSerPic grabs it; "" when nothing is there.</summary>
    Public Function sbread(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal hwnd As Integer, ByVal xm As Integer, ByVal ym As Integer, ByVal ilx As Integer, ByVal ith As Integer) As String
        SyncLock sblock
            Dim picx As Image = GetSerPic(x1, y1, x2, y2, hwnd, xm, ym)
            If picx Is Nothing Then Return ""
            Return Trim(CStr(sGetRecoChr(picx, ilx, Nothing, ith)))
        End SyncLock
    End Function

    ''' <summary>
    ''' Reads the charge by recognition: plate, entry time, exit time, duration and fee. When the
    ''' plate, entry time, duration or fee reads empty, its 自动出场 item stands in. A car taken as entering (OUTTOIN: no exit
    ''' time; FEEZEROIN: no fee; not when INOUTSAME finds the entry plate equal to the exit plate)
    ''' gives the entry plate and no fee. ib1 other than 2 first clicks at BEFOREX/BEFOREY when set.
    ''' </summary>
    Public Function getshibieresult(ByVal ib1 As Integer) As String()
        Dim bx As Integer = iniint("BASESET", "BEFOREX"), by As Integer = iniint("BASESET", "BEFOREY")
        If ib1 <> 2 And bx > 0 And by > 0 Then
            clickat(bx, by)
            Sleep(200)
        End If
        Dim rs() As String = {readsbitem(2, 1), readsbitem(3, 2), readsbitem(4, 3), readsbitem(5, 4), readsbitem(6, 5)}
        Dim iauto() As Integer = {8, 9, 0, 12, 11}, ilxauto() As Integer = {7, 8, 0, 4, 5}
        For i As Integer = 0 To 4
            If Trim(rs(i)) = "" And iauto(i) > 0 Then rs(i) = readsbitem(iauto(i), ilxauto(i))
        Next
        Dim bentry As Boolean = (cIni.GetValue("BASESET", "OUTTOIN", "0") = "1" And Trim(rs(2)) = "") Or (cIni.GetValue("BASESET", "FEEZEROIN", "0") = "1" And rs(4) = "")
        If bentry Then
            Dim sin As String = readsbitem(1, 0)
            If Not (cIni.GetValue("BASESET", "INOUTSAME", "0") = "1" And sin = rs(0)) Then
                rs(0) = sin : rs(4) = ""
            End If
        End If
        Return rs
    End Function

    ''' <summary>
    ''' Posts the request (single quotes turned into JSON) to the payment platform at spath and
    ''' returns the reply text {"code":"…","message":"…",…}. The request is signed with the
    ''' merchant key (header sign: MD5 of the text and sappkey); the platform's address is
    ''' BASESET/PAYURL. A failed call gives a reply of that shape with a code other than 000000.
    ''' </summary>
    Public Function sgetjiamistr(ByVal sjson As String, ByVal spath As String) As String
        Try
            Dim sbody As String = sjson.Replace("'", """")
            Dim surl As String = Trim(cIni.GetValue("BASESET", "PAYURL", ""))
            If surl = "" Then Return "{""code"":""999998"",""message"":""没有设置支付平台地址""}"
            Dim wc As New Net.WebClient
            wc.Encoding = Text.Encoding.UTF8
            wc.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
            wc.Headers("sign") = md5hex(sbody & sappkey)
            Dim sret As String = wc.UploadString(surl.TrimEnd("/"c) & "/" & spath, sbody)
            wc.Dispose()
            Return sret
        Catch ex As Exception
            Return "{""code"":""999999"",""message"":""" & ex.Message.Replace("""", "'") & """}"
        End Try
    End Function

    ''' <summary>The signature: MD5 of the text, upper-case hex.</summary>
    Public Function md5hex(ByVal s As String) As String
        Dim md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
        Dim b() As Byte = md5.ComputeHash(Text.Encoding.UTF8.GetBytes(s))
        md5.Clear()
        Return BitConverter.ToString(b).Replace("-", "")
    End Function
End Module
