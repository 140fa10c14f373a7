Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestUtil
    ''' <summary>
    ''' A fresh hxtccsvr.ini holding only the given BASESET keys ("KEY=value" each), and no main
    ''' window that closing frmset in an earlier test opened, whose session would follow the ini.
    ''' </summary>
    Sub newini(ParamArray keys() As String)
        Global.Aldatro.My.MyProject.Forms.Form1 = Nothing
        Dim sfile As String = PathAdd(Application.StartupPath, "hxtccsvr.ini")
        IO.File.WriteAllText(sfile, "[BASESET]" & vbCrLf & String.Join(vbCrLf, keys) & vbCrLf)
        getsysini()
    End Sub

    ''' <summary>Calls a member of the program's own code that is not public.</summary>
    Function callp(ByVal obj As Object, ByVal sname As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf obj Is Type, CType(obj, Type), obj.GetType)
        Dim m As MethodInfo = t.GetMethods(BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(x) x.Name = sname AndAlso x.GetParameters.Length = args.Length)
        Return m.Invoke(If(TypeOf obj Is Type, Nothing, obj), args)
    End Function

    Function getp(ByVal obj As Object, ByVal sname As String) As Object
        Return obj.GetType.GetField(sname, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(obj)
    End Function

    Sub setp(ByVal obj As Object, ByVal sname As String, ByVal v As Object)
        obj.GetType.GetField(sname, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(obj, v)
    End Sub

    ''' <summary>Waits up to ms for cond, pumping the window messages.</summary>
    Function waitfor(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim t As Date = Now.AddMilliseconds(ms)
        Do Until cond()
            If Now > t Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>A loopback listener on a free port, as the pay center.</summary>
    Function newcenter() As Net.Sockets.TcpListener
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Return l
    End Function

    Function readmsg(ByVal stm As Net.Sockets.NetworkStream) As String
        Dim b(4095) As Byte
        stm.ReadTimeout = 10000
        Dim n As Integer = stm.Read(b, 0, b.Length)
        Return Text.Encoding.UTF8.GetString(b, 0, n)
    End Function

    Sub sendmsg(ByVal stm As Net.Sockets.NetworkStream, ByVal s As String)
        Dim b() As Byte = Text.Encoding.UTF8.GetBytes(s)
        stm.Write(b, 0, b.Length)
    End Sub
End Module

''' <summary>A pay center on a loopback port that answers each message with answer(msg) and keeps what it got.</summary>
Class FakeCenter
    Public ReadOnly got As New List(Of String)
    Public ReadOnly port As Integer
    Private ReadOnly lsn As Net.Sockets.TcpListener = newcenter()
    Public stm As Net.Sockets.NetworkStream

    Sub New(ByVal answer As Func(Of String, String))
        port = CType(lsn.LocalEndpoint, Net.IPEndPoint).Port
        Dim th As New Threading.Thread(Sub()
                                           Try
                                               stm = lsn.AcceptTcpClient().GetStream()
                                               Do
                                                   Dim smsg As String = readmsg(stm)
                                                   If smsg = "" Then Exit Do
                                                   SyncLock got
                                                       got.Add(smsg)
                                                   End SyncLock
                                                   Dim sret As String = answer(smsg)
                                                   If sret <> "" Then sendmsg(stm, sret & vbCrLf)
                                               Loop
                                           Catch ex As Exception
                                           End Try
                                       End Sub)
        th.IsBackground = True
        th.Start()
    End Sub

    Function count(ByVal stag As String) As Integer
        SyncLock got
            Return got.Where(Function(m) m.StartsWith(stag)).Count
        End SyncLock
    End Function

    ''' <summary>A Form1 shown and logged on to this center, with the given BASESET keys.</summary>
    Function newform(ParamArray keys() As String) As Form1
        newini({"SERVERIP=127.0.0.1", "SERVERPORT=" & port, "PKEY=K1", "DOORNO=2"}.Concat(keys).ToArray)
        Dim f As New Form1
        f.Show()
        waitfor(Function() count("<logon_sucess>") > 0)
        waitfor(Function() False, 300)
        Return f
    End Function

    ''' <summary>Logon, tccpay and tradepay answers: code 1111 pays as 微信支付, any other is declined.</summary>
    Shared Function payanswer(ByVal m As String) As String
        Dim f() As String = m.Split(","c)
        If m.StartsWith("<logon_sucess>") Then Return "<logon_sucess>K1,ok</logon_sucess>"
        If m.StartsWith("<tccpay>") Or m.StartsWith("<tradepay>") Then
            Dim stag As String = m.Substring(1, m.IndexOf(">") - 1)
            Dim sid As String = f(If(stag = "tccpay", 11, 5)).Split("<"c)(0)
            Return "<" & stag & ">" & sid & If(f(1) = "1111", ",paySuccess," & f(3) & ",微信支付", ",PayFail,余额不足") & "</" & stag & ">"
        End If
        Return ""
    End Function
End Class

Module BoxUtil
    ''' <summary>Runs act while a watcher presses OK (or Yes) on every message box it opens.</summary>
    Sub withboxes(ByVal act As Action)
        Dim bstop As Boolean = False
        Dim done As New HashSet(Of Form)
        Dim th As New Threading.Thread(Sub()
                                           Do Until bstop
                                               Try
                                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToList.Where(Function(x) x.GetType.Name.Contains("MessageBox") And Not done.Contains(x))
                                                       done.Add(box)
                                                       box.BeginInvoke(New Action(Sub() box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK" Or b.Text = "Yes").PerformClick()))
                                                   Next
                                               Catch ex As Exception
                                               End Try
                                               Threading.Thread.Sleep(100)
                                           Loop
                                       End Sub)
        th.Start()
        Try
            act()
        Finally
            bstop = True
            th.Join()
        End Try
    End Sub
End Module

''' <summary>Charging windows whose labels the recognizer reads.</summary>
Module TollUtil
    Function newtoll(ByVal stexts() As String, ByVal binv As Boolean) As Form
        Dim f As New Form With {.Text = "收费窗口", .StartPosition = FormStartPosition.Manual, .Location = New Point(100, 50), .ClientSize = New Size(420, 60 * stexts.Length), .BackColor = Color.White}
        For i As Integer = 0 To stexts.Length - 1
            f.Controls.Add(New Label With {.Text = stexts(i), .Location = New Point(10, 10 + i * 60), .Size = New Size(320, 40), .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(12, 0, 0, 0),
                                           .Font = New Font("Droid Sans Fallback", 24, GraphicsUnit.Pixel), .BackColor = If(binv, Color.Black, Color.White), .ForeColor = If(binv, Color.White, Color.Black)})
        Next
        f.Show()
        waitfor(Function() False, 500)
        Return f
    End Function

    ''' <summary>Saves label i of the window as recognition item n, as Form2's 确定 does.</summary>
    Sub saveitem(ByVal f As Form, ByVal i As Integer, ByVal n As Integer)
        Dim r As Rectangle = f.Controls(i).RectangleToScreen(f.Controls(i).ClientRectangle)
        cIni.SetValue("GPOS", "FX" & n, CStr(r.Left + 4)) : cIni.SetValue("GPOS", "FY" & n, CStr(r.Top + 2))
        cIni.SetValue("GPOS", "LX" & n, CStr(r.Right - 2)) : cIni.SetValue("GPOS", "LY" & n, CStr(r.Bottom - 2))
    End Sub
End Module
