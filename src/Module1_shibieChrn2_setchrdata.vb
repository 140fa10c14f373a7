Partial Module Module1

    Public iallpnt As Integer

    ''' <summary>
    ''' Classifies one character as "8", "9" or "6" by counting enclosed loops row by row; any other
    ''' shape or Exit Function returns "". The last column of sdat holds a per-row value, and sdat
    ''' column 0 maps to x = iMdlft. iyistr and iercstr hold the start rows of the first and second
    ''' loop, iyis and iercs the closing rows, and -1 means not started.
    ''' </summary>
    Private Function shibieChrn2(ByVal ilx As Integer, ByVal sdat As Integer(,), ByVal imaxhei As Integer, ByVal arrLx As Integer(), ByVal arrfst As Integer(), ByVal arrHei As Integer()) As String    '识别单数据
        Dim iyifuCount As Integer, iyistr As Integer, iercstr As Integer
        Dim iyi As Integer, iyis As Integer, iercs As Integer, ifgrow As Boolean
        Dim ist As Integer, ihscount As Integer, iji As Integer
        Dim k As Integer, ibreak As Boolean
        shibieChrn2 = ""

        ' AndAlso lets arrLx(1) and arrfst(1) be read only when there are more than two entries.
        ' No digit is reported when the top row lies strictly inside iMdlft..iMdrgh while row
        ' arrfst(1) reaches both edges to within one pixel.
        If arrLx.Length > 2 AndAlso (arrLx(0) >= 3 And arrLx(1) < 3 And iyfstx(0) > iMdlft And iyfsty(0) < iMdrgh And iyfstx(0) > iyfstx(arrfst(1)) And iyfsty(0) < iyfsty(arrfst(1)) And iyfstx(arrfst(1)) <= iMdlft + 1 And iyfsty(arrfst(1)) >= iMdrgh - 1) Then
            Return shibieChrn2
        End If


        iyifuCount = 0 : iyistr = -1 : iercstr = -1 : ihscount = 0 : iji = 0 : ifgrow = False : ist = 0
        ' Sums heights of entries whose arrLx is above 6. For example, arrLx {8,2,7} with arrHei
        ' {2,5,2} gives 4, so the scan is skipped and "" is returned.
        For k = 0 To arrLx.Length - 1
            If arrLx(k) > 6 Then
                ist = ist + arrHei(k)
            End If
        Next
        If ist <= 3 Then
            For iyi = 1 To imaxhei - 1
                If ifgrow = False And sdat(UBound(sdat, 1), iyi) >= 3 And sdat(UBound(sdat, 1), iyi - 1) < 3 Then  '先找第一段或第二段数据起点
                    ' A loop may start only where the current row overlaps the previous row's
                    ' span, with one pixel of slack.
                    If (iyfstx(iyi) >= iyfstx(iyi - 1) - 1 And iyfstx(iyi) <= iyfsty(iyi - 1) Or iyfstx2(iyi) >= iyfstx(iyi - 1) - 1 And iyfstx2(iyi) <= iyfsty(iyi - 1)) And (iyfsty0(iyi) >= iyfstx(iyi - 1) And iyfsty0(iyi) <= iyfsty(iyi - 1) + 1 Or iyfsty(iyi) >= iyfstx(iyi - 1) And iyfsty(iyi) <= iyfsty(iyi - 1) + 1) Then
                        ifgrow = True
                        If iyifuCount = 0 Then
                            iyistr = iyi - 1
                        Else
                            iercstr = iyi - 1
                        End If
                    End If
                ElseIf sdat(UBound(sdat, 1), iyi) >= 3 And sdat(UBound(sdat, 1), iyi - 1) >= 3 Then     '增大段
                    If (iyfstx(iyi - 1) >= iyfstx(iyi) - 1 And iyfstx(iyi - 1) <= iyfstx2(iyi) Or iyfstx2(iyi - 1) >= iyfstx(iyi) - 1 And iyfstx2(iyi - 1) <= iyfstx2(iyi)) And (iyfsty0(iyi - 1) >= iyfstx(iyi) And iyfsty0(iyi - 1) <= iyfstx2(iyi) + 1 Or iyfsty(iyi - 1) >= iyfstx(iyi) And iyfsty(iyi - 1) <= iyfstx2(iyi) + 1) Then '可以增大
                        ibreak = False
                        '检测段内小点
                        If iyifuCount = 1 Then
                            ' A loop closes only after enough rows. For imaxhei 30 that is more
                            ' than 3 rows, or more than 14 (30 * 0.5 - 1). From imaxhei 40 up, the
                            ' 3 becomes 10.
                            If (imaxhei < 40 And iyi - iercstr > 3) Or (imaxhei >= 40 And iyi - iercstr > 10) Or iyi - iercstr > imaxhei * 0.5 - 1 Then
                                ibreak = True
                            End If
                        Else
                            If (imaxhei < 40 And iyi - iyistr > 3) Or (imaxhei >= 40 And iyi - iyistr > 10) Or iyi - iyistr > imaxhei * 0.5 - 1 Then
                                ibreak = True
                            End If
                        End If
                        If ifgrow And ibreak Then
                            iyifuCount = iyifuCount + 1
                            If iyifuCount = 1 Then
                                iyis = iyi
                            Else
                                iercs = iyi
                            End If
                            ifgrow = False
                        ElseIf ifgrow And iyfsty2(iyi - 1) > 0 And (iyfstx(iyi) >= iyfsty0(iyi - 1) - 1 And iyfstx(iyi) <= iyfsty2(iyi - 1) Or iyfstx2(iyi) >= iyfsty0(iyi - 1) - 1 And iyfstx2(iyi) <= iyfsty2(iyi - 1)) And (iyfsty0(iyi) >= iyfstx3(iyi - 1) And iyfsty0(iyi) <= iyfsty(iyi - 1) + 1 Or iyfsty(iyi) >= iyfstx3(iyi - 1) And iyfsty(iyi) <= iyfsty(iyi - 1) + 1) Then
                            '增大段中包含另一个段
                        Else
                            ifgrow = False
                        End If
                    ElseIf ifgrow And (iyfstx(iyi) >= iyfsty0(iyi - 1) - 1 And iyfstx(iyi) <= iyfsty(iyi - 1) Or iyfstx2(iyi) >= iyfsty0(iyi - 1) - 1 And iyfstx2(iyi) <= iyfsty(iyi - 1)) And (iyfsty0(iyi) >= iyfsty0(iyi - 1) And iyfsty0(iyi) <= iyfsty(iyi - 1) + 1 Or iyfsty(iyi) >= iyfsty0(iyi - 1) And iyfsty(iyi) <= iyfsty(iyi - 1) + 1) Then
                        '整合一段内的起点与终点不是在一个x点上
                        '减小段
                        If (ifgrow) And iyfsty2(iyi - 1) > 0 Then Exit Function
                        ibreak = False
                        '检测段内小点
                        If iyifuCount = 1 Then
                            ' Here the row limit is 3 whatever imaxhei is.
                            If (iyi - iercstr > 3) Or (iyi - iercstr > imaxhei * 0.5 - 1) Then
                                ibreak = True
                            End If
                        Else
                            If (iyi - iyistr > 3) Or (iyi - iyistr > imaxhei * 0.5 - 1) Then
                                ibreak = True
                            End If
                        End If
                        If ifgrow And ibreak Then
                            iyifuCount = iyifuCount + 1
                            If iyifuCount = 1 Then
                                iyis = iyi
                            Else
                                iercs = iyi
                            End If
                        End If
                        ifgrow = False
                    ElseIf iyifuCount = 0 And ifgrow And iyistr >= 0 Then
                        If (iyfstx(iyi) >= iyfstx(iyi - 1) - 1 And iyfstx(iyi) <= iyfstx2(iyi - 1) + 1 Or iyfstx2(iyi) >= iyfstx(iyi - 1) - 1 And iyfstx2(iyi) <= iyfstx2(iyi - 1) + 1) And (iyfsty0(iyi) >= iyfsty0(iyi - 1) - 1 And iyfsty0(iyi) <= iyfsty(iyi - 1) + 1 Or iyfsty(iyi) >= iyfsty0(iyi - 1) - 1 And iyfsty(iyi) <= iyfsty(iyi - 1) + 1) Then
                            '可以增大
                        Else
                            ' If the overlap is lost before the first loop closes, its start row
                            ' is dropped so later size checks do not measure from it.
                            ifgrow = False
                            iyistr = -1
                        End If
                    End If

                    If ifgrow = False And (iyfstx(iyi) >= iyfsty0(iyi - 1) - 1 And iyfstx(iyi) <= iyfsty(iyi - 1) Or iyfstx2(iyi) >= iyfsty0(iyi - 1) - 1 And iyfstx2(iyi) <= iyfsty(iyi - 1)) And (iyfsty0(iyi) >= iyfsty0(iyi - 1) And iyfsty0(iyi) <= iyfsty(iyi - 1) + 1 Or iyfsty(iyi) >= iyfsty0(iyi - 1) And iyfsty(iyi) <= iyfsty(iyi - 1) + 1) Then
                        ibreak = True
                        ' Growth starts only if row iyi - 1 is solid between the run ends. Any
                        ' zero pixel leaves ifgrow False and Continue For moves on to the next
                        ' row. A start column left of iMdlft ends the scan at once and leaves
                        ' ibreak True.
                        For k = iyfsty0(iyi - 1) + 1 To iyfsty(iyi - 1) - 1
                            If k < iMdlft Then Exit For
                            If sdat(k - iMdlft, iyi - 1) = 0 Then
                                ibreak = False
                                Exit For
                            End If
                        Next
                        If ibreak = False Then
                            Continue For
                        End If
                        ifgrow = True
                        If iyifuCount = 0 Then
                            iyistr = iyi - 1
                        Else
                            iercstr = iyi - 1
                        End If
                    ElseIf ifgrow = False And iyfsty2(iyi) > 0 And (iyfsty0(iyi) >= iyfsty0(iyi - 1) - 1 And iyfsty0(iyi) <= iyfsty(iyi - 1) Or iyfsty2(iyi) >= iyfsty0(iyi - 1) - 1 And iyfsty2(iyi) <= iyfsty(iyi - 1)) And (iyfstx3(iyi) >= iyfsty0(iyi - 1) And iyfstx3(iyi) <= iyfsty(iyi - 1) + 1 Or iyfsty(iyi) >= iyfsty0(iyi - 1) And iyfsty(iyi) <= iyfsty(iyi - 1) + 1) Then
                        ibreak = True
                        For k = iyfsty0(iyi - 1) + 1 To iyfsty(iyi - 1) - 1
                            If k < iMdlft Then Exit For
                            If sdat(k - iMdlft, iyi - 1) = 0 Then
                                ibreak = False
                                Exit For
                            End If
                        Next
                        If ibreak = False Then
                            Continue For
                        End If
                        ifgrow = True
                        If iyifuCount = 0 Then
                            iyistr = iyi - 1
                        Else
                            iercstr = iyi - 1
                        End If
                    ElseIf ifgrow = False And (iyfstx(iyi) >= iyfstx(iyi - 1) - 1 And iyfstx(iyi) <= iyfstx2(iyi - 1) Or iyfstx2(iyi) >= iyfstx(iyi - 1) - 1 And iyfstx2(iyi) <= iyfstx2(iyi - 1)) And (iyfsty0(iyi) >= iyfstx(iyi - 1) And iyfsty0(iyi) <= iyfstx2(iyi - 1) + 1 Or iyfsty(iyi) >= iyfstx(iyi - 1) And iyfsty(iyi) <= iyfstx2(iyi - 1) + 1) Then
                        ibreak = True
                        For k = iyfsty0(iyi - 1) + 1 To iyfsty(iyi - 1) - 1
                            If k < iMdlft Then Exit For
                            If sdat(k - iMdlft, iyi - 1) = 0 Then
                                ibreak = False
                                Exit For
                            End If
                        Next
                        If ibreak = False Then
                            Continue For
                        End If
                        ifgrow = True
                        If iyifuCount = 0 Then
                            iyistr = iyi - 1
                        Else
                            iercstr = iyi - 1
                        End If
                    End If
                ElseIf ifgrow And sdat(UBound(sdat, 1), iyi + 1) >= 3 And sdat(UBound(sdat, 1), iyi) < 3 Then 't型相交段_遇短笔划
                    ' Reads row iyi + 1, so sdat and the row arrays need an entry at index
                    ' imaxhei.
                    If ifgrow And (iyfstx(iyi + 1) >= iyfstx(iyi) - 1 And iyfstx(iyi + 1) <= iyfsty(iyi) Or iyfstx2(iyi + 1) >= iyfstx(iyi) - 1 And iyfstx2(iyi + 1) <= iyfsty(iyi)) And (iyfsty0(iyi + 1) >= iyfstx(iyi) And iyfsty0(iyi + 1) <= iyfsty(iyi) + 1 Or iyfsty(iyi + 1) >= iyfstx(iyi) And iyfsty(iyi + 1) <= iyfsty(iyi) + 1) Then
                        Dim ibb As Boolean
                        ibb = False
                        If iyifuCount = 1 Then
                            If (iyi - iercstr > 3) Or (iyi - iercstr > imaxhei * 0.5 - 1) Then
                                ibb = True
                            End If
                        Else
                            If (iyi - iyistr > 3) Or (iyi - iyistr > imaxhei * 0.5 - 1) Then
                                ibb = True
                            End If
                        End If
                        If ibb Then
                            iyifuCount = iyifuCount + 1
                            If iyifuCount = 1 Then
                                iyis = iyi
                            Else
                                iercs = iyi
                            End If
                        End If
                    End If
                    ifgrow = False
                ElseIf ifgrow And sdat(UBound(sdat, 1), iyi - 1) >= 3 And sdat(UBound(sdat, 1), iyi) < 3 Then
                    If ifgrow And (iyfstx(iyi - 1) >= iyfstx(iyi) - 1 And iyfstx(iyi - 1) <= iyfsty(iyi) Or iyfstx2(iyi - 1) >= iyfstx(iyi) - 1 And iyfstx2(iyi - 1) <= iyfsty(iyi)) And (iyfsty0(iyi - 1) >= iyfstx(iyi) And iyfsty0(iyi - 1) <= iyfsty(iyi) + 1 Or iyfsty(iyi - 1) >= iyfstx(iyi) And iyfsty(iyi - 1) <= iyfsty(iyi) + 1) Then  '上个End大于此笔划遂生长中止
                        If iyifuCount > 0 And iercstr >= 0 Then '小点引起
                            ' Counts the second loop only if it spans at least 3 rows and, when
                            ' imaxhei is 8 or less, at least imaxhei * 0.5 - 1 rows. Otherwise
                            ' GoTo AA skips the count.
                            If ((iyi - iercstr >= 3) And Not ((imaxhei <= 8) And (iyi - iercstr < imaxhei * 0.5 - 1))) Then
                            Else
                                ifgrow = False
                                GoTo AA
                            End If
                        ElseIf iyistr >= 0 Then
                            ' When imaxhei is 8 or less, a first loop shorter than 3 rows or than
                            ' imaxhei * 0.5 - 1 is not counted.
                            If ((imaxhei <= 8) And (iyi - iyistr < 3)) Or ((imaxhei <= 8) And (iyi - iyistr < imaxhei * 0.5 - 1)) Then
                                ifgrow = False
                                GoTo AA
                            End If
                        End If
                        iyifuCount = iyifuCount + 1
                        If iyifuCount = 1 Then
                            iyis = iyi
                        Else
                            iercs = iyi
                        End If
