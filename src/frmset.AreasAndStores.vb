Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmset
	Inherits System.Windows.Forms.Form

	Dim lDeschwnd As Integer

	Private Sub tlhje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tlhje.KeyPress
		' Only digits, "." and backspace (Chr(8)) are let through.
		If Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = Chr(8) Then
			e.Handled = False
		Else
			e.Handled = True
		End If
	End Sub

	Private Sub chkmouscan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmouscan.CheckedChanged
		If chkmouscan.Checked = True Then
			chkhotscan.Checked = False
		End If
	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		Dim gs As Image
		On Error Resume Next
		' Slot 6 writes the keys FX6 to TS6 before capturing, so the region is saved even if the
		' capture fails.
		SaveItemPos(6)
		gs = GetSerPic(x1.Text, y1.Text, x2.Text, y2.Text, 0, 0, 0)
		If gs Is Nothing Then Exit Sub
		pic2.Image = gs
		pic2.Refresh()
		TextBox2.Text = sGetRecoChr(gs, 5, Nothing, Convert.ToInt32(numyz.Value))
		getsbpos()
	End Sub

	Private Sub SaveItemPos(ByVal idx As Integer)
		cIni.SetValue("GPOS", "FX" & idx.ToString.Trim(), x1.Text)
		cIni.SetValue("GPOS", "FY" & idx.ToString.Trim(), y1.Text)
		cIni.SetValue("GPOS", "LX" & idx.ToString.Trim(), x2.Text)
		cIni.SetValue("GPOS", "LY" & idx.ToString.Trim(), y2.Text)
		cIni.SetValue("GPOS", "TS" & idx.ToString.Trim(), numyz.Value.ToString)
	End Sub

	Private Sub cmdaddmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaddmd.Click
		If Trim(txtmd.Text) = "" Then
			MsgBox("请输入门店编号")
			Exit Sub
		End If
		' The limit of 100 matches the slots that savemdlst clears.
		If lstmd.Items.Count >= 100 Then
			MsgBox("最多只能保存100个门店")
			Exit Sub
		End If
		' The check uses the trimmed text and is case-sensitive, so "a1" and "A1" both get in.
		If lstmd.Items.Contains(Trim(txtmd.Text)) Then
			MsgBox("已经存在相同的门店编号")
			Exit Sub
		End If
		lstmd.Items.Add(Trim(txtmd.Text))
		savemdlst()
	End Sub

	Private Sub savemdlst()
		Dim i As Integer
		Dim s1 As String
		For i = 1 To 100
			' Clear all 100 slots first so entries removed from the list do not linger. Format
			' pads to two digits, so the keys are N01 to N99 and then N100.
			cIni.SetValue("MDLIST", "N" & Format(i, "00"), "")
		Next
		For i = 0 To lstmd.Items.Count - 1
			s1 = lstmd.Items.Item(i)
			' List index i goes to slot i+1, so the first item is saved as N01.
			cIni.SetValue("MDLIST", "N" & Format(i + 1, "00"), s1)
		Next
	End Sub


	Private Sub lstmd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstmd.DoubleClick
		If lstmd.Items.Count = 0 Then Exit Sub
		If lstmd.SelectedIndex < 0 Then Exit Sub

		If MsgBox("是否确认删除当前选择的门店？", vbYesNo) = vbNo Then Exit Sub
		lstmd.Items.RemoveAt(lstmd.SelectedIndex)
		savemdlst()
	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		Dim gs As Image

		On Error Resume Next
		' Same key layout as SaveItemPos, for slot 11.
		cIni.SetValue("GPOS", "FX11", tx1.Text)
		cIni.SetValue("GPOS", "FY11", ty1.Text)
		cIni.SetValue("GPOS", "LX11", tx2.Text)
		cIni.SetValue("GPOS", "LY11", ty2.Text)
		cIni.SetValue("GPOS", "TS11", numtkyz.Value.ToString())
		gs = GetSerPic(tx1.Text, ty1.Text, tx2.Text, ty2.Text, 0, 0, 0)
		If gs Is Nothing Then Exit Sub
		pic2.Image = gs
		pic2.Refresh()
		TextBox2.Text = sGetRecoChr(gs, 5, Nothing, Convert.ToInt32(numtkyz.Value))
		getsbpos()
	End Sub


	Private Sub cmdget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdget.Click
		Dim pointlt As System.Text.StringBuilder
		Dim lp As Integer
		Dim ex As Integer
		Dim ey As Integer

		' Empty or non-numeric input reads as 0.
		ex = Val(tmx1.Text)
		ey = Val(tmy1.Text)
		Dim h As Integer 'MAIN HWND
		h = WindowFromPoint(ex, ey)
		If h = 0 Then
			MsgBox("没有找到窗口")
			Exit Sub
		End If
		lp = h
		' In mode 0, climb GetParent until it returns 0, so the top-level window's title is read.
		' FindWindow can then match it by title later.
		If igetwndmode = 0 Then
			Dim p As Integer
			p = GetParent(h)
			Do While p > 0
				lp = p
				p = GetParent(p)
			Loop
		End If
		lDeschwnd = lp
		pointlt = New System.Text.StringBuilder(255)
		' The buffer holds 255 characters, so longer titles are cut short.
		SendMessage(lp, WM_GETTEXT, 255, pointlt)
		txtwndtxt.Text = pointlt.ToString
	End Sub


	Private Sub cmdmwnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmwnd.Click
		Dim tRect As RECT
		Dim ss As String
		cIni.SetValue("BASESET", "PROGTXT", Trim(txtwndtxt.Text))
		' In the other mode, lDeschwnd is the window under the point in tmx1/tmy1.
		If igetwndmode = 0 Then
			ss = txtwndtxt.Text
			' FindWindow needs an exact match on the full title.
			lDeschwnd = FindWindow(Nothing, ss)
		Else
			Dim i As Integer
			Dim j As Integer
			Dim wnd As Integer
			i = Val(tmx1.Text)
			j = Val(tmy1.Text)
			wnd = WindowFromPoint(i, j)
			lDeschwnd = wnd
		End If
		If lDeschwnd = 0 Then
			MsgBox("没有找到窗口")
			Exit Sub
		End If
		GetWindowRect(lDeschwnd, tRect)
		cIni.SetValue("GTWND", "NUMXM", tRect.Left.ToString())
		cIni.SetValue("GTWND", "NUMYM", tRect.Top.ToString())
		inmainx = tRect.Left
		inmainy = tRect.Top
		MsgBox("保存完成！")
		MsgBox("获取窗口:" & lDeschwnd.ToString)

	End Sub

End Class
