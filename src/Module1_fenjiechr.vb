Imports System
Imports System.IO.Compression


Partial Module Module1

    Dim ixcol() As Integer
    Dim iyfstx() As Integer, iyfstx2() As Integer, iyfsty0() As Integer, iyfsty() As Integer, iyfsty2() As Integer, iyfstx3() As Integer
    Dim iZeroCol As Integer, iZeroCol2 As Integer, iZeroCol3 As Integer

    Private Function fenjiechr(ByVal dealchr(,) As Integer, ByVal iprebot As Integer, ByVal ipretop As Integer, ByVal idlft2 As Integer, ByVal idrgh2 As Integer) As Integer(,)
        If idlft2 > idrgh2 Then Return Nothing
        ' The extra last column holds each row's label. The extra last row counts ink per column.
        Dim retchr(idrgh2 - idlft2 + 2, iprebot - ipretop + 1) As Integer
        Dim ipretop2 As Integer
        Dim l As Integer
        l = 1000
        Dim l2 As Integer
        l2 = 0
        ReDim iycol(iprebot - ipretop + 1), ixcol(idrgh2 - idlft2 + 1), iyfstx(iprebot - ipretop + 1), iyfstx2(iprebot - ipretop + 1), iyfsty0(iprebot - ipretop + 1), iyfsty(iprebot - ipretop + 1), iyfsty2(iprebot - ipretop + 1), iyfstx3(iprebot - ipretop + 1)
        iZeroCol = 0 : iZeroCol2 = 0 : iZeroCol3 = 0
        For i2 As Integer = ipretop To iprebot
            ipretop2 = -1
            iyfstx2(i2 - ipretop) = -1 : iyfstx(i2 - ipretop) = -1 : iyfstx3(i2 - ipretop) = -1 : iyfsty2(i2 - ipretop) = -1
            For i3 As Integer = idlft2 To idrgh2
                retchr(i3 - idlft2, i2 - ipretop) = dealchr(i3, i2)
                If dealchr(i3, i2) <> 0 Then
                    retchr(i3 - idlft2, UBound(retchr, 2)) += 1
                    If i2 > l2 Then l2 = i2
                    If i2 < l Then l = i2
                    iycol(i2 - ipretop) += 1 : ixcol(i3 - idlft2) += 1
                    If iyfstx(i2 - ipretop) = -1 Then iyfstx(i2 - ipretop) = i3
                    If iyfstx2(i2 - ipretop) = -1 Then iyfstx2(i2 - ipretop) = i3
                    If ipretop2 < 0 Then
                        ipretop2 = 0
                    ElseIf dealchr(i3 - 1, i2) = 0 Then
                        If iyfsty0(i2 - ipretop) = 0 Then
                            iyfsty0(i2 - ipretop) = i3
                        Else
                            iyfsty2(i2 - ipretop) = iyfsty(i2 - ipretop)
                            iyfstx3(i2 - ipretop) = i3
                        End If
                        ' The label goes 0, 3, 6, 7 and up as runs are found, so 3 or more means
                        ' the row has at least two runs.
                        If ipretop2 < 3 Then
                            ipretop2 = 3
                        ElseIf ipretop2 < 6 Then
                            ipretop2 = 6
                        Else
                            ipretop2 += 1
                        End If
                    ElseIf ipretop2 < 3 Then
                        ' While still in the first run, this tracks where that run ends.
                        iyfstx2(i2 - ipretop) = i3
                    End If
                    iyfsty(i2 - ipretop) = i3
                End If
            Next
            ' Blank rows at the top are dropped by moving the offset, so the next row reuses the
            ' same index and later rows start at 0. The For bounds were fixed at entry, so the
            ' loop still runs to iprebot.
            If iycol(i2 - ipretop) = 0 And ipretop = i2 Then
                ipretop += 1
            Else
                If i2 < iprebot Then
                    ' The last row is never recorded as a gap. Zero means "none yet".
                    If iycol(i2 - ipretop) = 0 And iZeroCol = 0 Then iZeroCol = i2 - ipretop
                    If iycol(i2 - ipretop) = 0 And iZeroCol2 > 0 And i2 - ipretop > iZeroCol2 + 1 Then iZeroCol3 = i2 - ipretop
                    If iycol(i2 - ipretop) = 0 Then iZeroCol2 = i2 - ipretop
                End If
                If iyfstx(i2 - ipretop) = -1 Then iyfstx(i2 - ipretop) = 0
                If ipretop2 < 0 Then
                    ipretop2 = 0
                ElseIf ipretop2 < 3 Then 'ipretop2=0表示全无；1表示横短线；2表示横长线
                    Dim i1 As Integer, i4 As Integer, i5 As Integer
                    ' Half the width. For example, an 11-column cut gives 5, and i4 and i5 are
                    ' 1-based.
                    i1 = Math.Floor((idrgh2 - idlft2 + 1) / 2)
                    i4 = iyfstx(i2 - ipretop) - idlft2 + 1
                    i5 = iyfsty(i2 - ipretop) - idlft2 + 1
                    If i4 < i1 And i5 > i1 Then
                        '左右折弯的竖线不判断为撇
                        ipretop2 = 0
                    ElseIf i5 < i1 Then '最右没出界，即向右没有长横
                        If i1 > 4 And i4 > i1 / 2 Then
                            ipretop2 = 0
                        Else
                            ipretop2 = 1
                        End If
                    ElseIf i4 > i1 Then '最左没出界，即向左没有长横
                        If i1 > 10 And i5 < i1 + i1 / 2 + 3 Then
                            ipretop2 = 0
                        Else
                            ipretop2 = 2
                        End If
                    ElseIf i4 = 1 And i5 <= i1 + 2 Then
                        ipretop2 = 1
                    End If
                End If
                retchr(UBound(retchr, 1), i2 - ipretop) = ipretop2
            End If
        Next
        ' When there is no ink, l stays 1000 and l2 stays 0, so the arrays are left as they are.
        If l2 >= l Then
            ReDim Preserve iycol(l2 - l + 1), iyfstx(l2 - l + 1), iyfstx2(l2 - l + 1), iyfsty0(l2 - l + 1), iyfsty(l2 - l + 1)
        End If
        ' Empty rows only below the ink are not an inner gap.
        If iZeroCol >= l2 - l Then
            iZeroCol = 0 : iZeroCol2 = 0 : iZeroCol3 = 0
        End If
        Return retchr
    End Function


End Module
