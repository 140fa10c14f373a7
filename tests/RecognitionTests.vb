Public Class RecognitionTests
    <Fact>
    Public Sub ReadsPlateTimesAndFeeOverTheMovedChargingWindow()
        newini("PROGTXT=收费窗口")
        Using f As Form = newtoll(New String() {"京B6789C", "2023-05-06 12:34:56", "15"}, False)
            saveitem(f, 0, 2) : saveitem(f, 1, 3) : saveitem(f, 2, 6)
            cIni.SetValue("GTWND", "NUMXM", CStr(f.Left)) : cIni.SetValue("GTWND", "NUMYM", CStr(f.Top))
            getsysini()
            f.Location = New Point(160, 90)
            waitfor(Function() False, 500)
            Dim rs() As String = getshibieresult(2)
            Assert.Equal("京B6789C", rs(0))
            Assert.Equal("2023-05-06 12:34:56", rs(1))
            Assert.Equal("15", rs(4))
        End Using
    End Sub

    <Fact>
    Public Sub LessThanBoxDecidesLightTextOnDark()
        newini()
        Using f As Form = newtoll(New String() {"15"}, True)
            saveitem(f, 0, 6)
            getsysini()
            Assert.NotEqual("15", getshibieresult(2)(4))
            cIni.SetValue("GPOS", "TSNOT6", "1")
            getsysini()
            Assert.Equal("15", getshibieresult(2)(4))
        End Using
    End Sub
End Class
