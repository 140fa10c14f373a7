Public Class SettingsTests
    <Fact>
    Public Sub FrmsetSaveChangesTheGlobals()
        newini()
        Dim f As New frmset
        f.Show()
        f.tcustid.Text = "KEY12345"
        f.comyyms.SelectedIndex = 2
        f.rd1.Checked = True
        f.tpaysvr.Text = "127.0.0.1"
        f.thotkey.Text = "X" : f.thotkey2.Text = "X"
        withboxes(Sub() f.Button1.PerformClick())
        Assert.Equal("", cIni.GetValue("BASESET", "SCANHOTKEY", ""))
        f.thotkey2.Text = "" : f.tdzqkey.Text = "X"
        withboxes(Sub() f.Button1.PerformClick())
        Assert.Equal("", cIni.GetValue("BASESET", "DZQHOTKEY", ""))
        f.tdzqkey.Text = ""
        f.tmx1.Text = ""
        withboxes(Sub() f.cmdget.PerformClick())
        withboxes(Sub() f.Button1.PerformClick())
        Assert.Equal("KEY12345", sappkey)
        Assert.Equal(2, iMethod)
        Assert.Equal("127.0.0.1", sHxsvrip)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Form2ItemPositionIsSavedAndLoadedBack()
        newini()
        Using f As New Form2
            f.Show()
            f.rdjrsj2.Checked = True
            f.x1.Text = "10" : f.y1.Text = "20" : f.x2.Text = "110" : f.y2.Text = "50"
            f.numyz.Value = 150 : f.chklt.Checked = True
            withboxes(Sub() f.Button3.PerformClick())
            f.tmx1.Text = "" : f.tmy1.Text = ""
            withboxes(Sub() f.cmdget.PerformClick())
            withboxes(Sub() f.cmdget0.PerformClick())
        End Using
        Using f As New Form2
            f.Show()
            f.rdjrsj2.Checked = True
            Assert.Equal({"10", "20", "110", "50"}, {f.x1.Text, f.y1.Text, f.x2.Text, f.y2.Text})
            Assert.Equal(150D, f.numyz.Value)
            Assert.True(f.chklt.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub FeeScaleIsSavedLoadedAndSent()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        newini("SERVERIP=127.0.0.1", "SERVERPORT=" & c.port, "PKEY=K1")
        Global.Aldatro.My.MyProject.Forms.Form1.Show()
        Assert.True(waitfor(Function() c.count("<logon_sucess>") > 0))
        waitfor(Function() False, 300)
        Using f As New frmsfbz
            f.Show()
            f.rd1.Checked = True
            f.nummc.Value = 7 : f.nummf.Value = 15 : f.numfd.Value = 50
            withboxes(Sub() f.Button1.PerformClick())
        End Using
        Assert.True(waitfor(Function() c.count("<tccsfbz>K1,1+临时车+0,7+0+++50+15") = 1))
        Using f As New frmsfbz
            f.Show()
            Assert.Equal({7D, 15D, 50D}, {f.nummc.Value, f.nummf.Value, f.numfd.Value})
        End Using
        Global.Aldatro.My.MyProject.Forms.Form1 = Nothing
    End Sub

    <Fact>
    Public Sub PrintTestLineReachesThePrinter()
        newini("PRNCOMM=usb")
        Dim sout As String = PathAdd(Application.StartupPath, "printer.out")
        If IO.File.Exists(sout) Then IO.File.Delete(sout)
        Using f As New Form3
            f.Show()
            f.Button5.PerformClick()
        End Using
        Assert.Equal("12abcdef" & vbLf, IO.File.ReadAllText(sout))
    End Sub

    <Fact>
    Public Sub Form5SavesThePrinterPort()
        newini()
        Using f As New Form5
            f.Show()
            f.tprncomm.Text = "usb"
            f.cmdok.PerformClick()
        End Using
        Assert.Equal("usb", cIni.GetValue("BASESET", "PRNCOMM", ""))
    End Sub
End Class