AA:
                    End If
                    ifgrow = False
                End If
            Next

            '最后检测
            If iyifuCount = 1 And iercstr >= 0 And iyi - iercstr >= 3 Or iyifuCount = 0 And iyistr >= 0 And iyi - iyistr >= 3 Then
                ' After the For loop iyi equals imaxhei, so these tests read one row past the last
                ' scanned row. A loop still open at the bottom counts once it has run at least 3
                ' rows.
                If ifgrow And iyfsty0(iyi) = 0 And (iyfstx(iyi - 1) >= iyfstx(iyi) - 1 And iyfstx(iyi - 1) <= iyfsty(iyi) Or iyfstx2(iyi - 1) >= iyfstx(iyi) - 1 And iyfstx2(iyi - 1) <= iyfsty(iyi)) And (iyfsty0(iyi - 1) >= iyfstx(iyi) And iyfsty0(iyi - 1) <= iyfsty(iyi) + 1 Or iyfsty(iyi - 1) >= iyfstx(iyi) And iyfsty(iyi - 1) <= iyfsty(iyi) + 1) Then '下顶
                    iyifuCount = iyifuCount + 1 : iyis = iyi
                    ' Gives the 6/9 test a start row when none was recorded.
                    If iyistr = -1 Then iyistr = iyi - 1
                ElseIf ifgrow And (iyfstx(iyi - 1) >= iyfstx(iyi) - 1 And iyfstx(iyi - 1) <= iyfstx2(iyi) Or iyfstx2(iyi - 1) >= iyfstx(iyi) - 1 And iyfstx2(iyi - 1) <= iyfstx2(iyi)) And (iyfsty0(iyi - 1) >= iyfstx(iyi) And iyfsty0(iyi - 1) <= iyfstx2(iyi) + 1 Or iyfsty(iyi - 1) >= iyfstx(iyi) And iyfsty(iyi - 1) <= iyfstx2(iyi) + 1) Then
                    '下顶 - 整合时结束水平方向在终止位置
                    iyifuCount = iyifuCount + 1 : iyis = iyi
                    If iyistr = -1 Then iyistr = iyi - 1
                End If
            End If

        End If

        If iyifuCount = 2 Then
            shibieChrn2 = "8"
        ElseIf iyifuCount = 1 Then
            ' With imaxhei 20, "9" needs the loop to start above row 5 and close by row 15. Rows
            ' 19 down to 13, stopping at iyis + 1, must have no row where iyfsty0..iyfsty, widened
            ' three times, is still narrower than iyfstx..iyfstx2.
            If iyistr < imaxhei * 0.3 - 1 And iyis <= imaxhei * 0.8 - 1 Then
                For k = imaxhei - 1 To imaxhei * 0.7 - 1 Step -1
                    If k <= iyis + 1 Then Exit For
                    If iyfsty0(k) > 0 And (iyfsty(k) - iyfsty0(k) + 1) * 3 < iyfstx2(k) - iyfstx(k) + 1 Then
                        Exit Function
                    End If
                Next
                shibieChrn2 = "9"
            ElseIf iyistr >= imaxhei * 0.3 And iyis >= imaxhei * 0.8 + 1 Then
                ' With imaxhei 20, "6" needs a start at row 6 or lower and a close at row 17 or
                ' later.
                shibieChrn2 = "6"
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns "." or "-" only when idhei is under a third of imaxhei; otherwise it returns "".
    ''' With imaxhei 30 and idhei 5, a width over 15 gives "-" and anything narrower gives ".".
    ''' </summary>
    Private Function justpnt(ByVal imaxhei As Integer, ByVal idhei As Integer, ByVal idrgh2 As Integer, ByVal idlft2 As Integer) As String
        Dim strcode As String, str1 As String = ""
        justpnt = ""
        strcode = ""
        If imaxhei > idhei * 3 Then
            If idrgh2 - idlft2 > idhei * 3 And idrgh2 - idlft2 > 2 Then
                str1 = "-"
            Else
                str1 = "."
            End If
        End If
        strcode = str1
        justpnt = strcode
    End Function

    ''' <summary>
    ''' Appends rows iMdtop..iMdbot and columns idlft2..imid1 of dealchr. A zero prints as a space
    ''' and any other value as its digits. Rows are numbered from the box top, so the first line
    ''' starts "No000: ".
    ''' </summary>
    Private Sub showpmt(ByVal dealchr(,) As Integer, ByVal idlft2 As Integer, ByVal imid1 As Integer, ByVal txtcon As System.Windows.Forms.RichTextBox)
        If txtcon Is Nothing Then Exit Sub
        Dim i As Integer, j As Integer, str1 As String
        txtcon.Text = txtcon.Text & vbCrLf
        For j = iMdtop To iMdbot
            str1 = ""
            For i = idlft2 To imid1
                If dealchr(i, j) = 0 Then
                    str1 = str1 & " "
                Else
                    str1 = str1 & dealchr(i, j).ToString & ""
                End If
            Next
            txtcon.Text = txtcon.Text & "No" & Format(j - iMdtop, "000") & ": " & str1 & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Moves columns icur through the first later column whose last-row entry is 0 into tmpchr,
    ''' widening the iMd box to every nonzero cell. The last row is only a marker and is not copied.
    ''' Since tmp1 is an array reference, zeroing it clears the caller's grid. tmpchr must be at
    ''' least as large as tmp1.
    ''' </summary>
    Private Sub setchrdata2(ByVal tmp1(,) As Integer, ByVal icur As Integer, ByVal jcur As Integer)
        Dim i As Integer, j As Integer, k As Integer
        For i = icur + 1 To UBound(tmp1, 1)
            If tmp1(i, UBound(tmp1, 2)) = 0 Then
                For j = icur To i    ' 设置结束点
                    For k = 0 To UBound(tmp1, 2) - 1
                        If tmp1(j, k) > 0 Then
                            If j < iMdlft Then iMdlft = j
                            If j > iMdrgh Then iMdrgh = j
                            If k < iMdtop Then iMdtop = k
                            If k > iMdbot Then iMdbot = k
                        End If
                        tmpchr(j, k) = tmp1(j, k)
                        tmp1(j, k) = 0
                    Next
                Next
                Exit For
            End If
        Next
        ' i passes UBound only when no marker column was found; then everything from icur to the
        ' right edge is moved.
        If i > UBound(tmp1, 1) Then
            For j = icur To UBound(tmp1, 1)
                For k = 0 To UBound(tmp1, 2) - 1
                    If tmp1(j, k) > 0 Then
                        If j < iMdlft Then iMdlft = j
                        If j > iMdrgh Then iMdrgh = j
                        If k < iMdtop Then iMdtop = k
                        If k > iMdbot Then iMdbot = k
                    End If
                    tmpchr(j, k) = tmp1(j, k)
                    tmp1(j, k) = 0
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Recursive 8-neighbour flood fill that copies a connected group into tmpchr as 1s and widens
    ''' the iMd box. iallpnt counts across calls and is never reset here, so the caller must reset
    ''' it and seed the box before each group.
    ''' </summary>
    Private Sub setchrdata(ByVal tmp1(,) As Integer, ByVal icur As Integer, ByVal jcur As Integer)
        Dim i As Integer
        Try
            ' Caps a group at 1500 pixels, which also bounds recursion depth; a stack overflow
            ' could not be caught by the handler below.
            If iallpnt >= 1500 Then
                i = 0
                Exit Sub
            End If
            ' Clearing the pixel first marks it as visited, so no neighbour recurses back into it.
            ' Pixels in the last column or last row are cleared but never added to the group.
            tmp1(icur, jcur) = 0

            If tmp1 Is Nothing Then Exit Sub
            If icur < 0 Or jcur < 0 Then Exit Sub
            If icur > UBound(tmp1, 1) - 1 Or jcur > UBound(tmp1, 2) - 1 Then Exit Sub
            iallpnt = iallpnt + 1

            If icur < iMdlft Then iMdlft = icur
            If icur > iMdrgh Then iMdrgh = icur
            If jcur < iMdtop Then iMdtop = jcur
            If jcur > iMdbot Then iMdbot = jcur
            ' ReDim Preserve can resize only the last dimension, so tmpchr grows in rows only; its
            ' column count must already cover icur.
            If jcur > UBound(tmpchr, 2) Then ReDim Preserve tmpchr(UBound(tmpchr, 1), jcur)
            tmpchr(icur, jcur) = 1

            If icur + 1 <= UBound(tmp1, 1) Then
                If tmp1(icur + 1, jcur) = 1 Then
                    setchrdata(tmp1, icur + 1, jcur)
                End If
            End If

            If jcur + 1 <= UBound(tmp1, 2) - 1 Then
                If tmp1(icur, jcur + 1) = 1 Then
                    setchrdata(tmp1, icur, jcur + 1)
                End If
            End If

            If (icur + 1 <= UBound(tmp1, 1) And jcur + 1 <= UBound(tmp1, 2) - 1) Then
                If tmp1(icur + 1, jcur + 1) = 1 Then
                    setchrdata(tmp1, icur + 1, jcur + 1)
                End If
            End If

            If jcur >= 1 Then

                If icur + 1 <= UBound(tmp1, 1) Then
                    If tmp1(icur + 1, jcur - 1) = 1 Then
                        setchrdata(tmp1, icur + 1, jcur - 1)
                    End If
                End If
                If tmp1(icur, jcur - 1) = 1 Then
                    setchrdata(tmp1, icur, jcur - 1)
                End If
            End If

            If icur >= 1 Then
                If jcur >= 1 Then
                    If tmp1(icur - 1, jcur - 1) = 1 Then
                        setchrdata(tmp1, icur - 1, jcur - 1)
                    End If
                End If

                If tmp1(icur - 1, jcur) = 1 Then
                    setchrdata(tmp1, icur - 1, jcur)
                End If

                If jcur + 1 <= UBound(tmp1, 2) - 1 Then
                    If tmp1(icur - 1, jcur + 1) = 1 Then
                        setchrdata(tmp1, icur - 1, jcur + 1)
                    End If
                End If
            End If

            If icur > UBound(tmp1, 1) - 1 Or jcur > UBound(tmp1, 2) - 1 Then
                Exit Sub
            End If
        Catch ex As Exception
            ' Other errors are shown, and this pixel's remaining neighbours are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub


End Module
