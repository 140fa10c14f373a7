Public Class CommandTests
    <Fact>
    Public Sub GetcttxparaIsAnsweredWithTheSavedSettings()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform("METHOD=2", "HOTKEY=K")
            sendmsg(c.stm, "<getcttxpara></getcttxpara>" & vbCrLf)
            Assert.True(waitfor(Function() c.count("<reccttxpara>") > 0))
            Dim sret As String = c.got.First(Function(m) m.StartsWith("<reccttxpara>"))
            Assert.StartsWith("<reccttxpara>K1,METHOD=2;", sret)
            Assert.Contains(";HOTKEY=K;", sret)
        End Using
    End Sub

    <Fact>
    Public Sub SetnorparaChangesTheIniTheGlobalsAndTheHotkey()
        Dim c As New FakeCenter(AddressOf FakeCenter.payanswer)
        Using f As Form1 = c.newform("METHOD=2")
            sendmsg(c.stm, "<setnorpara>METHOD=4;GTWND/NUMXM=130;HOTKEY=Y</setnorpara>" & vbCrLf)
            Assert.True(waitfor(Function() iMethod = 4))
            Assert.Equal("4", cIni.GetValue("BASESET", "METHOD", ""))
            Assert.Equal(130, inmainx)
            Assert.True(waitfor(Function() f.tShotkey.Text = "Y"))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSentInChunksIsWrittenWhole()
        Dim sexe As String = GetType(Form1).Assembly.Location
        If IO.File.Exists(sexe & ".new") Then IO.File.Delete(sexe & ".new")
        Dim c As New FakeCenter(Function(m) "")
        newini("LOCALSVRIP=127.0.0.1", "SERVERPORT=" & c.port)
        Using f As New Form1
            f.Show()
            Assert.True(waitfor(Function() c.stm IsNot Nothing))
            Dim b(2499) As Byte
            Dim rnd As New Random(7)
            rnd.NextBytes(b)
            sendmsg(c.stm, "BBEGIN")
            waitfor(Function() False, 100)
            For i As Integer = 0 To b.Length - 1 Step 1000
                Dim n As Integer = Math.Min(1000, b.Length - i)
                Dim chunk() As Byte = Text.Encoding.ASCII.GetBytes("DAT" & n.ToString("0000")).Concat(b.Skip(i).Take(n)).ToArray
                c.stm.Write(chunk, 0, chunk.Length)
                waitfor(Function() False, 100)
            Next
            sendmsg(c.stm, "BEND")
            Assert.True(waitfor(Function() IO.File.Exists(sexe & ".new") AndAlso IO.File.ReadAllBytes(sexe & ".new").Length = b.Length))
            Assert.Equal(b, IO.File.ReadAllBytes(sexe & ".new"))
            Assert.True(waitfor(Function() f.labsj.Text.StartsWith("refreshexe err=")))
        End Using
        IO.File.Delete(sexe & ".new")
    End Sub
End Class
