Public Class SessionTests
    <Fact>
    Public Sub LogsOnAnswersGetfeePollAndReconnectsAfterAMessageItCannotTake()
        Dim center As Net.Sockets.TcpListener = newcenter()
        newini("SERVERIP=127.0.0.1", "SERVERPORT=" & CType(center.LocalEndpoint, Net.IPEndPoint).Port, "PKEY=KEY77", "DOORNO=3")
        Using f As New Form1
            f.Show()
            Dim cli As Net.Sockets.TcpClient = center.AcceptTcpClient()
            Dim stm As Net.Sockets.NetworkStream = cli.GetStream()
            Assert.Equal("<logon_sucess>KEY77,3</logon_sucess>" & vbCrLf, readmsg(stm))
            sendmsg(stm, "<logon_sucess>KEY77,ok</logon_sucess>" & vbCrLf)
            Threading.Thread.Sleep(200)
            sendmsg(stm, "<getfee></getfee>" & vbCrLf)
            Assert.StartsWith("<getfee>KEY77</getfee>", readmsg(stm))
            Assert.True(waitfor(Function() f.labcon.Text = "已连接"))
            sendmsg(stm, "<setnorpara>LTHFEE=3" & vbCrLf)
            Assert.True(waitfor(Function() f.labcon.Text = "未连接"))
            Assert.True(waitfor(Function() center.Pending))
            cli = center.AcceptTcpClient()
            stm = cli.GetStream()
            Assert.StartsWith("<logon_sucess>KEY77,3", readmsg(stm))
            sendmsg(stm, "<getfee></getfee>" & vbCrLf)
            Assert.StartsWith("<getfee>KEY77</getfee>", readmsg(stm))
            cli.Close()
            Assert.True(waitfor(Function() Not CBool(callp(f, "sckalive", getp(f, "sckcen")))))
            f.Close()
        End Using
        center.Stop()
    End Sub
End Class
