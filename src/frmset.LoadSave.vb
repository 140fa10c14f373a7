Imports System.Text

Partial Public Class frmset
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every read runs under On Error Resume Next, so a value that fails to convert or is out of a
    ''' control's range skips only that statement and the control keeps its designer value.
    ''' </summary>
    Private Sub frmset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        txtwndtxt.Text = cIni.GetValue("BASESET", "PROGTXT", "")
        tcustid.Text = cIni.GetValue("BASESET", "PKEY", "")
        
        Dim mval, su As String

        mval = cIni.GetValue("BASESET", "PAYTYPE", "0")
        If mval = "0" Then
            comxfcj.SelectedIndex = 0
        Else
            comxfcj.SelectedIndex = 1
        End If

        ' The INI codes and list positions do not line up: 0-4 map to 0-4, "9" to 5, "99" to 6,
        ' "10" to 8, and any other code to 7. Button1_Click reverses this mapping, so change both
        ' together.
        mval = cIni.GetValue("BASESET", "METHOD", "0")
        If mval = "0" Then
            comyyms.SelectedIndex = 0
        ElseIf mval = "1" Then
            comyyms.SelectedIndex = 1
        ElseIf mval = "2" Then
            comyyms.SelectedIndex = 2
        ElseIf mval = "3" Then
            comyyms.SelectedIndex = 3
        ElseIf mval = "4" Then
            comyyms.SelectedIndex = 4
        ElseIf mval = "9" Then
            comyyms.SelectedIndex = 5
        ElseIf mval = "99" Then
            comyyms.SelectedIndex = 6
        ElseIf mval = "10" Then
            comyyms.SelectedIndex = 8
        Else
            comyyms.SelectedIndex = 7
        End If
        numje.Value = CDec(cIni.GetValue("BASESET", "RMONEY", "0"))
        su = cIni.GetValue("BASESET", "USEBAR", "1")
        If su = "0" Then
            chktmq.Checked = False
        Else
            chktmq.Checked = True
        End If
        ' The delay must be 10-500; anything outside that range, or non-numeric, falls back to
        ' 100.
        su = cIni.GetValue("BASESET", "MSECOND", "100")
        If IsNumeric(su) Then
            If CInt(su) < 10 Or CInt(su) > 500 Then
                su = "100"
            End If
        Else
            su = "100"
        End If
        nummills.Value = CInt(su)
        su = cIni.GetValue("BASESET", "SERVERIP", "")
        tpaysvr.Text = su


        ' Only a non-numeric port falls back to 8095. A numeric port outside numport's range fails
        ' on the assignment below and is skipped.
        su = cIni.GetValue("BASESET", "SERVERPORT", "8095")
        If IsNumeric(su) Then

        Else
            su = "8095"
        End If
        numport.Value = CInt(su)


        su = cIni.GetValue("BASESET", "LOCALSVRIP", "")
        tlocalsvr.Text = su


        ' The local mode is chosen only when the service address is empty and a local address is
        ' set. Button1_Click clears the address of the unused mode so that this test works.
        If Trim(tpaysvr.Text) = "" And Trim(tlocalsvr.Text) <> "" Then
            rd2.Checked = True
        End If


        ' "100" in OPENCLICK means click mode. Any other value leaves rdqr2 and the click
        ' coordinates unloaded.
        su = Trim(cIni.GetValue("BASESET", "OPENCLICK", "0"))
        If su = "100" Then
            rdqr2.Checked = True
            tmousex.Text = cIni.GetValue("BASESET", "FEEBUTX", "0")
            tmousey.Text = cIni.GetValue("BASESET", "FEEBUTY", "0")

            tmousex2.Text = cIni.GetValue("BASESET", "FEEBUTX2", "0")
            tmousey2.Text = cIni.GetValue("BASESET", "FEEBUTY2", "0")

            tmousex3.Text = cIni.GetValue("BASESET", "FEEBUTX3", "0")
            tmousey3.Text = cIni.GetValue("BASESET", "FEEBUTY3", "0")
        End If

        If cIni.GetValue("BASESET", "ENTERBFCLICK", "0") = "1" Then
            chkeclk.Checked = True
        Else
            chkeclk.Checked = False
        End If

        ' A numeric OPENKEY is the shortcut list index. An empty value means the shortcut mode is
        ' off.
        su = Trim(cIni.GetValue("BASESET", "OPENKEY", ""))
        Dim mk As Integer
        If IsNumeric(su) Then
            rdqr1.Checked = True
            mk = 0
            If IsNumeric(su) Then
                mk = CInt(su)
            End If
            comkjj.SelectedIndex = mk
        Else
            rdqr1.Checked = False
        End If

        If cIni.GetValue("BASESET", "OPENMETHOD", "0") = "0" Then
            rdm1.Checked = True
        Else
            rdm2.Checked = True
        End If


        tqz.Text = cIni.GetValue("BASESET", "FRONTSTR", "")
        thz.Text = cIni.GetValue("BASESET", "TAILSTR", "")

        If cIni.GetValue("BASESET", "GETKEY", "0") = "1" Then
            chkkey.Checked = True
        Else
            chkkey.Checked = False
        End If

        If cIni.GetValue("BASESET", "CLICKTWO", "0") = "1" Then
            chktwo.Checked = True
        Else
            chktwo.Checked = False
        End If
     
        If cIni.GetValue("BASESET", "BARENTER", "0") = "1" Then
            chkenter.Checked = True
        Else
            chkenter.Checked = False
        End If
        numno.Value = CDec(cIni.GetValue("BASESET", "DOORNO", "1"))

        thotkey.Text = cIni.GetValue("BASESET", "SCANHOTKEY", "")

        thotkey2.Text = cIni.GetValue("BASESET", "BACKHOTKEY", "")

        ' "1" selects hotkey scanning, "2" mouse scanning, and anything else neither.
        su = cIni.GetValue("BASESET", "USESCANHOTKEY", "0")
        If su = "1" Then
            chkhotscan.Checked = True
        ElseIf su = "2" Then
            chkmouscan.Checked = True
        Else
            chkhotscan.Checked = False
        End If

        tdzqkey.Text = cIni.GetValue("BASESET", "DZQHOTKEY", "")

        tsbcode.Text = cIni.GetValue("BASESET", "BANKCODE", "")
        ttkcode.Text = cIni.GetValue("BASESET", "TKBANKCODE", "")
        tdzqcode.Text = cIni.GetValue("BASESET", "DZQCODE", "")

        tmpx1.Text = cIni.GetValue("BASESET", "TMPX", "0")
        tmpy1.Text = cIni.GetValue("BASESET", "TMPY", "0")

        tmpx2.Text = cIni.GetValue("BASESET", "TMPX2", "0")
        tmpy2.Text = cIni.GetValue("BASESET", "TMPY2", "0")
        tmphei.Text = cIni.GetValue("BASESET", "TMPHEI", "0")

        tsbx1.Text = cIni.GetValue("BASESET", "TMPSBX", "0")
        tsby1.Text = cIni.GetValue("BASESET", "TMPSBY", "0")

        tsbx2.Text = cIni.GetValue("BASESET", "TMPSBX2", "0")
        tsby2.Text = cIni.GetValue("BASESET", "TMPSBY2", "0")

        ttkqdx1.Text = cIni.GetValue("BASESET", "TKQDX1", "0")
        ttkqdy1.Text = cIni.GetValue("BASESET", "TKQDY1", "0")

        ttkqdx2.Text = cIni.GetValue("BASESET", "TKQDX2", "0")
        ttkqdy2.Text = cIni.GetValue("BASESET", "TKQDY2", "0")

        ttksbx1.Text = cIni.GetValue("BASESET", "TKSBX1", "0")
        ttksby1.Text = cIni.GetValue("BASESET", "TKSBY1", "0")

        ttksbx2.Text = cIni.GetValue("BASESET", "TKSBX2", "0")
        ttksby2.Text = cIni.GetValue("BASESET", "TKSBY2", "0")
        tlhje.Text = cIni.GetValue("BASESET", "LTHFEE", "0")
        tmhje.Text = cIni.GetValue("BASESET", "MTHFEE", "0")

        x1.Text = cIni.GetValue("GPOS", "FX6", "0")
        y1.Text = cIni.GetValue("GPOS", "FY6", "0")
        x2.Text = cIni.GetValue("GPOS", "LX6", "0")
        y2.Text = cIni.GetValue("GPOS", "LY6", "0")
        numyz.Value = CInt(cIni.GetValue("GPOS", "TS6", "180"))

        tx1.Text = cIni.GetValue("GPOS", "FX11", "0")
        ty1.Text = cIni.GetValue("GPOS", "FY11", "0")
        tx2.Text = cIni.GetValue("GPOS", "LX11", "0")
        ty2.Text = cIni.GetValue("GPOS", "LY11", "0")
        numtkyz.Value = CInt(cIni.GetValue("GPOS", "TS11", "180"))

        ' Slots run N01..N99 then N100, since Format(100, "00") gives "100". Blank slots are
        ' skipped, so gaps close up on load.
        For i As Integer = 1 To 100
            Dim mss As String = cIni.GetValue("OPLIST", "N" & Format(i, "00"), "")
            If Trim(mss) <> "" Then
                lstczy.Items.Add(mss)
            End If
        Next

        For i As Integer = 1 To 100
            Dim mss As String = cIni.GetValue("MDLIST", "N" & Format(i, "00"), "")
            If Trim(mss) <> "" Then
                lstmd.Items.Add(mss)
            End If
        Next

        If cIni.GetValue("BASESET", "GETWNDMODE", "0") = "1" Then
            chkposwnd.Checked = True
        Else
            chkposwnd.Checked = False
        End If

        tenid.Text = cIni.GetValue("BASESET", "TENID", "")


        If cIni.GetValue("BASESET", "SCANCTRL", "0") = "1" Then
            chkctrl.Checked = True
        Else
            chkctrl.Checked = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next


        ' A trimmed length below 5 is rejected before anything is written. The stored value is the
        ' untrimmed text.
        If Trim(tcustid.Text).Length < 5 Then
            MsgBox("唯一标识长度要大于5位！")
            Exit Sub
        End If

        cIni.SetValue("BASESET", "PKEY", tcustid.Text)
        Dim mval As String
        mval = "0"
        If comxfcj.SelectedIndex = 1 Then mval = "1"
        cIni.SetValue("BASESET", "PAYTYPE", mval)

        ' This mirrors the load mapping in frmset_Load. Index 7 writes "-1", which loads back as
        ' index 7.
        If comyyms.SelectedIndex < 5 Then
            mval = comyyms.SelectedIndex.ToString
        ElseIf comyyms.SelectedIndex = 5 Then
            mval = "9"
        ElseIf comyyms.SelectedIndex = 6 Then
            mval = "99"
        ElseIf comyyms.SelectedIndex = 8 Then
            mval = "10"
        Else
            mval = "-1"
        End If
        cIni.SetValue("BASESET", "METHOD", mval)


        cIni.SetValue("BASESET", "RMONEY", numje.Value.ToString)

        mval = "1"
        If Not chktmq.Checked Then
            mval = "0"
        End If
        cIni.SetValue("BASESET", "USEBAR", mval)

        cIni.SetValue("BASESET", "MSECOND", nummills.Value.ToString)
        cIni.SetValue("BASESET", "SERVERIP", tpaysvr.Text)

        cIni.SetValue("BASESET", "SERVERPORT", numport.Value.ToString)
        cIni.SetValue("BASESET", "LOCALSVRIP", tlocalsvr.Text)

        ' Both addresses are written first, then the one for the unselected mode is cleared.
        If rd1.Checked Then
            cIni.SetValue("BASESET", "LOCALSVRIP", "")
        Else
            cIni.SetValue("BASESET", "SERVERIP", "")
        End If

        cIni.SetValue("BASESET", "FRONTSTR", tqz.Text)
        cIni.SetValue("BASESET", "TAILSTR", thz.Text)

        mval = "0"
        If chkkey.Checked Then mval = "1"
        cIni.SetValue("BASESET", "GETKEY", mval)

        mval = "0"
        If chkenter.Checked Then mval = "1"
        cIni.SetValue("BASESET", "BARENTER", mval)

        cIni.SetValue("BASESET", "DOORNO", numno.Value.ToString)

        ' The hotkeys are written only after the checks below. A check that fails stops saving
        ' there, and saveqrfs and getsysini are not run.
        If Trim(thotkey.Text.ToUpper) <> "" And Trim(thotkey.Text.ToUpper) = Trim(thotkey2.Text.ToUpper) Then
            MsgBox("扫码热键和退款热键不能相同！")
            Exit Sub
        End If

        ' The start hotkey comes straight from the INI with default "Z", compared untrimmed
        ' against the trimmed scan key.
        If Trim(thotkey.Text.ToUpper) <> "" And Trim(thotkey.Text.ToUpper) = cIni.GetValue("BASESET", "HOTKEY", "Z") Then
            MsgBox("启动热键和扫码热键不能相同！")
            Exit Sub
        End If
        cIni.SetValue("BASESET", "SCANHOTKEY", thotkey.Text.ToUpper)
        cIni.SetValue("BASESET", "BACKHOTKEY", thotkey2.Text.ToUpper)

        If chkhotscan.Checked Then
            mval = "1"
        ElseIf chkmouscan.Checked Then
            mval = "2"
        Else
            mval = "0"
        End If
        cIni.SetValue("BASESET", "USESCANHOTKEY", mval)

        If Trim(thotkey.Text.ToUpper) <> "" And Trim(thotkey.Text.ToUpper) = Trim(tdzqkey.Text.ToUpper) Then
            MsgBox("启动热键和电子券热键不能相同！")
            Exit Sub
        End If
        cIni.SetValue("BASESET", "DZQHOTKEY", tdzqkey.Text.ToUpper)

        cIni.SetValue("BASESET", "BANKCODE", tsbcode.Text)
        cIni.SetValue("BASESET", "TKBANKCODE", ttkcode.Text)
        cIni.SetValue("BASESET", "DZQCODE", tdzqcode.Text)

        cIni.SetValue("BASESET", "TMPX", tmpx1.Text)
        cIni.SetValue("BASESET", "TMPY", tmpy1.Text)

        cIni.SetValue("BASESET", "TMPX2", tmpx2.Text)
        cIni.SetValue("BASESET", "TMPY2", tmpy2.Text)
        cIni.SetValue("BASESET", "TMPHEI", tmphei.Text)

        cIni.SetValue("BASESET", "TMPSBX", tsbx1.Text)
        cIni.SetValue("BASESET", "TMPSBY", tsby1.Text)

        cIni.SetValue("BASESET", "TMPSBX2", tsbx2.Text)
        cIni.SetValue("BASESET", "TMPSBY2", tsby2.Text)

        cIni.SetValue("BASESET", "TKQDX1", ttkqdx1.Text)
        cIni.SetValue("BASESET", "TKQDY1", ttkqdy1.Text)

        cIni.SetValue("BASESET", "TKQDX2", ttkqdx2.Text)
        cIni.SetValue("BASESET", "TKQDY2", ttkqdy2.Text)

        cIni.SetValue("BASESET", "TKSBX1", ttksbx1.Text)
        cIni.SetValue("BASESET", "TKSBY1", ttksby1.Text)

        cIni.SetValue("BASESET", "TKSBX2", ttksbx2.Text)
        cIni.SetValue("BASESET", "TKSBY2", ttksby2.Text)
        cIni.SetValue("BASESET", "LTHFEE", tlhje.Text)
        cIni.SetValue("BASESET", "MTHFEE", tmhje.Text)

        mval = "0"
        If chkposwnd.Checked Then mval = "1"
        cIni.SetValue("BASESET", "GETWNDMODE", mval)

        cIni.SetValue("BASESET", "TENID", tenid.Text)

        mval = "0"
        If chkctrl.Checked Then mval = "1"
        cIni.SetValue("BASESET", "SCANCTRL", mval)

        ' A check that fails inside saveqrfs stops saving here, before getsysini and the
        ' completion message.
        If Not saveqrfs() Then Exit Sub

        getsysini()
        MsgBox("保存完成！请重新启动软件！")

    End Sub

    Private Sub rd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd1.CheckedChanged
        ' Both radio handlers fire on a switch, so each acts only when its own button becomes
        ' checked.
        If rd1.Checked Then
            tpaysvr.Enabled = True
            tlocalsvr.Enabled = False
        End If
    End Sub

    Private Sub rd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd2.CheckedChanged
        If rd2.Checked Then
            tpaysvr.Enabled = False
            tlocalsvr.Enabled = True
        End If
    End Sub

    Private Sub cmdsz2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsz2.Click
        ' This form stays hidden after the dialog closes, because nothing here shows it again.
        Me.Visible = False
        Form3.ShowDialog(Me)
    End Sub

    Private Sub cmdsz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsz.Click
        Me.Visible = False
        Form2.ShowDialog(Me)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub comyyms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comyyms.SelectedIndexChanged

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdqrfs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdqrfs.Click
        If Not saveqrfs() Then Exit Sub
        MsgBox("保存完成！")

    End Sub

    ''' <summary>
    ''' Shared by Button1_Click and cmdqrfs_Click. An empty OPENKEY or OPENCLICK is what frmset_Load
    ''' reads as that mode being off. False, after its message, when a check fails.
    ''' </summary>
    Private Function saveqrfs() As Boolean
        If rdqr1.Checked Then

            If comkjj.SelectedIndex < 0 Then
                MsgBox("请选择快捷键！")
                Return False
            End If

            cIni.SetValue("BASESET", "OPENKEY", comkjj.SelectedIndex.ToString)
        Else
            cIni.SetValue("BASESET", "OPENKEY", "")
        End If
        If rdm1.Checked Then
            cIni.SetValue("BASESET", "OPENMETHOD", "0")
        Else
            cIni.SetValue("BASESET", "OPENMETHOD", "1")
        End If

        Dim mval As String
        If rdqr2.Checked Then
            If Not IsNumeric(tmousex.Text) Or Not IsNumeric(tmousey.Text) Then
                MsgBox("请设置鼠标点击的坐标！")
                Return False
            End If
            ' This compares text, so only the exact string "0" is rejected here.
            If tmousex.Text = "0" Or tmousey.Text = "0" Then
                MsgBox("鼠标点击的坐标不能是0！")
                Return False
            End If
            cIni.SetValue("BASESET", "OPENCLICK", "100")
            cIni.SetValue("BASESET", "FEEBUTX", tmousex.Text)
            cIni.SetValue("BASESET", "FEEBUTY", tmousey.Text)

            cIni.SetValue("BASESET", "FEEBUTX2", tmousex2.Text)
            cIni.SetValue("BASESET", "FEEBUTY2", tmousey2.Text)

            cIni.SetValue("BASESET", "FEEBUTX3", tmousex3.Text)
            cIni.SetValue("BASESET", "FEEBUTY3", tmousey3.Text)
            mval = "0"
            If chktwo.Checked Then mval = "1"
            cIni.SetValue("BASESET", "CLICKTWO", mval)

            mval = "0"
            If chkeclk.Checked Then mval = "1"
            cIni.SetValue("BASESET", "ENTERBFCLICK", mval)
        Else
            cIni.SetValue("BASESET", "OPENCLICK", "")
        End If
        Return True
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Screen coordinates of the cursor, shown so the click positions can be read off and typed
        ' in.
        labxy.Text = "X=" & Windows.Forms.Cursor.Position.X.ToString & ",Y=" & Windows.Forms.Cursor.Position.Y.ToString

    End Sub

  
    ''' <summary>
    ''' Acts on whatever window sits at screen point isfbutX2, isfbutY2. Nothing is sent unless its
    ''' class name contains "COMBOBOX".
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim TxT As StringBuilder
        Dim lLen, lResult As Integer
        Dim MyTxt As String
        Dim pObj As Integer

        pObj = WindowFromPoint(isfbutX2, isfbutY2)
        ' MyTxt only supplies the buffer length, 255, which matches the StringBuilder capacity
        ' passed to GetClassName.
        MyTxt = Space(255)
        TxT = New StringBuilder(255)
        lLen = Len(MyTxt)
        lResult = GetClassName(pObj, TxT, lLen)

        ' GetClassName returns 0 when no class name was read, for example when there is no window
        ' at that point.
        If lResult > 0 Then
            Dim S As String = TxT.ToString
            If S Like "*COMBOBOX*" Then
                SendMessagea(pObj, &H14F, 1, 0)
                SendMessagea(pObj, &H14E, 5, 0)

                SendMessagea(pObj, 7, 0, 0)
                ' The pauses keep the key messages 100 ms apart from the preceding messages and
                ' from each other.
                Sleep(100)
                SendMessagea(pObj, 256, 13, 0)
                Sleep(100)
                SendMessagea(pObj, 257, 13, 0)

            End If
        End If

    End Sub

    Private Sub tmousex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tmousex.KeyPress
        ' Only digits and backspace can be typed, so the coordinate boxes hold non-negative
        ' integers when typed in.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub tmousey_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tmousey.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub tmousex2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tmousex2.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub tmousey2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tmousey2.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub tmousex3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tmousex3.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub tmousey3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tmousey3.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmdaddczy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaddczy.Click
        If Trim(tczy.Text) = "" Then
            MsgBox("请输入操作员名称")
            Exit Sub
        End If

        ' The limit of 100 matches the N01..N100 slots that saveczylst writes.
        If lstczy.Items.Count >= 100 Then
            MsgBox("最多只能保存100个操作员")
            Exit Sub
        End If
        ' The match is exact and case-sensitive on the trimmed name.
        If lstczy.Items.Contains(Trim(tczy.Text)) Then
            MsgBox("已经存在相同的操作员")
            Exit Sub
        End If
        lstczy.Items.Add(Trim(tczy.Text))
        saveczylst()


    End Sub
    ''' <summary>
    ''' All 100 slots are blanked first so that entries beyond the new count do not survive a
    ''' removal. The list is then written from N01 in list order.
    ''' </summary>
    Private Sub saveczylst()
        For i As Integer = 1 To 100
            cIni.SetValue("OPLIST", "N" & Format(i, "00"), "")
        Next

        For i As Integer = 0 To lstczy.Items.Count - 1
            Dim m As String = CStr(lstczy.Items(i))
            cIni.SetValue("OPLIST", "N" & Format(i + 1, "00"), m)
        Next
    End Sub

    Private Sub lstczy_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstczy.DoubleClick
        If lstczy.Items.Count = 0 Then Exit Sub
        ' A double-click on empty space leaves SelectedIndex at -1, so nothing is removed.
        If lstczy.SelectedIndex < 0 Then Exit Sub
        If MsgBox("是否确认删除当前选择的操作员？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        lstczy.Items.RemoveAt(lstczy.SelectedIndex)
        saveczylst()
    End Sub

    Private Sub cmdsfbz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsfbz.Click
        Me.Visible = False
        frmsfbz.ShowDialog(Me)
    End Sub

    Private Sub thotkey_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles thotkey.KeyPress
        ' Char.IsLetter also accepts non-ASCII letters. The value is upper-cased only when saved.
        If Char.IsLetter(e.KeyChar) Or Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Checking hotkey scanning clears mouse scanning. Unchecking only disables the hotkey fields.
    ''' </summary>
    Private Sub chkhotscan_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkhotscan.CheckedChanged
        If chkhotscan.Checked Then
            thotkey.Enabled = True
            thotkey2.Enabled = True
            tdzqkey.Enabled = True
            tdzqcode.Enabled = True
            chkmouscan.Checked = False
        Else
            thotkey.Enabled = False
            thotkey2.Enabled = False
            tdzqkey.Enabled = False
            tdzqcode.Enabled = False
        End If
    End Sub

    Private Sub thotkey2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles thotkey2.KeyPress
        If Char.IsLetter(e.KeyChar) Or Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
End Class
