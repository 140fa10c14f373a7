''' <summary>
''' Lets the user define, test and store screen regions that are captured from two target windows
''' and passed to character recognition, with every setting kept in cIni. Twelve radio buttons map
''' to numbered slots 1 to 12, whose corners, threshold and TSNOT flag live under GPOS keys ending
''' in that number. Setvarpos loads the checked slot into the editors and SaveItemPos writes it
''' back. Windows are found by title or by a screen point, and each window's saved origin is
''' compared with its current position to give an offset passed to GetSerPic. Button3 captures and
''' stores the edited region, while Button1 captures the stored region and recognises it through
''' getpic.
''' </summary>
Public Class Form2
    Const COLOR_WHITE = 0
    Const COLOR_BLACK = 1
    ''' <summary>
    ''' Handle of the window titled in txtwndtxt; every slot except rdincph2 captures from it. Zero
    ''' means it is not resolved, and the capture code then applies no offset.
    ''' </summary>
    Dim lDeschwnd As Integer = 0
    ''' <summary>
    ''' Handle of the window titled in txtwndtxt0, used only when rdincph2 is checked. It is
    ''' resolved again from the title before each capture, from a screen point by cmdget0, or in
    ''' cmdmwnd0.
    ''' </summary>
    Dim lDeschwnd0 As Integer = 0
    Dim Threshold_ As Byte = 200
    Dim chrt(15, 0) As Integer
    Dim chrt2(16, 0) As Integer
    Dim chrt3(16, 0) As Integer
    Dim chrt4(16, 0) As Integer

    Dim arrchr() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "P", "Q", "R", _
                      "S", "T", "U", "V", "W", "X", "Y", "Z", _
                      "苏", "沪", "皖", "浙", "赣", "鲁", "京", "津", "冀", "晋", "蒙", "辽", _
                      "吉", "黑", "闽", "豫", "鄂", "湘", "粤", "桂", "琼", "渝", "川", "黔", _
                      "云", "藏", "陕", "甘", "青", "宁", "新", "南", "警", "时", "分", "秒", "元", "1"}

    ''' <summary>
    ''' Shows the live screen cursor position so the user can read off corner coordinates; pressing
    ''' Ctrl in Form2_KeyDown copies the same values into the focused pair.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        labxy.Text = "X=" & Cursor.Position.X.ToString & ",Y=" & Cursor.Position.Y.ToString
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Loads the checked radio button's slot into x1/y1/x2/y2, numyz and chklt. Slot numbers follow
    ''' the branch order 1 to 12 and must match the numbers SaveItemPos and Button1_Click use for
    ''' the same button. It runs from Form2_Shown and from the radios' CheckedChanged handlers.
    ''' Because unchecking one radio also raises that event, it can run twice per switch, and both
    ''' runs reload the slot that is now checked.
    ''' </summary>
    Private Sub Setvarpos()
        ' A TS value that is not numeric, or lies outside numyz's Minimum..Maximum, makes its
        ' assignment raise. Resume Next then skips that line, and numyz keeps its previous value.
        On Error Resume Next
        ' Cleared first so that a slot whose TSNOT key is missing or not "1" ends unchecked
        ' instead of inheriting the previous slot's state.
        chklt.Checked = False
        If rdincph2.Checked Then
            x1.Text = cIni.GetValue("GPOS", "FX1", "0")
            y1.Text = cIni.GetValue("GPOS", "FY1", "0")
            x2.Text = cIni.GetValue("GPOS", "LX1", "0")
            y2.Text = cIni.GetValue("GPOS", "LY1", "0")
            ' The threshold defaults to 180 for a slot never saved, while its coordinates default
            ' to 0.
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS1", "180"))
            If cIni.GetValue("GPOS", "TSNOT1", "0") = "1" Then chklt.Checked = True

        ElseIf rdoutcph2.Checked Then

            ' Slot 2; each following branch repeats the same six reads with its own number.
            x1.Text = cIni.GetValue("GPOS", "FX2", "0")
            y1.Text = cIni.GetValue("GPOS", "FY2", "0")
            x2.Text = cIni.GetValue("GPOS", "LX2", "0")
            y2.Text = cIni.GetValue("GPOS", "LY2", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS2", "180"))
            If cIni.GetValue("GPOS", "TSNOT2", "0") = "1" Then chklt.Checked = True
        ElseIf rdjrsj2.Checked Then

            x1.Text = cIni.GetValue("GPOS", "FX3", "0")
            y1.Text = cIni.GetValue("GPOS", "FY3", "0")
            x2.Text = cIni.GetValue("GPOS", "LX3", "0")
            y2.Text = cIni.GetValue("GPOS", "LY3", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS3", "180"))
            If cIni.GetValue("GPOS", "TSNOT3", "0") = "1" Then chklt.Checked = True
        ElseIf rdlksj2.Checked Then
            x1.Text = cIni.GetValue("GPOS", "FX4", "0")
            y1.Text = cIni.GetValue("GPOS", "FY4", "0")
            x2.Text = cIni.GetValue("GPOS", "LX4", "0")
            y2.Text = cIni.GetValue("GPOS", "LY4", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS4", "180"))
            If cIni.GetValue("GPOS", "TSNOT4", "0") = "1" Then chklt.Checked = True
        ElseIf rdss2.Checked Then

            x1.Text = cIni.GetValue("GPOS", "FX5", "0")
            y1.Text = cIni.GetValue("GPOS", "FY5", "0")
            x2.Text = cIni.GetValue("GPOS", "LX5", "0")
            y2.Text = cIni.GetValue("GPOS", "LY5", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS5", "180"))
            If cIni.GetValue("GPOS", "TSNOT5", "0") = "1" Then chklt.Checked = True
        ElseIf rdje2.Checked Then
            x1.Text = cIni.GetValue("GPOS", "FX6", "0")
            y1.Text = cIni.GetValue("GPOS", "FY6", "0")
            x2.Text = cIni.GetValue("GPOS", "LX6", "0")
            y2.Text = cIni.GetValue("GPOS", "LY6", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS6", "180"))
            If cIni.GetValue("GPOS", "TSNOT6", "0") = "1" Then chklt.Checked = True
        ElseIf rdsycw.Checked Then

            x1.Text = cIni.GetValue("GPOS", "FX7", "0")
            y1.Text = cIni.GetValue("GPOS", "FY7", "0")
            x2.Text = cIni.GetValue("GPOS", "LX7", "0")
            y2.Text = cIni.GetValue("GPOS", "LY7", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS7", "180"))
            If cIni.GetValue("GPOS", "TSNOT7", "0") = "1" Then chklt.Checked = True
        ElseIf rdoutcpzero.Checked Then

            x1.Text = cIni.GetValue("GPOS", "FX8", "0")
            y1.Text = cIni.GetValue("GPOS", "FY8", "0")
            x2.Text = cIni.GetValue("GPOS", "LX8", "0")
            y2.Text = cIni.GetValue("GPOS", "LY8", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS8", "180"))
            If cIni.GetValue("GPOS", "TSNOT8", "0") = "1" Then chklt.Checked = True
        ElseIf rdjrsjzero.Checked Then

            x1.Text = cIni.GetValue("GPOS", "FX9", "0")
            y1.Text = cIni.GetValue("GPOS", "FY9", "0")
            x2.Text = cIni.GetValue("GPOS", "LX9", "0")
            y2.Text = cIni.GetValue("GPOS", "LY9", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS9", "180"))
            If cIni.GetValue("GPOS", "TSNOT9", "0") = "1" Then chklt.Checked = True
        ElseIf rdczy.Checked Then

            x1.Text = cIni.GetValue("GPOS", "FX10", "0")
            y1.Text = cIni.GetValue("GPOS", "FY10", "0")
            x2.Text = cIni.GetValue("GPOS", "LX10", "0")
            y2.Text = cIni.GetValue("GPOS", "LY10", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS10", "180"))
            If cIni.GetValue("GPOS", "TSNOT10", "0") = "1" Then chklt.Checked = True
        ElseIf rdjezero.Checked Then

            x1.Text = cIni.GetValue("GPOS", "FX11", "0")
            y1.Text = cIni.GetValue("GPOS", "FY11", "0")
            x2.Text = cIni.GetValue("GPOS", "LX11", "0")
            y2.Text = cIni.GetValue("GPOS", "LY11", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS11", "180"))
            If cIni.GetValue("GPOS", "TSNOT11", "0") = "1" Then chklt.Checked = True
        ElseIf rdsszero.Checked Then

            x1.Text = cIni.GetValue("GPOS", "FX12", "0")
            y1.Text = cIni.GetValue("GPOS", "FY12", "0")
            x2.Text = cIni.GetValue("GPOS", "LX12", "0")
            y2.Text = cIni.GetValue("GPOS", "LY12", "0")
            numyz.Value = CInt(cIni.GetValue("GPOS", "TS12", "180"))
            If cIni.GetValue("GPOS", "TSNOT12", "0") = "1" Then chklt.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Applies the edited region. It normalises the coordinates, stores three BASESET flags,
    ''' resolves the target window and captures the region with the same offset rule as getpic. It
    ''' then shows the result in pic2 and stores the region into the checked slot. Unlike
    ''' Button1_Click, it captures from the coordinates in the text boxes rather than from stored
    ''' ones.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        ' Non-numeric boxes, including empty ones (the KeyPress filters still allow deleting
        ' everything), become "0", so the CInt calls below and the stored values get a number.
        If Not IsNumeric(x1.Text) Then x1.Text = "0"
        If Not IsNumeric(y1.Text) Then y1.Text = "0"
        If Not IsNumeric(x2.Text) Then x2.Text = "0"
        If Not IsNumeric(y2.Text) Then y2.Text = "0"
        ' Each checkbox is stored as "1" or "0"; Form2_Load reads OUTTOIN, FEEZEROIN and INOUTSAME
        ' back with the same encoding.
        Dim defzz As String = "0"
        If chkoutemp.Checked Then defzz = "1"
        cIni.SetValue("BASESET", "OUTTOIN", defzz)
        defzz = "0"
        If chkje0jc.Checked Then defzz = "1"
        cIni.SetValue("BASESET", "FEEZEROIN", defzz)
        defzz = "0"
        If chkjcsame.Checked Then defzz = "1"
        cIni.SetValue("BASESET", "INOUTSAME", defzz)
        Dim myhwndstr As String
        myhwndstr = txtwndtxt0.Text
        ' An empty title gives handle 0 without calling FindWindow. Otherwise FindWindow looks the
        ' handle up by exact title, so a window whose title has changed resolves to 0.
        If Trim(myhwndstr) = "" Then : lDeschwnd0 = 0
        Else : lDeschwnd0 = FindWindow(vbNullString, myhwndstr)
        End If
        myhwndstr = txtwndtxt.Text
        If Trim(myhwndstr) = "" Then : lDeschwnd = 0
        Else : lDeschwnd = FindWindow(vbNullString, myhwndstr)
        End If
        Dim xm As Integer = 0
        Dim ym As Integer = 0
        Dim liswnd As Integer = 0
        ' The rdincph2 slot captures from the window in txtwndtxt0; all other slots capture from
        ' the one in txtwndtxt.
        If rdincph2.Checked Then
            liswnd = lDeschwnd0
        Else
            liswnd = lDeschwnd
        End If
        ' With no handle the offset stays (0,0). In STRONGREC mode (iSysSbms = 1), the offset is
        ' the negated saved origin: a saved origin of (100,40) gives (-100,-40). Otherwise it is
        ' how far the window has moved since its origin was saved: a current Left of 150 against a
        ' saved inmainx of 100 gives xm = 50.
        If liswnd > 0 Then
            If iSysSbms = 1 Then
                If rdincph2.Checked Then
                    xm = -inmainInx
                    ym = -inmainIny
                Else
                    xm = -inmainx
                    ym = -inmainy
                End If
            Else
                Dim wndrt As RECT
                ' If GetWindowRect returns 0 (failure), the offset stays (0,0).
                If GetWindowRect(liswnd, wndrt) > 0 Then
                    If rdincph2.Checked Then
                        xm = wndrt.Left - inmainInx
                        ym = wndrt.Top - inmainIny
                    Else
                        xm = wndrt.Left - inmainx
                        ym = wndrt.Top - inmainy
                    End If
                End If
            End If
        End If
        Dim picx As Image = GetSerPic(CInt(x1.Text), CInt(y1.Text), CInt(x2.Text), CInt(y2.Text), liswnd, xm, ym)
        ' Optional snapshot written beside the executable, named Sa plus a 14-digit year-to-second
        ' timestamp, so snapshots list in time order. Under Resume Next, a Save that raises is
        ' skipped and the handler goes on.
        If CheckBox1.Checked Then
            picx.Save(PathAdd(Application.StartupPath, "Sa" & Format(Now, "yyyyMMddHHmmss") & ".bmp"))
        End If


        ' A missing image ends the handler only when all four coordinates are positive. With any
        ' coordinate at 0, pic2 is given the empty result and the slot is still stored.
        If picx Is Nothing And CInt(x1.Text) > 0 And CInt(y1.Text) > 0 And CInt(x2.Text) > 0 And CInt(y2.Text) > 0 Then Exit Sub
        pic2.Image = picx
        ' The branch order matches Setvarpos, so each radio button reads and writes the same GPOS
        ' slot.
        If rdincph2.Checked Then
            SaveItemPos(1)

        ElseIf rdoutcph2.Checked Then

            SaveItemPos(2)
        ElseIf rdjrsj2.Checked Then

            SaveItemPos(3)
        ElseIf rdlksj2.Checked Then

            SaveItemPos(4)
        ElseIf rdss2.Checked Then

            SaveItemPos(5)
        ElseIf rdje2.Checked Then

            SaveItemPos(6)
        ElseIf rdsycw.Checked Then

            SaveItemPos(7)
        ElseIf rdoutcpzero.Checked Then

            SaveItemPos(8)
        ElseIf rdjrsjzero.Checked Then

            SaveItemPos(9)
        ElseIf rdczy.Checked Then

            SaveItemPos(10)
        ElseIf rdjezero.Checked Then

            SaveItemPos(11)
        ElseIf rdsszero.Checked Then

            SaveItemPos(12)
        End If

        ' Shows the handle and offset that were actually used, which lets the user see whether the
        ' window was found.
        r1.Text = "wnd=" & liswnd.ToString & ",addx=" & xm.ToString & ",addy=" & ym.ToString
    End Sub
    ''' <summary>
    ''' Writes the editor values under GPOS keys formed from a prefix plus idx; for example, idx 3
    ''' gives FX3, FY3, LX3, LY3, TS3 and TSNOT3. These are the keys Setvarpos and Button1_Click
    ''' read. Coordinates are stored as typed text, and TSNOT is "1" only when chklt is checked.
    ''' </summary>
    Private Sub SaveItemPos(idx As Integer)
        cIni.SetValue("GPOS", "FX" & idx.ToString.Trim, x1.Text)
        cIni.SetValue("GPOS", "FY" & idx.ToString.Trim, y1.Text)
        cIni.SetValue("GPOS", "LX" & idx.ToString.Trim, x2.Text)
        cIni.SetValue("GPOS", "LY" & idx.ToString.Trim, y2.Text)
        cIni.SetValue("GPOS", "TS" & idx.ToString.Trim, numyz.Value.ToString)
        Dim ttsnot As String = "0"
        If chklt.Checked Then
            ttsnot = "1"
        End If
        cIni.SetValue("GPOS", "TSNOT" & idx.ToString.Trim, ttsnot)
    End Sub
    ''' <summary>
    ''' Delegate matching Btn_SetText's signature, so setcontext can pass it to Invoke.
    ''' </summary>
    Public Delegate Sub SetText(ByVal tcontr As TextBox, ByVal [text] As String, sxx As String)
    ''' <summary>
    ''' Invoke runs Btn_SetText synchronously on the thread that owns the form, so code on another
    ''' thread can update a TextBox; the caller blocks until the update is done.
    ''' </summary>
    Private Sub setcontext(ByVal tcontr As TextBox, ByVal str As String, sxx As String)
        Dim setter As SetText = New SetText(AddressOf Btn_SetText)
        Invoke(setter, tcontr, str, sxx)
    End Sub
    Private Sub Btn_SetText(ByVal tcontr As TextBox, ByVal str As String, sxx As String)
        ' sxx "0" replaces the text. Any other value appends str on a new line, except that a
        ' blank box is simply replaced, so no leading empty line appears.
        If sxx = "0" Then
            tcontr.Text = str
        Else
            If Trim(tcontr.Text) = "" Then : tcontr.Text = str
            Else : tcontr.Text = tcontr.Text & vbCrLf & str
            End If
        End If

    End Sub

    ''' <summary>
    ''' After the form closes, it is disposed and frmset is made visible and restored to normal
    ''' size; errors in this sequence are ignored.
    ''' </summary>
    Private Sub Form2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        Me.Dispose()
        frmset.Visible = True
        frmset.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Calls getsysini every time the form starts closing, whether through Button2 or the window's
    ''' close box.
    ''' </summary>
    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call getsysini()
    End Sub

    ''' <summary>
    ''' Stores the STRONGREC switch and its type, and copies both into iSysSbms and iSysSbms2 at
    ''' once, so the next capture uses the new offset rule without reloading. When chkzjsb is off,
    ''' the type is stored as "0" whatever comsb shows.
    ''' </summary>
    Private Sub savesbms()
        Dim ssbms As String = "0"
        Dim sbmstyp As String = "0"
        If chkzjsb.Checked Then : ssbms = "1"
            sbmstyp = comsb.SelectedIndex.ToString
        End If
        cIni.SetValue("BASESET", "STRONGREC", ssbms)
        cIni.SetValue("BASESET", "STRONGRECTYP", sbmstyp)
        iSysSbms = CInt(ssbms)
        iSysSbms2 = CInt(sbmstyp)
    End Sub

    Private Sub Form2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Pressing Ctrl while either box of a coordinate pair has focus fills both boxes with the
        ' current screen cursor position, so the user can point at a spot instead of typing. The
        ' first matching pair wins. e.Control is true for any key pressed while Ctrl is held,
        ' including Ctrl itself.
        If e.Control Then : If x1.Focused Or y1.Focused Then
                x1.Text = Cursor.Position.X.ToString
                y1.Text = Cursor.Position.Y.ToString
            ElseIf x2.Focused Or y2.Focused Then
                x2.Text = Cursor.Position.X.ToString
                y2.Text = Cursor.Position.Y.ToString
            ElseIf tmousex.Focused Or tmousey.Focused Then
                tmousex.Text = Cursor.Position.X.ToString
                tmousey.Text = Cursor.Position.Y.ToString
            ElseIf tbx1.Focused Or tby1.Focused Then
                tbx1.Text = Cursor.Position.X.ToString
                tby1.Text = Cursor.Position.Y.ToString
            ElseIf tbx2.Focused Or tby2.Focused Then
                tbx2.Text = Cursor.Position.X.ToString
                tby2.Text = Cursor.Position.Y.ToString
            ElseIf tmx1.Focused Or tmy1.Focused Then
                tmx1.Text = Cursor.Position.X.ToString
                tmy1.Text = Cursor.Position.Y.ToString
            End If

        End If
    End Sub

    ''' <summary>
    ''' Restores saved settings into the controls and globals. In the STRONGREC branch, chkzjsb is
    ''' checked and iSysSbms is set, and comsb is enabled only in that mode; a STRONGRECTYP other
    ''' than "1" counts as 0. The saved window origins are loaded into inmainx/inmainy and
    ''' inmainInx/inmainIny, which the capture code subtracts from each window's current position.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' An unreadable or non-numeric setting skips just that assignment and leaves the control
        ' or global at its previous value.
        On Error Resume Next
        txtwndtxt.Text = cIni.GetValue("BASESET", "PROGTXT", "")
        txtwndtxt0.Text = cIni.GetValue("BASESET", "PROGTXTIN", "")
        If cIni.GetValue("BASESET", "WINNOTMIN", "0") = "1" Then : chknomin.Checked = True
        End If
        If cIni.GetValue("BASESET", "OUTTOIN", "0") = "1" Then : chkoutemp.Checked = True
        End If
        Dim sysinx As String = cIni.GetValue("BASESET", "STRONGREC", "0")
        ' Preset to 0 so comsb has a selection even when STRONGREC is off.
        comsb.SelectedIndex = 0
        If sysinx = "1" Then : iSysSbms = 1
            chkzjsb.Checked = True
            comsb.Enabled = True
            sysinx = cIni.GetValue("BASESET", "STRONGRECTYP", "0")
            If sysinx = "1" Then : comsb.SelectedIndex = 1 : iSysSbms2 = 1
            Else : comsb.SelectedIndex = 0 : iSysSbms2 = 0
            End If
        Else : iSysSbms = 0
            comsb.Enabled = False
        End If
        ' Handles are looked up from the loaded titles. A window that is not open yet gives 0, and
        ' later captures resolve the titles again anyway.
        Dim hdlstr As String = txtwndtxt0.Text
        lDeschwnd0 = FindWindow(vbNullString, hdlstr)
        hdlstr = txtwndtxt.Text
        lDeschwnd = FindWindow(vbNullString, hdlstr)
        inmainx = CInt(cIni.GetValue("GTWND", "NUMXM", "0"))
        inmainy = CInt(cIni.GetValue("GTWND", "NUMYM", "0"))
        inmainInx = CInt(cIni.GetValue("GTWND", "NUMXMIN", "0"))
        inmainIny = CInt(cIni.GetValue("GTWND", "NUMYMIN", "0"))
        tmousex.Text = cIni.GetValue("BASESET", "BEFOREX", "0")
        tmousey.Text = cIni.GetValue("BASESET", "BEFOREY", "0")
        tbx1.Text = cIni.GetValue("BASESET", "BEFORECX1", "0")
        tby1.Text = cIni.GetValue("BASESET", "BEFORECY1", "0")
        tbx2.Text = cIni.GetValue("BASESET", "BEFORECX2", "0")
        tby2.Text = cIni.GetValue("BASESET", "BEFORECY2", "0")
        ' Setting these boxes raises their TextChanged handlers below, which write the same values
        ' back to BEFOREPIX, BEFOREPIX2 and MAFTERPIX.
        tlftpix.Text = cIni.GetValue("BASESET", "BEFOREPIX", "0")
        tlftpix2.Text = cIni.GetValue("BASESET", "BEFOREPIX2", "0")
        tjehzxs.Text = cIni.GetValue("BASESET", "MAFTERPIX", "0")
        sysinx = cIni.GetValue("BASESET", "FEEZEROIN", "0")
        If sysinx = "1" Then : chkje0jc.Checked = True
        End If
        sysinx = cIni.GetValue("BASESET", "INOUTSAME", "0")
        If sysinx = "1" Then : chkjcsame.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Loads the checked slot once the form is on screen, after Form2_Load has filled the other
    ''' settings.
    ''' </summary>
    Private Sub Form2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call Setvarpos()
    End Sub

    ''' <summary>
    ''' Each radio's CheckedChanged handler reloads the editors for whichever slot is now checked.
    ''' </summary>
    Private Sub rdjrsj2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdjrsj2.CheckedChanged
        Call Setvarpos()
    End Sub

    Private Sub rdincph2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdincph2.CheckedChanged
        Call Setvarpos()
    End Sub

    Private Sub rdss2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdss2.CheckedChanged
        Call Setvarpos()
    End Sub

    Private Sub rdje2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdje2.CheckedChanged
        Call Setvarpos()
    End Sub
    ''' <summary>
    ''' Captures a region given directly as screen coordinates and runs recognition on it. The
    ''' target window and offset are chosen exactly as in Button3_Click. ilx and iyz, along with r1,
    ''' are passed through to sGetRecoChr, and its result goes into TextBox1.
    ''' </summary>
    Private Sub getpic(ByVal ilx As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal iyz As Integer)
        Dim myhwndstr As String
        myhwndstr = txtwndtxt0.Text
        If Trim(myhwndstr) = "" Then : lDeschwnd0 = 0
        Else : lDeschwnd0 = FindWindow(vbNullString, myhwndstr)
        End If
        myhwndstr = txtwndtxt.Text
        If Trim(myhwndstr) = "" Then : lDeschwnd = 0
        Else : lDeschwnd = FindWindow(vbNullString, myhwndstr)
        End If
        Dim xm As Integer = 0
        Dim ym As Integer = 0
        Dim liswnd As Integer = 0
        If rdincph2.Checked Then
            liswnd = lDeschwnd0
        Else
            liswnd = lDeschwnd
        End If
        If liswnd > 0 Then
            If iSysSbms = 1 Then
                If rdincph2.Checked Then
                    xm = -inmainInx
                    ym = -inmainIny
                Else
                    xm = -inmainx
                    ym = -inmainy
                End If
            Else
                Dim wndrt As RECT
                If GetWindowRect(liswnd, wndrt) > 0 Then
                    If rdincph2.Checked Then
                        xm = wndrt.Left - inmainInx
                        ym = wndrt.Top - inmainIny
                    Else
                        xm = wndrt.Left - inmainx
                        ym = wndrt.Top - inmainy
                    End If
                End If
            End If
        End If
        Dim picx As Image = GetSerPic(x1, y1, x2, y2, liswnd, xm, ym)
        ' With no image, pic2 and TextBox1 keep their previous content.
        If picx Is Nothing Then
            Exit Sub
        End If
        pic2.Image = picx
        ' Refresh repaints pic2 synchronously, so the captured image is visible before the
        ' recognition call runs.
        pic2.Refresh()
        TextBox1.Text = sGetRecoChr(picx, ilx, r1, iyz)
    End Sub

    ''' <summary>
    ''' Tests recognition for the checked slot using the coordinates and threshold last stored by
    ''' Button3_Click, not the values currently in the editors. sxx selects the mode passed to
    ''' getpic as ilx.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim tx1 As Integer = 0
        Dim ty1 As Integer = 0
        Dim tx2 As Integer = 0
        Dim ty2 As Integer = 0
        ' Stays 0 when rdincph2 is checked or no radio is checked, since no branch below assigns
        ' it in those cases.
        Dim sxx As Integer
        Dim sy As Integer = 180
        If rdincph2.Checked Then
            ' The cIni string is converted to Integer implicitly. A non-numeric value makes the
            ' line raise, and Resume Next then leaves the earlier value (0, or 180 for sy).
            tx1 = cIni.GetValue("GPOS", "FX1", "0")
            ty1 = cIni.GetValue("GPOS", "FY1", "0")
            tx2 = cIni.GetValue("GPOS", "LX1", "0")
            ty2 = cIni.GetValue("GPOS", "LY1", "0")
            sy = cIni.GetValue("GPOS", "TS1", "180")
        ElseIf rdoutcph2.Checked Then
            sxx = 1
            tx1 = cIni.GetValue("GPOS", "FX2", "0")
            ty1 = cIni.GetValue("GPOS", "FY2", "0")
            tx2 = cIni.GetValue("GPOS", "LX2", "0")
            ty2 = cIni.GetValue("GPOS", "LY2", "0")
            sy = cIni.GetValue("GPOS", "TS2", "180")
        ElseIf rdjrsj2.Checked Then
            sxx = 2
            tx1 = cIni.GetValue("GPOS", "FX3", "0")
            ty1 = cIni.GetValue("GPOS", "FY3", "0")
            tx2 = cIni.GetValue("GPOS", "LX3", "0")
            ty2 = cIni.GetValue("GPOS", "LY3", "0")
            sy = cIni.GetValue("GPOS", "TS3", "180")
        ElseIf rdlksj2.Checked Then
            sxx = 3
            tx1 = cIni.GetValue("GPOS", "FX4", "0")
            ty1 = cIni.GetValue("GPOS", "FY4", "0")
            tx2 = cIni.GetValue("GPOS", "LX4", "0")
            ty2 = cIni.GetValue("GPOS", "LY4", "0")
            sy = cIni.GetValue("GPOS", "TS4", "180")
        ElseIf rdss2.Checked Then
            sxx = 4
            tx1 = cIni.GetValue("GPOS", "FX5", "0")
            ty1 = cIni.GetValue("GPOS", "FY5", "0")
            tx2 = cIni.GetValue("GPOS", "LX5", "0")
            ty2 = cIni.GetValue("GPOS", "LY5", "0")
            sy = cIni.GetValue("GPOS", "TS5", "180")
        ElseIf rdje2.Checked Then
            sxx = 5
            tx1 = cIni.GetValue("GPOS", "FX6", "0")
            ty1 = cIni.GetValue("GPOS", "FY6", "0")
            tx2 = cIni.GetValue("GPOS", "LX6", "0")
            ty2 = cIni.GetValue("GPOS", "LY6", "0")
            sy = cIni.GetValue("GPOS", "TS6", "180")
        ElseIf rdsycw.Checked Then
            sxx = 6
            tx1 = cIni.GetValue("GPOS", "FX7", "0")
            ty1 = cIni.GetValue("GPOS", "FY7", "0")
            tx2 = cIni.GetValue("GPOS", "LX7", "0")
            ty2 = cIni.GetValue("GPOS", "LY7", "0")
            sy = cIni.GetValue("GPOS", "TS7", "180")
        ElseIf rdoutcpzero.Checked Then
            sxx = 7
            tx1 = cIni.GetValue("GPOS", "FX8", "0")
            ty1 = cIni.GetValue("GPOS", "FY8", "0")
            tx2 = cIni.GetValue("GPOS", "LX8", "0")
            ty2 = cIni.GetValue("GPOS", "LY8", "0")
            sy = cIni.GetValue("GPOS", "TS8", "180")
        ElseIf rdjrsjzero.Checked Then
            sxx = 8
            tx1 = cIni.GetValue("GPOS", "FX9", "0")
            ty1 = cIni.GetValue("GPOS", "FY9", "0")
            tx2 = cIni.GetValue("GPOS", "LX9", "0")
            ty2 = cIni.GetValue("GPOS", "LY9", "0")
            sy = cIni.GetValue("GPOS", "TS9", "180")
        ElseIf rdczy.Checked Then
            sxx = 9
            tx1 = cIni.GetValue("GPOS", "FX10", "0")
            ty1 = cIni.GetValue("GPOS", "FY10", "0")
            tx2 = cIni.GetValue("GPOS", "LX10", "0")
            ty2 = cIni.GetValue("GPOS", "LY10", "0")
            sy = cIni.GetValue("GPOS", "TS10", "180")
        ElseIf rdjezero.Checked Then
            ' rdjezero and rdsszero pass the modes used by rdje2 (5) and rdss2 (4) while reading
            ' their own slots 11 and 12.
            sxx = 5
            tx1 = cIni.GetValue("GPOS", "FX11", "0")
            ty1 = cIni.GetValue("GPOS", "FY11", "0")
            tx2 = cIni.GetValue("GPOS", "LX11", "0")
            ty2 = cIni.GetValue("GPOS", "LY11", "0")
            sy = cIni.GetValue("GPOS", "TS11", "180")
        ElseIf rdsszero.Checked Then
            sxx = 4
            tx1 = cIni.GetValue("GPOS", "FX12", "0")
            ty1 = cIni.GetValue("GPOS", "FY12", "0")
            tx2 = cIni.GetValue("GPOS", "LX12", "0")
            ty2 = cIni.GetValue("GPOS", "LY12", "0")
            sy = cIni.GetValue("GPOS", "TS12", "180")

        End If
        Call getpic(sxx, tx1, ty1, tx2, ty2, sy)


    End Sub

    ''' <summary>
    ''' Stores the strong-recognition settings, then confirms with a message box.
    ''' </summary>
    Private Sub cmdyz_Click(sender As Object, e As EventArgs) Handles cmdyz.Click
        Call savesbms()
        MsgBox("保存完成！")
    End Sub

    ''' <summary>
    ''' Picks the window under the screen point in tmx1/tmy1 but does not store it; cmdmwnd stores
    ''' the title and origin. When igetwndmode is 0, it climbs GetParent until that returns 0, so
    ''' the handle is the top-level ancestor rather than the child control at the point. The title
    ''' read back fills txtwndtxt, which later captures use to find the window again.
    ''' </summary>
    Private Sub cmdget_Click(sender As Object, e As EventArgs) Handles cmdget.Click
        Dim ptx As Integer = CInt(Val(tmx1.Text))
        Dim pty As Integer = CInt(Val(tmy1.Text))
        Dim tmphwnd As Integer
        ' WindowFromPoint returns 0 when no window lies at that point, and the handler then
        ' reports it and stops.
        tmphwnd = WindowFromPoint(ptx, pty)
        If tmphwnd = 0 Then : MsgBox("没有找到窗口") : Exit Sub
        End If
        Dim thwnd As Integer = tmphwnd
        If igetwndmode = 0 Then
            Dim hwd As Integer = GetParent(tmphwnd)
            Do While hwd > 0
                thwnd = hwd
                hwd = GetParent(hwd)
            Loop
        End If
        lDeschwnd = thwnd
        Dim sName As New System.Text.StringBuilder(255)
        ' Copies up to 255 characters of the window title into sName.
        SendMessage(thwnd, WM_GETTEXT, 255, sName)
        txtwndtxt.Text = sName.ToString
    End Sub

    ''' <summary>
    ''' Stores the txtwndtxt window's title, and its current top-left as the origin under GTWND
    ''' NUMXM/NUMYM, and updates inmainx/inmainy. Captures subtract this origin from the window's
    ''' current position, so coordinates measured while the window sits here get an offset of zero.
    ''' In igetwndmode 0 the window is found by title. Otherwise it is the window at tmx1/tmy1 with
    ''' no parent walk, which can be a child control.
    ''' </summary>
    Private Sub cmdmwnd_Click(sender As Object, e As EventArgs) Handles cmdmwnd.Click
        cIni.SetValue("BASESET", "PROGTXT", Trim(txtwndtxt.Text))
        Dim thwnd As Integer
        If igetwndmode = 0 Then
            Dim xcls As String
            xcls = txtwndtxt.Text
            lDeschwnd = FindWindow(vbNullString, xcls)
        Else
            Dim ptx As Integer = CInt(Val(tmx1.Text))
            Dim pty As Integer = CInt(Val(tmy1.Text))
            thwnd = WindowFromPoint(ptx, pty)
            lDeschwnd = thwnd
        End If
        Dim syy As String = "0"
        If chknomin.Checked Then
            syy = "1"
        End If
        cIni.SetValue("BASESET", "WINNOTMIN", syy)
        Dim wndrt As RECT
        GetWindowRect(lDeschwnd, wndrt)
        cIni.SetValue("GTWND", "NUMXM", wndrt.Left.ToString)
        cIni.SetValue("GTWND", "NUMYM", wndrt.Top.ToString)
        inmainx = wndrt.Left
        inmainy = wndrt.Top
        MsgBox("保存完成！")
        ' Shows the numeric handle; a value of 0 means no window was found.
        MsgBox("获取窗口:" & lDeschwnd.ToString)
    End Sub

    Private Sub rdlksj2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdlksj2.CheckedChanged
        Call Setvarpos()
    End Sub

    Private Sub rdoutcph2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoutcph2.CheckedChanged
        Call Setvarpos()
    End Sub

    ''' <summary>
    ''' comsb can be changed only while strong recognition is ticked; the choice is stored when
    ''' cmdyz runs savesbms.
    ''' </summary>
    Private Sub chkzjsb_CheckedChanged(sender As Object, e As EventArgs) Handles chkzjsb.CheckedChanged
        If chkzjsb.Checked Then
            comsb.Enabled = True
        Else
            comsb.Enabled = False
        End If
    End Sub

    Private Sub comsb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comsb.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which runs getsysini, and then FormClosed, which disposes the form
    ''' and restores frmset.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    ''' <summary>
    ''' Stores the three coordinate pairs used before recognition. Unlike the pixel boxes below,
    ''' these are stored only when this button is clicked, not on each edit.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        cIni.SetValue("BASESET", "BEFOREX", tmousex.Text)
        cIni.SetValue("BASESET", "BEFOREY", tmousey.Text)
        cIni.SetValue("BASESET", "BEFORECX1", tbx1.Text)
        cIni.SetValue("BASESET", "BEFORECY1", tby1.Text)
        cIni.SetValue("BASESET", "BEFORECX2", tbx2.Text)
        cIni.SetValue("BASESET", "BEFORECY2", tby2.Text)
        MsgBox("保存完成")
    End Sub
    ''' <summary>
    ''' Accepts only digits and Backspace (Chr(8)), so a minus sign cannot be typed. Pasted text
    ''' does not pass through KeyPress and is not filtered. Each coordinate box below uses the same
    ''' filter.
    ''' </summary>
    Private Sub tlftpix_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tlftpix.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub x1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles x1.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub y1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles y1.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub x2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles x2.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub y2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles y2.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub tmousex_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tmousex.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub tmousey_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tmousey.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub tbx1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbx1.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub tby1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tby1.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub tbx2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbx2.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub tby2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tby2.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves on every text change, both while the user types and when Form2_Load fills the box, so
    ''' this value has no separate save step.
    ''' </summary>
    Private Sub tlftpix_TextChanged(sender As Object, e As EventArgs) Handles tlftpix.TextChanged
        cIni.SetValue("BASESET", "BEFOREPIX", tlftpix.Text)
    End Sub


    Private Sub rdoutcpzero_CheckedChanged(sender As Object, e As EventArgs) Handles rdoutcpzero.CheckedChanged
        Call Setvarpos()
    End Sub

    Private Sub rdjrsjzero_CheckedChanged(sender As Object, e As EventArgs) Handles rdjrsjzero.CheckedChanged
        Call Setvarpos()
    End Sub

    ''' <summary>
    ''' Same immediate save as tlftpix, for MAFTERPIX.
    ''' </summary>
    Private Sub tjehzxs_TextChanged(sender As Object, e As EventArgs) Handles tjehzxs.TextChanged
        cIni.SetValue("BASESET", "MAFTERPIX", tjehzxs.Text)
    End Sub

    Private Sub tlftpix2_TextChanged(sender As Object, e As EventArgs) Handles tlftpix2.TextChanged
        cIni.SetValue("BASESET", "BEFOREPIX2", tlftpix2.Text)
    End Sub

    Private Sub rdczy_CheckedChanged(sender As Object, e As EventArgs) Handles rdczy.CheckedChanged
        Call Setvarpos()
    End Sub

    Private Sub rdsszero_CheckedChanged(sender As Object, e As EventArgs) Handles rdsszero.CheckedChanged
        Call Setvarpos()
    End Sub

    Private Sub rdjezero_CheckedChanged(sender As Object, e As EventArgs) Handles rdjezero.CheckedChanged
        Call Setvarpos()
    End Sub

    ''' <summary>
    ''' Opens Form5 modally with this form as owner, so Form2 waits until Form5 closes.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Form5.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Same point-and-climb lookup as cmdget_Click, but fills txtwndtxt0 and lDeschwnd0 for the
    ''' window the rdincph2 slot uses.
    ''' </summary>
    Private Sub cmdget0_Click(sender As Object, e As EventArgs) Handles cmdget0.Click
        Dim ptx As Integer = CInt(Val(tmx1.Text))
        Dim pty As Integer = CInt(Val(tmy1.Text))
        Dim tmphwnd As Integer
        tmphwnd = WindowFromPoint(ptx, pty)
        If tmphwnd = 0 Then : MsgBox("没有找到窗口") : Exit Sub
        End If
        Dim thwnd As Integer = tmphwnd
        If igetwndmode = 0 Then
            Dim hwd As Integer = GetParent(tmphwnd)
            Do While hwd > 0
                thwnd = hwd
                hwd = GetParent(hwd)
            Loop
        End If
        lDeschwnd0 = thwnd
        Dim sName As New System.Text.StringBuilder(255)
        SendMessage(thwnd, WM_GETTEXT, 255, sName)
        txtwndtxt0.Text = sName.ToString
    End Sub

    ''' <summary>
    ''' Counterpart of cmdmwnd_Click for the txtwndtxt0 window. It stores the title as PROGTXTIN and
    ''' the top-left as NUMXMIN/NUMYMIN, the origin the rdincph2 capture subtracts. A capture made
    ''' while the window is still at this spot gets an offset of (0,0).
    ''' </summary>
    Private Sub cmdmwnd0_Click(sender As Object, e As EventArgs) Handles cmdmwnd0.Click
        cIni.SetValue("BASESET", "PROGTXTIN", Trim(txtwndtxt0.Text))
        Dim clspro As String = txtwndtxt0.Text
        Dim thwnd As Integer
        If igetwndmode = 0 Then
            lDeschwnd0 = FindWindow(vbNullString, clspro)
        Else
            Dim ptx As Integer = CInt(Val(tmx1.Text))
            Dim pty As Integer = CInt(Val(tmy1.Text))
            thwnd = WindowFromPoint(ptx, pty)
            lDeschwnd0 = thwnd
        End If
        Dim wndrt As RECT
        GetWindowRect(lDeschwnd0, wndrt)
        cIni.SetValue("GTWND", "NUMXMIN", wndrt.Left.ToString)
        cIni.SetValue("GTWND", "NUMYMIN", wndrt.Top.ToString)
        inmainInx = wndrt.Left
        inmainIny = wndrt.Top
        MsgBox("保存完成！")
        ' Shows the numeric handle; a value of 0 means no window was found.
        MsgBox("获取窗口:" & lDeschwnd0.ToString)
    End Sub

End Class
