Public Class RecognitionTests
    Private Function newtoll(ByVal stexts() As String, ByVal binv As Boolean) As Form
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
    Private Sub saveitem(ByVal f As Form, ByVal i As Integer, ByVal n As Integer)
        Dim r As Rectangle = f.Controls(i).RectangleToScreen(f.Controls(i).ClientRectangle)
        cIni.SetValue("GPOS", "FX" & n, CStr(r.Left + 4)) : cIni.SetValue("GPOS", "FY" & n, CStr(r.Top + 2))
        cIni.SetValue("GPOS", "LX" & n, CStr(r.Right - 2)) : cIni.SetValue("GPOS", "LY" & n, CStr(r.Bottom - 2))
    End Sub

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
