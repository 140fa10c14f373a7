' Finds a top-level window by its title, walks all of its descendant windows depth-first into
' ListBox1 and arrhwnd, and lets the user bind ten slots to entries of that list. Each slot has a
' list index (num0–num9) and a screen point (numx/numy). The slots are kept in cIni under GTWND
' and are reloaded by getwndini. Button3 reads text from the bound controls into da0–da8 and sends
' a message to slot 9. When the text of slot 2 or slot 6 doesn't fit, Button3 rebinds slots by
' checking which windows contain the stored points. The pcmd1 drag with Timer2 and then cmdqd fill
' a slot from the window under the cursor. Slot indices only mean something after getsubwnd has
' rebuilt arrhwnd for the current window.
Option Compare Text
Public Class Form3

    Private Const WM_GETTEXTLENGTH = &HE
    Private Const WM_GETTEXT = &HD
    ''' <summary>
    ''' Maps a list index to a window handle. Enumeration fills it from index 1 on, so index 0 stays
    ''' 0, and the first 0 entry marks the end of the list for Button3's scans.
    ''' </summary>
    Private arrhwnd(1000) As Integer
    ''' <summary>
    ''' Holds the next list index to assign. getsubwnd resets it to 1 and each enumerated window
    ''' increments it.
    ''' </summary>
    Private ino As Integer = 1
    ''' <summary>
    ''' Holds the window Timer2 last highlighted, so MouseUp can ask it to repaint. Timer2 sets it
    ''' to 0 at the start of each tick.
    ''' </summary>
    Private hLastwnd As Integer = 0

    ''' <summary>
    ''' Shows frmset again, in the normal window state, once this form closes.
    ''' </summary>
    Private Sub Form3_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        frmset.Visible = True
        frmset.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Restores the saved target title and the slot bindings, then enumerates the target if a title
    ''' is set. On Error Resume Next means a failed step skips to the next statement here rather
    ''' than aborting the load.
    ''' </summary>
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Txtbt.Text = cIni.GetValue("BASESET", "PROGTXT", "")
        getwndini()
        If Trim(Txtbt.Text) = "" Then
            Return
        End If
        Dim l As Integer
        ' When no window has this title, l is 0, and getsubwnd(0) just clears the list and
        ' arrhwnd.
        l = FindWindow(vbNullString, Trim(Txtbt.Text))
        getsubwnd(l)
    End Sub

    ''' <summary>
    ''' Loads all thirty slot values, defaulting to 0. CInt throws on non-numeric text, and a
    ''' NumericUpDown throws on a value outside its range. When called from Form3_Load, such an
    ''' error skips the rest of this method. From Button3 it is not caught.
    ''' </summary>
    Private Sub getwndini()
        num0.Value = CInt(cIni.GetValue("GTWND", "NUM0", "0"))
        num1.Value = CInt(cIni.GetValue("GTWND", "NUM1", "0"))
        num2.Value = CInt(cIni.GetValue("GTWND", "NUM2", "0"))
        num3.Value = CInt(cIni.GetValue("GTWND", "NUM3", "0"))
        num4.Value = CInt(cIni.GetValue("GTWND", "NUM4", "0"))
        num5.Value = CInt(cIni.GetValue("GTWND", "NUM5", "0"))
        num6.Value = CInt(cIni.GetValue("GTWND", "NUM6", "0"))
        num7.Value = CInt(cIni.GetValue("GTWND", "NUM7", "0"))
        num8.Value = CInt(cIni.GetValue("GTWND", "NUM8", "0"))
        num9.Value = CInt(cIni.GetValue("GTWND", "NUM9", "0"))
        numx0.Value = CInt(cIni.GetValue("GTWND", "NUMX0", "0"))
        numx1.Value = CInt(cIni.GetValue("GTWND", "NUMX1", "0"))
        numx2.Value = CInt(cIni.GetValue("GTWND", "NUMX2", "0"))
        numx3.Value = CInt(cIni.GetValue("GTWND", "NUMX3", "0"))
        numx4.Value = CInt(cIni.GetValue("GTWND", "NUMX4", "0"))
        numx5.Value = CInt(cIni.GetValue("GTWND", "NUMX5", "0"))
        numx6.Value = CInt(cIni.GetValue("GTWND", "NUMX6", "0"))
        numx7.Value = CInt(cIni.GetValue("GTWND", "NUMX7", "0"))
        numx8.Value = CInt(cIni.GetValue("GTWND", "NUMX8", "0"))
        numx9.Value = CInt(cIni.GetValue("GTWND", "NUMX9", "0"))
        numy0.Value = CInt(cIni.GetValue("GTWND", "NUMY0", "0"))
        numy1.Value = CInt(cIni.GetValue("GTWND", "NUMY1", "0"))
        numy2.Value = CInt(cIni.GetValue("GTWND", "NUMY2", "0"))
        numy3.Value = CInt(cIni.GetValue("GTWND", "NUMY3", "0"))
        numy4.Value = CInt(cIni.GetValue("GTWND", "NUMY4", "0"))
        numy5.Value = CInt(cIni.GetValue("GTWND", "NUMY5", "0"))
        numy6.Value = CInt(cIni.GetValue("GTWND", "NUMY6", "0"))
        numy7.Value = CInt(cIni.GetValue("GTWND", "NUMY7", "0"))
        numy8.Value = CInt(cIni.GetValue("GTWND", "NUMY8", "0"))
        numy9.Value = CInt(cIni.GetValue("GTWND", "NUMY9", "0"))
    End Sub

    ''' <summary>
    ''' Re-enumerates the window whose title is in Txtbt and saves that title. The title is saved
    ''' even when no window matches it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(Txtbt.Text) = "" Then
            Return
        End If
        Dim l As Integer
        l = FindWindow(vbNullString, Trim(Txtbt.Text))
        getsubwnd(l)
        cIni.SetValue("BASESET", "PROGTXT", Trim(Txtbt.Text))
    End Sub

    ''' <summary>
    ''' Adds every descendant of hwd to ListBox1 and arrhwnd in pre-order, numbering them with ino.
    ''' For example, if A has child A1 and sibling B, they are listed as 1 A, 2 A1, 3 B. The return
    ''' value stays 0.
    ''' </summary>
    Private Function getnxtwnd(hwd As Integer) As Integer
        Dim hsubd, hmsg As Integer
        Dim srt As String
        getnxtwnd = 0
        hmsg = 0
        Do While True
            ' Passing the previous child as the start point makes FindWindowEx return the next
            ' direct child of hwd. A result of 0 means there are no more children.
            hsubd = FindWindowEx(hwd, hmsg, vbNullString, vbNullString)
            If hsubd = 0 Then
                Exit Do
            End If
            srt = GetText(hsubd)
            Dim r As RECT
            GetWindowRect(hsubd, r)
            ' Builds each entry as "index handle  text |left,top,right,bottom" in screen
            ' coordinates. setconnum parses this exact layout back, so both must change together.
            ListBox1.Items.Add(ino.ToString + " " + hsubd.ToString + "  " + srt + " " + "|" + r.Left.ToString + "," + r.Top.ToString + "," + r.Right.ToString + "," + r.Bottom.ToString)
            arrhwnd(ino) = hsubd
            ino = ino + 1
            ' Recursing before moving to the next sibling lists each child's subtree right after
            ' the child itself.
            getnxtwnd(hsubd)
            hmsg = hsubd
        Loop
    End Function

    ''' <summary>
    ''' Rebuilds the window list for top-level window hpwnd. The handle arrives as a String, so an
    ''' Integer argument is converted to text and back again when passed to FindWindowEx. The list,
    ''' arrhwnd and ino are reset first, so indices start again at 1.
    ''' </summary>
    Private Function getsubwnd(hpwnd As String, Optional isel As Integer = -1) As Integer
        On Error Resume Next
        ''枚举子窗体
        Dim hsubd, hmsg As Integer
        Dim srt As String
        getsubwnd = 0
        ListBox1.Items.Clear()
        ino = 1
        ReDim arrhwnd(1000)
        ' An empty string or "0" (no window found) leaves the list empty.
        If hpwnd <> "" And hpwnd <> "0" Then
            hmsg = 0
            Do While True
                hsubd = FindWindowEx(hpwnd, hmsg, vbNullString, vbNullString)
                If hsubd = 0 Then
                    Exit Do
                End If
                srt = GetText(hsubd)
                Dim r As RECT
                GetWindowRect(hsubd, r)
                ListBox1.Items.Add(ino.ToString + " " + hsubd.ToString + "  " + srt + " " + "|" + r.Left.ToString + "," + r.Top.ToString + "," + r.Right.ToString + "," + r.Bottom.ToString)
                arrhwnd(ino) = hsubd
                ino = ino + 1
                getnxtwnd(hsubd)
                hmsg = hsubd
            Loop
        End If
    End Function

    ''' <summary>
    ''' Reads a window's text with two messages. The first asks for the text length, and the second
    ''' copies the text into a buffer of that size.
    ''' </summary>
    Private Function GetText(ByVal hdl As Integer) As String
        On Error Resume Next
        Dim len As Integer
        len = SendMessage(hdl, WM_GETTEXTLENGTH, 0, Nothing)
        ' The reported length doesn't count the terminating null, so one extra character is needed
        ' for the full text to fit.
        len += 1
        ' 获取缓冲区字节数
        Dim buffer As New System.Text.StringBuilder(len)
        Dim i As Integer = SendMessage(hdl, WM_GETTEXT, len, buffer)
        ' Returns "NN" when WM_GETTEXT copies nothing, whether the text is empty or the call
        ' failed. Callers therefore never see an empty string for those cases.
        If i = 0 Then
            GetText = "NN"
            Return GetText
        End If
        GetText = buffer.ToString()
    End Function

    ''' <summary>
    ''' Reads the bound controls of the target window, using handles from the last enumeration. The
    ''' window is not re-enumerated here; its existence is only confirmed by title.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim hwd, i, x1, y1 As Integer
        Dim wndstr As String
        hwd = FindWindow(vbNullString, Trim(Txtbt.Text))
        If hwd = 0 Then
            Exit Sub
        End If
        If num2.Value > 0 Then
            wndstr = GetText(arrhwnd(Convert.ToInt32(num2.Value)))
            Dim x, y As Integer
            x = cIni.GetValue("GTWND", "NUMX2", "0")
            y = cIni.GetValue("GTWND", "NUMY2", "0")
            ' x and y come from the saved settings, not the numx2/numy2 controls, so unsaved edits
            ' are ignored. The rebinding runs only when the trimmed slot-2 text isn't 7 characters
            ' long and a positive point is stored.
            If Trim(wndstr).Length <> 7 And x > 0 And y > 0 Then
                Dim nowr, r As RECT
                GetWindowRect(arrhwnd(Convert.ToInt32(num2.Value)), nowr)
                ' If the stored point still lies inside the bound control, and that control is
                ' under 120 pixels tall, the binding is kept and the rebinding is skipped.
                If x >= nowr.Left And x <= nowr.Right And y >= nowr.Top And y <= nowr.Bottom And (nowr.Bottom - nowr.Top) < 120 Then
                    GoTo no4
                End If
                ' Scans every listed window up to the first 0 entry, saving each handle as WND<i>.
                ' For each slot 0–6 whose stored point falls inside the window's rectangle, NUM<j>
                ' is rewritten to i. Because the scan has no per-slot flag, a later window that
                ' also contains the point overrides an earlier one. Example: with a point of
                ' 500,300, window 12 at 480,290,600,320 sets NUM2 to 12.
                For i = 1 To arrhwnd.Length - 1
                    If arrhwnd(i) = 0 Then
                        Exit For
                    End If
                    cIni.SetValue("GTWND", "WND" + i.ToString.Trim, arrhwnd(i).ToString)
                    GetWindowRect(arrhwnd(i), r)
                    ' Skips windows with a left or top edge at 0, or taller than 120 pixels.
                    If r.Left = 0 Or r.Top = 0 Or (r.Bottom - r.Top) > 120 Then
                        Continue For
                    End If
                    For j As Integer = 0 To 6
                        x1 = cIni.GetValue("GTWND", "NUMX" + j.ToString.Trim, "0")
                        y1 = cIni.GetValue("GTWND", "NUMY" + j.ToString.Trim, "0")
                        If x1 = 0 Or y1 = 0 Then
                            Continue For
                        End If
                        If x1 >= r.Left And x1 <= r.Right And y1 >= r.Top And y1 <= r.Bottom Then
                            cIni.SetValue("GTWND", "NUM" + j.ToString.Trim, i.ToString)
                            writeflxx("3WND=" + i.ToString + ",RECT=" + r.Left.ToString + "," + r.Top.ToString + "," + r.Right.ToString + "," + r.Bottom.ToString + ";    KJ=" + j.ToString + ",X=" + x1.ToString + ",Y=" + y1.ToString)
                            ' A match on slot 3–6 stops checking further slots for this window.
                            ' Matches on slots 0–2 let the remaining slots be tested too.
                            If j > 2 Then
                                Exit For
                            End If
                        End If
                    Next
                Next
                ' Reloads the num controls from the rewritten settings, then reads slot 2 again
                ' through its new binding.
                getwndini()
                wndstr = GetText(arrhwnd(Convert.ToInt32(num2.Value)))
            End If
no4:
            da2.Text = wndstr
        End If
        If num0.Value > 0 Then
            da0.Text = GetText(arrhwnd(Convert.ToInt32(num0.Value)))
        End If
        If num1.Value > 0 Then
            da1.Text = GetText(arrhwnd(Convert.ToInt32(num1.Value)))
        End If
        If num3.Value > 0 Then
            da3.Text = GetText(arrhwnd(Convert.ToInt32(num3.Value)))
        End If
        If num4.Value > 0 Then
            da4.Text = GetText(arrhwnd(Convert.ToInt32(num4.Value)))
        End If
        If num5.Value > 0 Then
            da5.Text = GetText(arrhwnd(Convert.ToInt32(num5.Value)))
        End If
        If num6.Value > 0 Then
            da6.Text = GetText(arrhwnd(Convert.ToInt32(num6.Value)))
            Dim x2, y2 As Integer
            x2 = cIni.GetValue("GTWND", "NUMX6", "0")
            y2 = cIni.GetValue("GTWND", "NUMY6", "0")
            ' Rebinding for slot 6 starts when its text isn't numeric, which includes the "NN"
            ' marker, and a positive point is stored. It follows the slot-2 logic but covers only
            ' slots 1–6 and doesn't write WND entries.
            If IsNumeric(da6.Text) = False And x2 > 0 And y2 > 0 Then
                Dim nowr2, r2 As RECT
                GetWindowRect(arrhwnd(Convert.ToInt32(num6.Value)), nowr2)
                If x2 >= nowr2.Left And x2 <= nowr2.Right And y2 >= nowr2.Top And y2 <= nowr2.Bottom And (nowr2.Bottom - nowr2.Top) < 120 Then
                    GoTo no6
                End If
                ' Marks slots that have already matched. This makes the first window containing a
                ' slot's point win, unlike the slot-2 pass, where the last one wins.
                Dim hjcolp(9) As Boolean
                For i = 1 To arrhwnd.Length - 1
                    If arrhwnd(i) = 0 Then
                        Exit For
                    End If
                    GetWindowRect(arrhwnd(i), r2)
                    If r2.Left = 0 Or r2.Top = 0 Or (r2.Bottom - r2.Top) > 120 Then
                        Continue For
                    End If
                    For j As Integer = 1 To 6
                        If hjcolp(j) = True Then
                            Continue For
                        End If
                        x1 = cIni.GetValue("GTWND", "NUMX" + j.ToString.Trim, "0")
                        y1 = cIni.GetValue("GTWND", "NUMY" + j.ToString.Trim, "0")
                        If x1 = 0 Or y1 = 0 Then
                            Continue For
                        End If
                        If x1 >= r2.Left And x1 <= r2.Right And y1 >= r2.Top And y1 <= r2.Bottom Then
                            cIni.SetValue("GTWND", "NUM" + j.ToString.Trim, i.ToString)
                            writeflxx("4WND=" + i.ToString + ",RECT=" + r2.Left.ToString + "," + r2.Top.ToString + "," + r2.Right.ToString + "," + r2.Bottom.ToString + ";    KJ=" + j.ToString + ",X=" + x1.ToString + ",Y=" + y1.ToString)
                            hjcolp(j) = True
                            If j > 2 Then
                                Exit For
                            End If
                        End If
                    Next
                Next
                getwndini()
                da6.Text = GetText(arrhwnd(Convert.ToInt32(num6.Value)))
            End If
        End If
no6:
        If num7.Value > 0 Then
            da7.Text = GetText(arrhwnd(Convert.ToInt32(num7.Value)))
        End If
        If num8.Value > 0 Then
            da8.Text = GetText(arrhwnd(Convert.ToInt32(num8.Value)))
        End If
        If num9.Value > 0 Then
            ' Slot 9 has no text field. It only receives this message, with both parameters 0.
            SendMessagea(arrhwnd(Convert.ToInt32(num9.Value)), &H201, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Appends one line to a daily log file named by the current date, in the application's startup
    ''' folder. Any write error is swallowed.
    ''' </summary>
    Private Sub writeflxx(ByVal str1 As String)
        Dim tmpfiles As String
        tmpfiles = PathAdd(Application.StartupPath, "syserr" + Format(Now(), "yyyy-MM-dd") + ".log")
        Err.Number = 0
        Try
            Dim sw As IO.StreamWriter
            sw = New IO.StreamWriter(tmpfiles, True)
            sw.WriteLine(str1)
            sw.Flush()
            sw.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the list index of the first entry whose left and top edges are each within 4 pixels
    ''' of tx,ty. It returns 0 for the point 0,0 or when nothing matches. Example: for 100,200, the
    ''' entry "5 1234  OK |102,198,…" gives 5.
    ''' </summary>
    Private Function setconnum(ByVal tx As Integer, ByVal ty As Integer) As Integer
        On Error Resume Next
        setconnum = 0
        If tx = 0 And ty = 0 Then
            Exit Function
        End If
        For i As Integer = 0 To ListBox1.Items.Count - 1
            Dim str1, str2, hpwnd As String
            Dim intpos1 As Integer
            str1 = ListBox1.Items.Item(i)
            ' The text before the first space is the list index, and the text after "|" holds the
            ' rectangle edges.
            intpos1 = str1.IndexOf(" ")
            hpwnd = str1.Substring(0, intpos1)
            str2 = str1.Substring(str1.IndexOf("|") + 1)
            Dim strArray() As String = str2.Split(",")
            If Math.Abs(CType(strArray(0), Integer) - tx) < 5 And Math.Abs(CType(strArray(1), Integer) - ty) < 5 Then
                setconnum = CType(hpwnd, Integer)
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Rebinds every slot from its coordinates against the current list. A slot with no matching
    ''' entry becomes 0.
    ''' </summary>
    Private Sub getconnum()
        On Error Resume Next

        num0.Value = setconnum(numx0.Value, numy0.Value)
        num1.Value = setconnum(numx1.Value, numy1.Value)
        num2.Value = setconnum(numx2.Value, numy2.Value)
        num3.Value = setconnum(numx3.Value, numy3.Value)
        num4.Value = setconnum(numx4.Value, numy4.Value)
        num5.Value = setconnum(numx5.Value, numy5.Value)
        num6.Value = setconnum(numx6.Value, numy6.Value)
        num7.Value = setconnum(numx7.Value, numy7.Value)
        num8.Value = setconnum(numx8.Value, numy8.Value)
        num9.Value = setconnum(numx9.Value, numy9.Value)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        ' The warning doesn't stop the save. With an empty list every slot is rebound to 0, and
        ' those zeros are saved.
        If ListBox1.Items.Count = 0 Then
            MsgBox("未指定应用！")
        End If
        ' Bindings are recomputed from the coordinate fields before saving, so hand-typed index
        ' values are replaced.
        getconnum()
        cIni.SetValue("GTWND", "NUM0", num0.Value.ToString)
        cIni.SetValue("GTWND", "NUM1", num1.Value.ToString)
        cIni.SetValue("GTWND", "NUM2", num2.Value.ToString)
        cIni.SetValue("GTWND", "NUM3", num3.Value.ToString)
        cIni.SetValue("GTWND", "NUM4", num4.Value.ToString)
        cIni.SetValue("GTWND", "NUM5", num5.Value.ToString)
        cIni.SetValue("GTWND", "NUM6", num6.Value.ToString)
        cIni.SetValue("GTWND", "NUM7", num7.Value.ToString)
        cIni.SetValue("GTWND", "NUM8", num8.Value.ToString)
        cIni.SetValue("GTWND", "NUM9", num9.Value.ToString)
        cIni.SetValue("GTWND", "NUMX0", numx0.Value.ToString)
        cIni.SetValue("GTWND", "NUMX1", numx1.Value.ToString)
        cIni.SetValue("GTWND", "NUMX2", numx2.Value.ToString)
        cIni.SetValue("GTWND", "NUMX3", numx3.Value.ToString)
        cIni.SetValue("GTWND", "NUMX4", numx4.Value.ToString)
        cIni.SetValue("GTWND", "NUMX5", numx5.Value.ToString)
        cIni.SetValue("GTWND", "NUMX6", numx6.Value.ToString)
        cIni.SetValue("GTWND", "NUMX7", numx7.Value.ToString)
        cIni.SetValue("GTWND", "NUMX8", numx8.Value.ToString)
        cIni.SetValue("GTWND", "NUMX9", numx9.Value.ToString)
        cIni.SetValue("GTWND", "NUMY0", numy0.Value.ToString)
        cIni.SetValue("GTWND", "NUMY1", numy1.Value.ToString)
        cIni.SetValue("GTWND", "NUMY2", numy2.Value.ToString)
        cIni.SetValue("GTWND", "NUMY3", numy3.Value.ToString)
        cIni.SetValue("GTWND", "NUMY4", numy4.Value.ToString)
        cIni.SetValue("GTWND", "NUMY5", numy5.Value.ToString)
        cIni.SetValue("GTWND", "NUMY6", numy6.Value.ToString)
        cIni.SetValue("GTWND", "NUMY7", numy7.Value.ToString)
        cIni.SetValue("GTWND", "NUMY8", numy8.Value.ToString)
        cIni.SetValue("GTWND", "NUMY9", numy9.Value.ToString)
        MsgBox("保存完成，请重新启动软件！")
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Trim(TextBox1.Text) = "" Then
            Return
        End If
        Dim solp, iss As Integer
        ' The search starts after the selected item, so a second click finds the next match.
        solp = ListBox1.SelectedIndex + 1
        If solp < 0 Then
            solp = 0
        End If
        ' When the last item is selected, the search starts again at the top. Otherwise it runs
        ' only to the end of the list, and a miss leaves the selection unchanged.
        If solp > ListBox1.Items.Count - 1 Then
            solp = 0
        End If
        For iss = solp To ListBox1.Items.Count - 1 Step 1
            ' Option Compare Text makes the search case-insensitive. *, ? and # typed into
            ' TextBox1 act as Like wildcards; a [ is matched as itself.
            If ListBox1.Items(iss) Like "*" + Trim(TextBox1.Text).Replace("[", "[[]") + "*" Then
                ListBox1.SelectedIndex = iss
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sends a fixed test line to the output set in BASESET/PRNCOMM. The default is com1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim prncom As String
        prncom = cIni.GetValue("BASESET", "PRNCOMM", "com1")
        ' Option Compare Text makes this prefix test case-insensitive. A value not starting with
        ' "com" takes the USB route below.
        If Trim(prncom) Like "com*" Then
            port1.PortName = prncom
            If port1.IsOpen = False Then
                port1.Open()
            End If
            Dim cjs_Byte() As Byte
            ' The serial route encodes with the system's default ANSI code page, while the USB
            ' route below uses UTF-8.
            cjs_Byte = System.Text.Encoding.Default.GetBytes("12abcdef" + vbLf)
            port1.Write(cjs_Byte, 0, cjs_Byte.Length)
            port1.Close()
            Return
        End If

        Dim result, hUsb As Integer
        Dim strSend As String
        Dim byteSend() As Byte
        Dim lnWritenBytesNum As Long
        lnWritenBytesNum = 0
        ' 打开打印机
        hUsb = OpenUsb()
        '将要发送的字符串str转换成byte型数据
        strSend = "12abcdef" + vbLf
        byteSend = System.Text.Encoding.UTF8.GetBytes(strSend)
        ' 向打印机发送指令串
        result = WriteUsb(hUsb, byteSend, byteSend.Length, lnWritenBytesNum)
        ' 关闭打印机
        CloseUsb(hUsb)
    End Sub

    ''' <summary>
    ''' Shows the cursor's screen position, so the user can read off values for the numx/numy
    ''' fields.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim xx, yy As Integer
        xx = System.Windows.Forms.Cursor.Position.X
        yy = System.Windows.Forms.Cursor.Position.Y
        labxy.Text = "X=" + xx.ToString + ",Y=" + yy.ToString
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns pcmd1's image into the cursor and captures the mouse to pcmd1. Moves and the release
    ''' anywhere on screen then still reach this control while Timer2 tracks the window underneath.
    ''' </summary>
    Private Sub pcmd1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pcmd1.MouseDown
        Dim hh As IntPtr
        Dim myCursor As Cursor
        Dim bp As System.Drawing.Bitmap = CType(pcmd1.Image, System.Drawing.Bitmap)
        hh = bp.GetHicon
        myCursor = New Cursor(hh)
        Cursor = myCursor
        SetCapture(pcmd1.Handle)
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Ends the pick: stops Timer2, restores the cursor and releases the capture. It then requests
    ''' a repaint of the last window Timer2 drew over on the screen DC.
    ''' </summary>
    Private Sub pcmd1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pcmd1.MouseUp
        Timer2.Enabled = False
        Cursor = Cursors.Default
        ReleaseCapture()
        If hLastwnd > 0 Then
            Dim aRect As New RECT
            InvalidateRect(hLastwnd, aRect, 1)
        End If
    End Sub

    ''' <summary>
    ''' On each tick, finds the window under the cursor, draws a frame around it directly on the
    ''' screen DC, and fills Labtxt, Labzb and labcla from it. cmdqd stays disabled until a window
    ''' is found.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        cmdqd.Enabled = False
        hLastwnd = 0
        Labtxt.Text = ""
        Labzb.Text = ""

        '// 获取桌面
        Dim pnt As New POINTAPI()
        GetCursorPos(pnt)
        Dim hwndScreen As Integer = GetDesktopWindow
        Dim hscreenDC As Integer = GetWindowDC(hwndScreen)
        Dim oldROP As Integer = SetROP2(hscreenDC, 10)
        Dim hwdbase, hwdp As Integer
        hwdbase = WindowFromPoint(pnt.x, pnt.y)
        ' Looks one level down for the first child whose screen rectangle contains the cursor.
        ' That child is preferred over the window WindowFromPoint returned; if none contains the
        ' point, that window is used.
        hwdp = GetWindow(hwdbase, 5)
        Dim selrc As New RECT
        Dim isfind As Boolean = False
        While CBool(hwdp) = True
            GetWindowRect(hwdp, selrc)
            If PtInRect(selrc, pnt) <> 0 Then
                isfind = True
                Exit While
            End If
            hwdp = GetWindow(hwdp, 2)
        End While
        Dim hwindl As Integer = 0

        If isfind = True Then
            isfind = False
            hwindl = hwdp
        Else
            hwindl = hwdbase
        End If
        hLastwnd = hwindl
        ' With no window found, the DC state is restored and released, and the labels stay
        ' cleared.
        If hwindl = 0 Then
            SetROP2(hscreenDC, oldROP)
            ReleaseDC(hwndScreen, hscreenDC)
            Exit Sub
        End If
        Dim r As New RECT
        GetWindowRect(hwindl, r)
        ' Clips the frame to the primary screen's bounds before drawing.
        If r.Left < 0 Then
            r.Left = 0
        End If
        If r.Top < 0 Then
            r.Top = 0
        End If
        If r.Right > My.Computer.Screen.Bounds.Width Then
            r.Right = My.Computer.Screen.Bounds.Width
        End If
        If r.Bottom > My.Computer.Screen.Bounds.Height Then
            r.Bottom = My.Computer.Screen.Bounds.Height
        End If
        ' Draws the same rectangle twice, 150 ms apart, with a 3-pixel pen and the raster mode set
        ' above. Both the mode and the pen are restored or deleted before the DC is released.
        Dim myPen As Integer = CreatePen(0, 3, 0)
        Dim hPrevPen As Integer = SelectObject(hscreenDC, myPen)
        Rectangle(hscreenDC, r.Left, r.Top, r.Right, r.Bottom)
        Sleep(150)
        Rectangle(hscreenDC, r.Left, r.Top, r.Right, r.Bottom)
        SetROP2(hscreenDC, oldROP)
        SelectObject(hscreenDC, hPrevPen)
        DeleteObject(myPen)
        ' 释放DC
        ReleaseDC(hwndScreen, hscreenDC)
        Dim result As Integer
        hscreenDC = 0
        ' Reads at most 255 characters of the window's text. Labzb gets the edges as
        ' "left,top,right,bottom", which cmdqd splits back apart.
        Dim sb As New System.Text.StringBuilder(255)
        SendMessage(hwindl, WM_GETTEXT, 255, sb)
        Labtxt.Text = sb.ToString
        Labzb.Text = r.Left.ToString + "," + r.Top.ToString + "," + r.Right.ToString + "," + r.Bottom.ToString
        cmdqd.Enabled = True

        Dim strClassName As String
        Dim intClassNameLength As Integer
        strClassName = Space(255)
        intClassNameLength = Len(strClassName)
        ' Reuses sb for the class name, overwriting the window text already copied into Labtxt. A
        ' failed call leaves labcla showing the previous window's class.
        result = GetClassName(hwindl, sb, intClassNameLength)
        If result = 0 Then
            Exit Sub
        End If
        labcla.Text = sb.ToString
        ' For list-box classes that report a positive count, labcla shows the text of item 0
        ' instead of the class name.
        If labcla.Text Like "*LISTBOX*" Then
            Dim y As Integer
            y = SendMessagea(hwindl, &H18B, 0, 0)
            If y > 0 Then
                SendMessage(hwindl, &H189, 0, sb)
                labcla.Text = sb.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the last picked window to the choice made by the radio buttons. rd0 sets the target
    ''' title, and rd1–rd10 fill slots 0–9. Nothing is saved to the settings except the rd0 case;
    ''' Button2 does the rest.
    ''' </summary>
    Private Sub cmdqd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdqd.Click
        Dim i1() As String
        ' Setting Txtbt before calling Button1_Click matters, because that handler enumerates and
        ' saves whatever title Txtbt holds. The picked window's top-left corner is then stored as
        ' NUMXM/NUMYM.
        If rd0.Checked = True Then
            If Trim(Labtxt.Text) = "" Then
                Exit Sub
            End If
            Txtbt.Text = Labtxt.Text
            Button1_Click(sender, e)
            i1 = Labzb.Text.Split(",")
            cIni.SetValue("GTWND", "NUMXM", i1(0))
            cIni.SetValue("GTWND", "NUMYM", i1(1))
            Exit Sub
        End If
        If Labzb.Text = "" Then
            Exit Sub
        End If
        Dim i2() As String
        i2 = Labzb.Text.Split(",")
        ' Example: Labzb "120,340,260,362" with rd3 checked sets numx2=120, numy2=340, numr2=260
        ' and numb2=362. CInt and the NumericUpDown ranges throw on values they can't take.
        If rd1.Checked = True Then
            da0.Text = Labtxt.Text
            numx0.Value = CInt(i2(0))
            numy0.Value = CInt(i2(1))
            numr0.Value = CInt(i2(2))
            numb0.Value = CInt(i2(3))
        ElseIf rd2.Checked = True Then
            da1.Text = Labtxt.Text
            numx1.Value = CInt(i2(0))
            numy1.Value = CInt(i2(1))
            numr1.Value = CInt(i2(2))
            numb1.Value = CInt(i2(3))
        ElseIf rd3.Checked = True Then
            da2.Text = Labtxt.Text
            numx2.Value = CInt(i2(0))
            numy2.Value = CInt(i2(1))
            numr2.Value = CInt(i2(2))
            numb2.Value = CInt(i2(3))
        ElseIf rd4.Checked = True Then
            da3.Text = Labtxt.Text
            numx3.Value = CInt(i2(0))
            numy3.Value = CInt(i2(1))
            numr3.Value = CInt(i2(2))
            numb3.Value = CInt(i2(3))
        ElseIf rd5.Checked = True Then
            da4.Text = Labtxt.Text
            numx4.Value = CInt(i2(0))
            numy4.Value = CInt(i2(1))
            numr4.Value = CInt(i2(2))
            numb4.Value = CInt(i2(3))
        ElseIf rd6.Checked = True Then
            da5.Text = Labtxt.Text
            numx5.Value = CInt(i2(0))
            numy5.Value = CInt(i2(1))
            numr5.Value = CInt(i2(2))
            numb5.Value = CInt(i2(3))
        ElseIf rd7.Checked = True Then
            da6.Text = Labtxt.Text
            numx6.Value = CInt(i2(0))
            numy6.Value = CInt(i2(1))
            numr6.Value = CInt(i2(2))
            numb6.Value = CInt(i2(3))
        ElseIf rd8.Checked = True Then
            da7.Text = Labtxt.Text
            numx7.Value = CInt(i2(0))
            numy7.Value = CInt(i2(1))
            numr7.Value = CInt(i2(2))
            numb7.Value = CInt(i2(3))
        ElseIf rd9.Checked = True Then
            da8.Text = Labtxt.Text
            numx8.Value = CInt(i2(0))
            numy8.Value = CInt(i2(1))
            numr8.Value = CInt(i2(2))
            numb8.Value = CInt(i2(3))
        ElseIf rd10.Checked = True Then
            numx9.Value = CInt(i2(0))
            numy9.Value = CInt(i2(1))
            numr9.Value = CInt(i2(2))
            numb9.Value = CInt(i2(3))
        End If
    End Sub

    ''' <summary>
    ''' Uses the window at screen point 100,50 to set the target. It climbs GetParent until no
    ''' parent remains, then takes that window's title and top-left corner.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        '"给标题赋值"
        Dim idl, hdw As Integer
        Dim sb As New System.Text.StringBuilder(255)
        idl = WindowFromPoint(100, 50)
        If idl = 0 Then
            Exit Sub
        End If
        hdw = GetParent(idl)
        Dim khdw As Integer

        khdw = idl
        While hdw > 0
            khdw = hdw
            hdw = GetParent(hdw)
        End While
        SendMessage(khdw, WM_GETTEXT, 255, sb)
        Txtbt.Text = sb.ToString
        Dim rc As RECT
        GetWindowRect(khdw, rc)
        cIni.SetValue("GTWND", "NUMXM", rc.Left.ToString)
        cIni.SetValue("GTWND", "NUMYM", rc.Top.ToString)
        ' Runs after Txtbt is set, so the enumeration and the saved title use the window just
        ' found.
        Button1_Click(sender, e)
    End Sub

End Class
