Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestUtil
    ''' <summary>A fresh hxtccsvr.ini holding only the given BASESET keys ("KEY=value" each).</summary>
    Sub newini(ParamArray keys() As String)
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
