''' <summary>
''' Edits a fee scale: Load fills the controls from the FEESCALE section of cIni, and Button1
''' validates the input, writes it back to that section and sends it as a "+"-delimited
''' "&lt;tccsfbz&gt;" message through Form1.sendconmsg. The TYPE key ties the two together: it
''' decides which group of controls Load fills and which branch Button1 saves. Closing the form,
''' whether through Button2 or the window, disposes it and brings frmset back into view.
''' </summary>
Public Class frmsfbz

    Private Sub frmsfbz_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        My.Forms.frmset.Visible = True
        My.Forms.frmset.WindowState = System.Windows.Forms.FormWindowState.Normal
    End Sub

    Private Sub frmsfbz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nummf.Value = CInt(cIni.GetValue("FEESCALE", "FREETIME", "0"))  '免费时间
        numfd.Value = CInt(cIni.GetValue("FEESCALE", "DAYMAX", "0"))  '封顶

        ' Only the fields for the saved TYPE are loaded, and the other controls keep their
        ' designer values. CInt throws if a stored value is not numeric.
        Select Case cIni.GetValue("FEESCALE", "TYPE", "0")  '收费方式
            Case "1"
                ' The key holds a combo index, not a value, so the order of comfs1's items must
                ' stay the same for saved settings to load correctly.
                comfs1.SelectedIndex = CInt(cIni.GetValue("FEESCALE", "PERMIN", "0"))    '计时单位
                numsjje.Value = CInt(cIni.GetValue("FEESCALE", "PERFEE", "0"))  '金额
            Case "2"
                numzsj1.Value = CInt(cIni.GetValue("FEESCALE", "USERMIN1", "0"))    '指定时间1
                numzje1.Value = CInt(cIni.GetValue("FEESCALE", "USERFEE1", "0"))    '指定金额1
                comfs2.SelectedIndex = CInt(cIni.GetValue("FEESCALE", "USERMIN2", "0"))      '指定计时单位2
                numzje2.Value = CInt(cIni.GetValue("FEESCALE", "USERFEE2", "0"))    '指定金额2
            Case Else
                nummc.Value = CInt(cIni.GetValue("FEESCALE", "EVERY", "0"))   '每次金额
        End Select
    End Sub

    Private Sub chkyxq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkyxq.CheckedChanged
        If chkyxq.Checked = True Then
            ksrq.Enabled = True
            jsrq.Enabled = True
        Else
            ksrq.Enabled = False
            jsrq.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim tmpstr As String = ""
        Dim ksrq, jsrq As String
        Dim rst As String

        ksrq = Format(Me.ksrq.Value, "yyyy-MM-dd") '开始日期
        jsrq = Format(Me.jsrq.Value, "yyyy-MM-dd") '结束日期

        If chkyxq.Checked = True Then
            ' This is a string comparison. It orders dates correctly only because the zero-padded
            ' yyyy-MM-dd format sorts the same way as time.
            If ksrq > jsrq Then
                MsgBox("开始日期不能大于结束日期！")
                Exit Sub
            End If
        Else
            ' With no validity period, both date fields are sent empty, which gives adjacent "++"
            ' in the message.
            ksrq = ""   '开始日期
            jsrq = ""   '结束日期
        End If

        ' These two keys are saved before the fee-type checks, so they persist even if a check
        ' below exits early.
        cIni.SetValue("FEESCALE", "FREETIME", nummf.Value.ToString) '免费时间
        cIni.SetValue("FEESCALE", "DAYMAX", numfd.Value.ToString)   '按天封顶

        Dim typ As String = "0"
        If rd2.Checked Then
            If comfs1.SelectedIndex < 0 Then
                MsgBox("请选择收费方式")
                Exit Sub
            End If
            typ = "1"
            cIni.SetValue("FEESCALE", "PERMIN", comfs1.SelectedIndex.ToString)  '按时间收费,计时单位
            cIni.SetValue("FEESCALE", "PERFEE", numsjje.Value.ToString) '按时间收费,金额
            tmpstr = "3,>=,0,,1440000," & comfs1.SelectedIndex.ToString & "," & numsjje.Value.ToString
        ElseIf rd3.Checked Then
            If comfs2.SelectedIndex < 0 Then
                MsgBox("请选择收费方式")
                Exit Sub
            End If
            typ = "2"
            cIni.SetValue("FEESCALE", "USERMIN1", numzsj1.Value.ToString)
            cIni.SetValue("FEESCALE", "USERFEE1", numzje1.Value.ToString)
            cIni.SetValue("FEESCALE", "USERMIN2", comfs2.SelectedIndex.ToString)
            cIni.SetValue("FEESCALE", "USERFEE2", numzje2.Value.ToString)
            ' Builds two segments joined by ";": one with a "<=" comparison against numzsj1 and
            ' fee numzje1, and one with ">" against numzsj1 using comfs2's index and numzje2.
            tmpstr = "3,>=,0,<=," & numzsj1.Value.ToString & ",1," & numzje1.Value.ToString & ";>," & numzsj1.Value.ToString & ",,14400," & comfs2.SelectedIndex.ToString & "," & numzje2.Value.ToString
        Else
            cIni.SetValue("FEESCALE", "EVERY", nummc.Value.ToString)    '按次收费,每次
            tmpstr = "0," & nummc.Value.ToString
        End If
        ' This is written only after the branch completes, so TYPE always matches the Load case
        ' whose keys were just saved.
        cIni.SetValue("FEESCALE", "TYPE", typ)

        rst = "<tccsfbz>,1+临时车+" & tmpstr & "+0+" & ksrq & "+" & jsrq & "+" & numfd.Value.ToString & "+" & nummf.Value.ToString & vbTab & "</tccsfbz>" & vbCrLf
        ' The Substring from the first comma drops the leading "<tccsfbz>" tag, so sappkey lands
        ' right after the tag: "<tccsfbz>" & sappkey & ",1+临时车+…".
        Form1.sendconmsg("<tccsfbz>" & sappkey & rst.Substring(rst.IndexOf(",")))
        MsgBox("保存完成")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
