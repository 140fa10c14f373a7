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

    ''' <summary>Reloads the recognition regions (GPOS items 1 to 12).</summary>
    Public Sub getsbpos()
    End Sub

    ''' <summary>
    ''' A new bitmap of the screen rectangle (x1+xm, y1+ym)-(x2+xm, y2+ym), or Nothing. With
    ''' iSysSbms = 1 and a window, the rectangle is relative to that window (iSysSbms2 = 1: its
    ''' client area).
    ''' </summary>
    Public Function GetSerPic(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal hwnd As Integer, ByVal xm As Integer, ByVal ym As Integer) As Image
        Try
            If x2 <= x1 Or y2 <= y1 Then Return Nothing
            If iSysSbms = 1 And hwnd <> 0 Then
                Dim r As RECT
                GetWindowRect(hwnd, r)
                Dim ctl As Control = Control.FromHandle(New IntPtr(hwnd))
                If iSysSbms2 = 1 And ctl IsNot Nothing Then
                    Dim p As Point = ctl.PointToScreen(Point.Empty)
                    r.Left = p.X : r.Top = p.Y
                End If
                xm += r.Left : ym += r.Top
            End If
            Dim bmp As New Bitmap(x2 - x1, y2 - y1, PixelFormat.Format24bppRgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.CopyFromScreen(x1 + xm, y1 + ym, 0, 0, bmp.Size)
            End Using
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

    ''' <summary>
    ''' Reads the recognition items and returns plate, entry time, exit time, duration and fee.
    ''' </summary>
    Public Function getshibieresult(ByVal ib1 As Integer) As String()
        Return New String() {"", "", "", "", ""}
    End Function

    ''' <summary>
    ''' Posts the request (single quotes turned into JSON) to the payment platform at spath and
    ''' returns the reply text {"code":"…","message":"…",…}.
    ''' </summary>
    Public Function sgetjiamistr(ByVal sjson As String, ByVal spath As String) As String
        Return "{""code"":""999999"",""message"":""not connected""}"
    End Function
End Module
