Public Class BuildTests
    <Fact>
    Public Sub IniFileReadsWritesAndDeletes()
        Dim sfile As String = PathAdd(Application.StartupPath, "hxtccsvr.ini")
        If IO.File.Exists(sfile) Then IO.File.Delete(sfile)
        Assert.Equal("dflt", cIni.GetValue("TESTSEC", "KEY1", "dflt"))
        cIni.SetValue("TESTSEC", "KEY1", "苏A12345")
        cIni.SetValue("testsec", "KEY2", "")
        Assert.Equal("苏A12345", cIni.GetValue("testsec", "key1", "dflt"))
        Assert.Equal("dflt", cIni.GetValue("TESTSEC", "KEY2", "dflt"))
        Assert.Contains("KEY2=" & vbCrLf, IO.File.ReadAllText(sfile))
        cIni.SetValue("TESTSEC", "KEY1", Nothing)
        Assert.Equal("gone", cIni.GetValue("TESTSEC", "KEY1", "gone"))
        Assert.DoesNotContain("KEY1", IO.File.ReadAllText(sfile))
    End Sub

    <Fact>
    Public Sub EveryWindowOpensWithItsControls()
        For Each f As Form In New Form() {New Form1, New frmset, New Form2, New Form3, New frmsfbz, New Form5}
            Using f
                f.Show()
                Assert.True(f.Controls.Count > 0, f.Name)
                f.Close()
            End Using
        Next
    End Sub
End Class
