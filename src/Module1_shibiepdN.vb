Partial Module Module1
    Private Function shibiepdN(itype As Integer, sdat(,) As Integer) As String
        Dim mstr As String = ""
        If (sdat Is Nothing) Then Return mstr
        Dim byq As Integer, bjs() As Integer, bs() As Integer, bk() As Integer
        Dim i As Integer, bn As Integer, blr As Integer, by As Integer
        byq = UBound(iycol) - 1
        ' Run-length encode the last row of sdat: bjs holds run values, bs run lengths, bk start
        ' columns. E.g. 3,3,3,7 gives bjs 3,7, bs 3,1, bk 0,3.
        ReDim bjs(0), bs(0), bk(0)
        bjs(0) = sdat(UBound(sdat), 0) : bs(0) = 1 : bk(0) = 0
        For i = 1 To byq
            If (bjs(UBound(bjs)) <> sdat(UBound(sdat), i)) Then
                ReDim Preserve bjs(UBound(bjs) + 1)
                bjs(UBound(bjs)) = sdat(UBound(sdat), i)
                ReDim Preserve bs(UBound(bs) + 1)
                bs(UBound(bs)) = 1
                ReDim Preserve bk(UBound(bk) + 1)
                bk(UBound(bk)) = i
            Else
                bs(UBound(bs)) += 1
            End If
        Next
        If (itype = -1) Then
            mstr = shibiehzdN(sdat, bjs, bk, bs)
        ElseIf (itype = 4 And bjs(0) = 3 And bs(0) > byq * 0.3 + 1) Then
            mstr = "分"
        Else
            If (itype = 4) Then
                bn = 0 : blr = -2 : by = 0
                For i = 0 To byq
                    ' Counts the first stretch where iyfstx equals iMdlft; leaving it ends the
                    ' loop, so the search for by stops there too.
                    If (iyfstx(i) = iMdlft And i <> blr) Then
                        bn += 1 : blr = i         ''连续时间
                    ElseIf (bn > 0) Then
                        Exit For
                    End If
                    If (sdat(UBound(sdat), i) >= 7 And by = 0) Then by = i
                Next
                If (by > 0 And bn > byq * 0.5) Then
                    mstr = "时" : Return mstr
                ElseIf (by = 0) Then        ''有7时，判断是否有分
                    ' Falls back to the start column of the first run of 7 or more.
                    For i = 0 To bjs.Length - 1
                        If (bjs(i) >= 7) Then by = bk(i) : Exit For
                    Next
                End If
                If (by > 0) Then
                    ' Equal iyfsty over the last four columns separates 钟 from 秒. With fewer than
                    ' four, it is 秒.
                    If byq > 2 AndAlso (iyfsty(byq) = iyfsty(byq - 1) And iyfsty(byq) = iyfsty(byq - 2) And iyfsty(byq) = iyfsty(byq - 3)) Then
                        mstr = "钟" : Return mstr
                    Else
                        mstr = "秒" : Return mstr
                    End If
                End If
            End If

            If (iZeroCol <= 0 And byq > 2) Then      ''常规牌形
                mstr = shibieChrn(sdat, byq, bjs, bk, bs)
                If (mstr = "") Then mstr = just7(itype, byq, sdat, bjs, bs, bk)

                Return mstr
            End If
        End If
        Return mstr
    End Function


End Module
