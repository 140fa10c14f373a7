' Picks one Chinese character from a fixed set by running a long, ordered chain of shape tests,
' and returns an empty string when fewer than three segments are given. The inputs are per-segment
' arrays and a column matrix. Most tests also read module-level per-column arrays (iycol, iyfstx,
' iyfsty, iyfsty0, iyfstx2) and compare them with the bounds iMdlft and iMdrgh and with the
' markers iZeroCol and iZeroCol3. The first test that matches sets the result and usually returns
' at once, so reordering the tests changes the outcome. The later branches end in default
' characters.
Partial Module Module1
    ''' <summary>
    ''' sdat is read only through its last row (one code per column) and, once, through row iMdrgh -
    ''' iMdlft - 1. arrLx, arrfst and arrHei run in parallel with one entry per segment: arrfst
    ''' gives a segment's first column and arrHei a length that is compared with column counts.
    ''' </summary>
    Private Function shibiehzdN(ByVal sdat(,) As Integer, ByVal arrLx() As Integer, ByVal arrfst() As Integer, ByVal arrHei() As Integer) As String
        Dim ii As Integer, jj As Integer, kk As Integer, mm As Integer
        Dim cc As Integer = 0, gl As Integer, ll As Integer, dd As Integer, aa As Integer, jjfst As Integer = -2
        Dim mn As Integer = 0, mntg As Integer
        shibiehzdN = ""
        If arrLx.Length < 3 Then Exit Function
        ' kk is the last column examined, so iycol holds kk + 2 entries. Many thresholds below are
        ' fractions of kk; for example kk = 20 makes kk * 0.3 equal 6.
        kk = UBound(iycol) - 1
        ' A code 9 in the second or third segment decides at once, before any position test.
        If arrLx(1) = 9 Or arrLx(2) = 9 Then shibiehzdN = "鄂" : Exit Function
        ' Both 黑 tests want a code of 6 or more right after a code-0 segment, a last code above 3,
        ' and a leading column whose iycol exceeds half the span. With iMdlft = 2 and iMdrgh = 22,
        ' iycol must exceed 10.
        If arrLx(0) = 0 And arrLx(1) >= 6 And arrLx(UBound(arrLx)) > 3 And iycol(0) > (iMdrgh - iMdlft) * 0.5 Then shibiehzdN = "黑" : Exit Function
        If iyfstx(0) = iyfsty(0) And arrLx(0) < 3 And arrLx(1) = 0 And arrLx(2) >= 6 And arrLx(UBound(arrLx)) > 3 And iycol(1) > (iMdrgh - iMdlft) * 0.5 Then shibiehzdN = "黑" : Exit Function
        ' iycol is read at the column just before the second segment starts. The last column must
        ' start right of the middle less 2: iMdlft = 2 and iMdrgh = 21 give 2 + 10 - 2 = 10.
        If arrLx(0) = 0 And arrLx(1) >= 6 And iycol(arrfst(1) - 1) > (iMdrgh - iMdlft) * 0.5 And iyfsty(0) < (iMdrgh - 2) And iyfstx(kk) > (iMdlft + (iMdrgh - iMdlft + 1) * 0.5 - 2) Then
            shibiehzdN = "粤" : Exit Function
        End If

        If arrLx.Length > 2 And iyfsty0(kk) <= 0 Then
            If arrLx(0) < 3 And arrLx(1) < 3 And arrLx(2) >= 6 And iycol(arrfst(2) - 1) > (iMdrgh - iMdlft) * 0.5 And iyfsty(0) < (iMdrgh - 2) And iyfstx(kk) > (iMdlft + (iMdrgh - iMdlft + 1) * 0.5) Then
                shibiehzdN = "粤" : Exit Function
            End If
            ' AndAlso keeps arrLx(3) from being read when there are five or fewer segments. Plain
            ' And evaluates every operand, so each index in such a condition must be valid on its
            ' own.
            If arrLx.Length > 5 And iyfsty0(kk) <= 0 AndAlso (arrLx(0) < 3 And arrLx(3) > 6 And iycol(3) > (iMdrgh - iMdlft) * 0.5 And iyfsty(0) < (iMdrgh - 2) And iyfstx(kk) > (iMdlft + (iMdrgh - iMdlft + 1) * 0.5)) Then
                shibiehzdN = "粤" : Exit Function
            End If
        End If

        ' The rest splits on iZeroCol. This branch handles a positive marker and always ends with
        ' a character set; the Else branch handles zero or negative values.
        If iZeroCol > 0 Then
            ' Column iZeroCol + 1 must span iMdlft to iMdrgh with zero iyfsty0, while column 0
            ' starts left of the middle and the last column right of it.
            If iyfstx(iZeroCol + 1) = iMdlft And iyfsty(iZeroCol + 1) = iMdrgh And iyfsty0(iZeroCol + 1) = 0 AndAlso (iyfstx(0) < iMdlft + (iMdrgh - iMdlft + 1) * 0.5 And iyfstx(kk) > iMdlft + (iMdrgh - iMdlft + 1) * 0.5) Then
                shibiehzdN = "粤" : Exit Function
            End If
            If iZeroCol3 > 0 Then
                ' A positive iZeroCol3 settles the choice by the ends alone: a code below 3 at
                ' either end gives 鲁, otherwise 蒙.
                If arrLx(0) < 3 Or arrLx(arrLx.Length - 1) < 3 Then shibiehzdN = "鲁" Else shibiehzdN = "蒙"
                Exit Function
            End If
            ' kk / 2 is floating-point division, so for kk = 21 iZeroCol may be at most 10.5, in
            ' effect 10.
            If sdat(UBound(sdat), iZeroCol - 1) >= 3 And iZeroCol <= kk / 2 And arrLx(0) < 3 Then shibiehzdN = "宁" : Exit Function
            If iZeroCol <= kk / 3 And iycol(0) < iycol(iZeroCol - 1) / 2 And arrLx(0) < 3 Then
                ' Compares column 0's start with 70% of column 1's span. If column 1 runs from 4
                ' to 13 (10 cells), column 0 must start beyond 4 + 7 = 11 for 云.
                If iyfstx(0) > iyfstx(1) + (iyfsty(1) - iyfstx(1) + 1) * 0.7 Then shibiehzdN = "云" Else shibiehzdN = "京"
                Exit Function
            End If
            If iZeroCol <= kk / 3 And arrLx(UBound(arrLx)) >= 2 And sdat(UBound(sdat), iZeroCol - 1) = 0 Then shibiehzdN = "云" : Exit Function
            If iZeroCol >= kk * 0.8 And arrLx(UBound(arrLx)) > 2 Then shibiehzdN = "冀" : Exit Function
            ' This block needs the column left of iZeroCol to be at least three times column 0 in
            ' iycol, and it always returns, falling back to 青.
            If iycol(iZeroCol - 1) >= iycol(0) * 3 And arrLx(0) < 3 Then
                If arrLx.Length > 4 Then
                    ' Matches trailing codes ...3,0,3,0 here, and ...3,0,3,0,3 in the ElseIf,
                    ' reading backwards from the end.
                    If arrLx(UBound(arrLx)) = 0 And arrLx(UBound(arrLx) - 1) = 3 And arrLx(UBound(arrLx) - 2) = 0 And arrLx(UBound(arrLx) - 3) = 3 Then
                        shibiehzdN = "鲁" : Exit Function
                    ElseIf arrLx(UBound(arrLx)) = 3 And arrLx(UBound(arrLx) - 1) = 0 And arrLx(UBound(arrLx) - 2) = 3 And arrLx(UBound(arrLx) - 3) = 0 And arrLx(UBound(arrLx) - 4) = 3 Then
                        shibiehzdN = "鲁" : Exit Function
                    End If
                End If
                ' Only the first nonzero iycol right of iZeroCol is compared; Exit For stops after
                ' it whether or not it is taller.
                For ii = iZeroCol + 1 To kk - 1
                    If iycol(ii) > 0 Then
                        If iycol(ii) > iycol(iZeroCol - 1) Then shibiehzdN = "鲁" : Exit Function
                        Exit For
                    End If
                Next
                If iyfstx(kk) < iyfstx(kk - 2) And iyfsty(kk) > iyfsty(kk - 2) Then
                    shibiehzdN = "贵" : Exit Function
                Else
                    ' ii counts columns left of iZeroCol whose iyfstx is at least 2 below column
                    ' 0's. A match directly after the last counted column is skipped, so
                    ' qualifying columns 2, 3 and 4 give a count of 2 (2 and 4), which selects 吉
                    ' below.
                    ii = 0 : jj = -1
                    For aa = 0 To iZeroCol - 1
                        If iyfstx(aa) < iyfstx(0) - 1 And jj <> aa - 1 Then
                            ii = ii + 1 : jj = aa
                        End If
                    Next
                    If arrLx.Length > 3 Then
                        If arrLx(0) = 0 And arrLx(1) = 6 And arrLx(2) = 0 And arrLx(3) < 3 Then shibiehzdN = "贵" : Exit Function
                    End If
                    If ii = 2 Then shibiehzdN = "吉" : Exit Function
                End If
                shibiehzdN = "青" : Exit Function
            End If

            ' The zero column must lie within the first 40% of columns and the last column must
            ' touch both bounds. When the span exceeds 17, the lower limit on iyfsty(kk) relaxes
            ' to iMdrgh - 21.
            If iZeroCol <= kk * 0.4 And arrLx(0) >= 3 And arrLx(arrLx.Length - 1) = 3 And iyfstx(kk) <= iMdlft + 1 And (iyfsty(kk) >= iMdrgh - 1 Or (iMdrgh - iMdlft > 17 And iyfsty(kk) >= iMdrgh - 21)) Then
                shibiehzdN = "冀" : Exit Function
            End If

            ' A leading code 3 picks 鲁 or 蒙 by the second-to-last code; anything still undecided
            ' in this branch is 晋.
            If arrLx(0) = 3 Then
                If arrLx(arrLx.Length - 2) = 0 Then
                    shibiehzdN = "鲁"
                Else
                    shibiehzdN = "蒙"
                End If
                Exit Function
            End If
            shibiehzdN = "晋"
        Else
            If UBound(arrLx) >= 3 Then
                ' The 甘 pattern reads up to arrLx(5); that is covered by the UBound >= 5 term,
                ' because the inner code runs only after the whole condition holds.
                If arrLx(0) = 3 And arrfst(1) <= kk * 0.3 And arrLx(1) = 0 And iyfstx(arrfst(1)) < iyfstx(0) And UBound(arrLx) >= 5 Then
                    aa = 0
                    If arrLx(2) = 3 And arrLx(3) = 0 And arrLx(4) = 3 And arrLx(5) = 0 Then
                        shibiehzdN = "甘"
                        Exit Function
                    End If
                    ' aa becomes 1 if any column's iyfsty is below the middle minus one. It then
                    ' gates the 藏 search and the 12-segment test.
                    For ii = 0 To kk
                        If iyfsty(ii) < iMdlft + (iMdrgh - iMdlft) * 0.5 - 1 Then
                            aa = 1
                            Exit For
                        End If
                    Next
                    If aa = 0 Then
                        For ii = arrfst(2) To UBound(arrLx)
                            If arrLx(ii) = 8 Then shibiehzdN = "藏" : Exit Function
                            ' Code 7 is not enough alone: the last column must also reach from
                            ' iMdlft + 1 or less to iMdrgh or more and have a positive iyfstx2.
                            ' AndAlso skips those reads for other codes.
                            If arrLx(ii) = 7 AndAlso (iyfstx(kk) <= (iMdlft + 1) And iyfsty(kk) >= iMdrgh And iyfstx2(kk) > 0) Then shibiehzdN = "藏" : Exit Function
                        Next
                    End If

                    ' The third segment must start within 1 of column 0 (or where the column
                    ' before the second segment starts). Column 0 must end short of iMdrgh, and
                    ' the second segment's first column must reach iMdrgh - 2.
                    If (Math.Abs(iyfstx(arrfst(2)) - iyfstx(0)) < 2 Or iyfstx(arrfst(2)) = iyfstx(arrfst(1) - 1)) And iyfsty(0) < iMdrgh And iyfsty(arrfst(1)) >= iMdrgh - 2 Then
                        If aa = 0 And arrLx.Length >= 12 Then
                            dd = 0
                            ' dd counts inner columns taller than 60% of the span; with iMdlft = 2
                            ' and iMdrgh = 22 the cut is 12. Fewer than 3 such columns gives 苏,
                            ' otherwise 蒙.
                            For ii = 1 To kk - 2
                                If iycol(ii) > (iMdrgh - iMdlft) * 0.6 Then dd += 1

                            Next
                            If dd < 3 Then shibiehzdN = "苏" : Exit Function
                            shibiehzdN = "蒙" : Exit Function
                        Else
                            ' ll is the length of the first run of columns starting exactly at
                            ' iMdlft; the loop quits at the first column off iMdlft once the run
                            ' has begun.
                            ll = 0
                            For ii = 1 To kk - 1
                                If ll > 0 And iyfstx(ii) > iMdlft Then Exit For
                                If iyfstx(ii) = iMdlft Then
                                    ll += 1
                                End If
                            Next
                            If ll < kk * 0.8 Then
                                ' gl is an Integer, so True is stored as -1, and gl = True
                                ' compares against -1 again. It stays true only if every column
                                ' from kk * 0.3 + 3 to kk has nonzero iyfsty0; for kk = 20 that
                                ' range is 9 to 20.
                                gl = True
                                For ii = kk * 0.3 + 3 To kk
                                    If iyfsty0(ii) = 0 Then gl = False : Exit For
                                Next
                                If gl = True Then
                                    shibiehzdN = "苏" : Exit Function
                                End If
                            End If
                        End If

                    End If

                End If

                ' Exact code sequences at the front of arrLx. UBound >= 6 covers indexes up to 6,
                ' and the last alternative checks UBound >= 7 with AndAlso before reading
                ' arrLx(7).
                If UBound(arrLx) >= 6 Then
                    If arrLx(0) = 3 And arrLx(1) = 6 And arrLx(2) = 0 And arrLx(3) = 3 And arrLx(4) = 0 And arrLx(5) = 3 Then
                        ii = 0
                        ' For the first pattern, a zero last-row code anywhere from kk down to kk
                        ' * 0.5 + 2 gives 甘, otherwise 苏; kk = 20 scans columns 20 to 12.
                        For aa = kk To kk * 0.5 + 2 Step -1
                            If sdat(UBound(sdat), aa) = 0 Then
                                shibiehzdN = "甘"
                                Exit Function
                            End If
                        Next
                        shibiehzdN = "苏"
                        Exit Function
                    ElseIf arrLx(0) = 3 And arrLx(2) = 0 And arrLx(3) = 3 And arrLx(4) < 3 And arrLx(5) < 3 And arrLx(6) = 3 Then
                        shibiehzdN = "苏" : Exit Function
                    ElseIf arrLx(0) = 0 And arrLx(1) = 3 And arrLx(2) = 0 And arrLx(3) = 3 And arrLx(4) = 6 And arrLx(5) = 2 And arrLx(6) = 0 Then
                        shibiehzdN = "宁" : Exit Function
                    ElseIf UBound(arrLx) >= 7 AndAlso (arrLx(0) = 6 And arrLx(1) = 0 And arrLx(2) = 3 And arrLx(3) < 3 And arrLx(4) = 3 And arrLx(5) = 0 And arrLx(6) = 3 And arrLx(7) = 7) Then
                        shibiehzdN = "苏" : Exit Function
                    End If
                End If

                mm = 0
                jjfst = -2
                cc = 0
                mntg = 0
                mn = 0
                ' mm tracks a run of columns starting within one of iMdlft. A break inside the
                ' first 30% of columns restarts the run, and a later break ends the loop. Because
                ' of that early exit, cc (the first column with last-row code 8), mntg and mn
                ' cover only the columns scanned.
                For ii = 0 To kk
                    If iyfstx(ii) <= iMdlft + 1 And ii <> jjfst Then
                        mm += 1
                        jjfst = ii
                    ElseIf mm > 0 Then
                        If ii <= kk * 0.3 Then
                            mm = 0
                            jjfst = ii
                        Else
                            Exit For
                        End If
                    End If
                    If sdat(UBound(sdat), ii) = 8 And cc = 0 Then cc = ii
                    If iyfsty(ii) < iMdlft + (iMdrgh - iMdlft) * 0.5 - 1 Then
                        mntg = mntg + 1
                    End If
                    If iyfsty(ii) < iMdlft + (iMdrgh - iMdlft) * 0.3 Then mn = mn + 1
                Next

                ' When more than half the columns touch iMdlft, this chain always returns,
                ' defaulting to 皖.
                If mm > kk * 0.5 Then
                    If arrLx.Length > 5 AndAlso (arrLx(arrLx.Length - 1) = 0 And arrLx(arrLx.Length - 2) = 3 And arrLx(arrLx.Length - 3) = 0 And arrLx(arrLx.Length - 4) = 3 And arrLx(arrLx.Length - 5) = 0) Then
                        shibiehzdN = "鲁" : Exit Function
                    End If
                    ' mntg = 0 means no scanned column had iyfsty below the middle minus one, and
                    ' mm >= kk means nearly every column was in the run.
                    If mntg = 0 And iyfstx(kk) = iMdlft And (arrLx(0) = 2 Or arrLx(0) = 0 Or mm >= kk) Then shibiehzdN = "陕" : Exit Function
                    If iyfstx(1) = iyfstx(2) And iyfstx(1) = iyfstx(kk) And iyfstx(1) = iyfstx(kk - 1) And iyfsty(0) < iyfsty(kk - 1) And iyfsty(1) < iyfsty(kk - 1) Then shibiehzdN = "陕" : Exit Function
                    ' cc > 0 also ignores a code 8 in column 0, since 0 is the not-found value.
                    If cc > 0 And cc < kk * 0.5 And iyfstx(kk) = iyfstx(kk - 1) And iyfstx(kk) = iyfstx(kk - 2) Then shibiehzdN = "闽" : Exit Function
                    If iyfstx(0) = iMdlft And iyfsty(kk) = iMdrgh Then shibiehzdN = "闽" : Exit Function
                    If mn = 0 And arrLx.Length > 6 And iyfstx(kk) <= iMdlft + 1 And iyfsty(kk) >= iMdrgh - 1 Then shibiehzdN = "冀" : Exit Function
                    If mn = 0 And arrLx(arrLx.Length - 1) = 6 And arrLx(arrLx.Length - 3) = 0 Then shibiehzdN = "赣" : Exit Function
                    shibiehzdN = "皖" : Exit Function
                End If

                If (arrLx(0) = 1 Or arrLx(0) = 3) And iyfsty(kk) >= iMdrgh - 1 Then
                    ' Searches from the second-to-last segment back to the second for a code-3
                    ' segment whose length reaches (kk + 1) * 0.5 - 2; kk = 19 needs a length of
                    ' 8.
                    For ii = UBound(arrLx) - 1 To 1 Step -1
                        If arrLx(ii) = 3 And (arrHei(ii) >= (kk + 1) * 0.5 - 2) Then
                            shibiehzdN = "辽"
                            Exit Function
                        End If
                    Next
                End If

                mntg = 0
                ' mntg counts a trailing run, leftwards from column kk, of columns with last-row
                ' code 3 and iyfsty at most the midpoint; in the last four columns, codes 0 or 1
                ' also count. kk = 19 needs more than 6.
                For ii = kk To 1 Step -1
                    If sdat(UBound(sdat), ii) = 3 And iyfsty(ii) <= iMdlft + (iMdrgh - iMdlft + 1) * 0.5 Then
                        mntg += 1
                    Else
                        If sdat(UBound(sdat), ii) <= 1 And (ii > (kk - 4)) And iyfsty(ii) <= iMdlft + (iMdrgh - iMdlft + 1) * 0.5 Then mntg += 1 Else Exit For
                    End If
                Next
                If mntg > (kk + 1) * 0.3 Then shibiehzdN = "沪" : Exit Function

                ll = 0
                For ii = kk To 1 Step -1
                    ' A code other than 3 that is below 6 is skipped without ending the scan, and
                    ' the first code of 6 or more stops it. So ll counts code-3 columns in the
                    ' trailing stretch before any code of 6 or more.
                    If sdat(UBound(sdat), ii) = 3 Then ll += 1 Else If sdat(UBound(sdat), ii) >= 6 Then Exit For
                Next
                If ll > (kk + 1) * 0.3 And iyfsty(0) = iyfsty(kk) Then shibiehzdN = "津" : Exit Function

                cc = 0
                ' cc counts the leading run of code-3 columns from column 0.
                For ii = 0 To kk
                    If sdat(UBound(sdat), ii) <> 3 Then Exit For Else cc += 1
                Next
                If cc > (kk + 1) * 0.3 Then shibiehzdN = "桂" : Exit Function

                If arrLx.Length > 5 AndAlso (iyfstx(0) = iyfstx(1) And iyfstx(0) > iMdlft And iyfsty(0) < iMdrgh And iyfsty(1) < iMdrgh And iyfstx(kk) = iyfstx(kk - 1) And iyfstx(kk) = iyfstx(0) And arrLx(0) = 3 And arrLx(arrLx.Length - 1) = 1 And arrLx(arrLx.Length - 2) = 3) Then
                    ' arrfst(arrfst.Length - 2) is the first column of the second-to-last segment;
                    ' its iyfsty - iyfsty0 must exceed half the span plus one.
                    If iyfsty(kk) < iMdrgh - 3 And iyfsty(arrfst(arrfst.Length - 2)) - iyfsty0(arrfst(arrfst.Length - 2)) > (iMdrgh - iMdlft) * 0.5 + 1 Then shibiehzdN = "桂" : Exit Function
                End If

                cc = 0
                jjfst = -2
                jj = iMdrgh
                ' cc measures a contiguous run, from column 1, of columns whose iyfsty equals jj.
                ' jj starts at iMdrgh and may drop once to iMdrgh - 1 if a column fails before the
                ' run starts. The first break after the run ends the scan.
                For ii = 1 To kk
                    If iyfsty(ii) = jj And (cc = 0 Or ii = jjfst + 1) Then
                        cc += 1
                        jjfst = ii
                    ElseIf cc > 0 Then '间断时
                        Exit For
                    ElseIf cc = 0 And jj = iMdrgh Then
                        jj -= 1
                    End If
                Next
                If cc > kk * 0.5 Then
                    Dim bln1 As Boolean = True
                    ' One index runs over both arrays here, by segment position. bln1 stays true
                    ' only if none of those iyfsty values is at or below the middle minus 2 and no
                    ' code exceeds 8.
                    For ii = 0 To arrLx.Length - 1
                        If iyfsty(ii) <= iMdlft + (iMdrgh - iMdlft) * 0.5 - 2 Then
                            bln1 = False : Exit For
                        ElseIf arrLx(ii) > 8 Then
                            bln1 = False : Exit For
                        End If
                    Next
                    If bln1 Then
                        ' A run covering nearly all columns gives 湘. Otherwise, a code 1 in sdat
                        ' row iMdrgh - iMdlft - 1 in any column left of the run gives 浙.
                        If cc >= kk - 1 Then
                            shibiehzdN = "湘" : Exit Function
                        Else
                            For ii = kk - cc - 1 To 0 Step -1
                                If sdat(iMdrgh - iMdlft - 1, ii) = 1 Then shibiehzdN = "浙" : Exit Function
                            Next
                        End If
                        shibiehzdN = "湘" : Exit Function
                    End If
                End If

                ' A final code-7 segment at least kk * 0.4 - 1 long gives 浙; kk = 20 needs 7.
                If arrLx(UBound(arrLx)) = 7 And arrHei(UBound(arrHei)) >= kk * 0.4 - 1 Then
                    shibiehzdN = "浙" : Exit Function
                End If

                ' And binds tighter than Or, so the first or the second segment must have a code
                ' above 3 and start within 5 of iMdlft. The branches then find the code-7 segment
                ' one, two or three places from the end and sum the lengths from it to the end
                ' against kk * 0.4 - 1.
                If arrLx.Length > 5 And (arrLx(0) > 3 And iyfstx(0) < iMdlft + 5 Or arrLx(1) > 3 And iyfstx(arrfst(1)) < iMdlft + 5) And iyfsty(kk) < iMdrgh Then
                    If arrLx(UBound(arrLx) - 1) = 7 And arrHei(UBound(arrHei) - 1) > arrHei(UBound(arrHei)) Then

                        If arrHei(UBound(arrHei) - 1) + arrHei(UBound(arrHei)) >= kk * 0.4 - 1 Then
                            shibiehzdN = "浙" : Exit Function
                        Else
                            If arrLx(0) = 6 Then shibiehzdN = "浙" : Exit Function
                        End If
                    ElseIf arrLx(UBound(arrLx) - 2) = 7 And arrHei(UBound(arrHei) - 2) > arrHei(UBound(arrHei) - 1) Then
                        If (arrHei(UBound(arrHei) - 2) + arrHei(UBound(arrHei) - 1) + arrHei(UBound(arrHei))) >= kk * 0.4 - 1 Then
                            shibiehzdN = "浙" : Exit Function
                        End If
                    ElseIf arrLx(3) > 2 And arrLx(4) > 2 And arrLx(5) > 2 And arrLx(UBound(arrLx) - 3) = 7 And arrHei(UBound(arrHei) - 3) > arrHei(UBound(arrHei) - 2) Then
                        If (arrHei(UBound(arrHei) - 3) + arrHei(UBound(arrHei) - 2) + arrHei(UBound(arrHei) - 1) + arrHei(UBound(arrHei))) >= kk * 0.4 - 1 Then
                            shibiehzdN = "浙" : Exit Function
                        End If
                    End If
                End If

                If iyfsty(kk) <= iMdrgh Then
                    Dim izb, jzb As Integer, iby As Integer = 100, lby As Integer = 0, hbd As Integer
                    jzb = 1 : izb = 0 : hbd = iyfsty(kk)
                    ' jzb counts columns, leftwards from kk - 1, whose iyfsty equals hbd; it
                    ' starts at 1 for column kk itself, and hbd may rise by one at column kk - 1
                    ' or kk - 2. Counting stops after lby is set by two adjacent lower columns, or
                    ' once iby records a column at least one above the last column's iyfsty (100
                    ' means none).
                    For ii = kk - 1 To 0 Step -1
                        If (iyfsty(ii) = hbd Or (ii = kk - 1 And iyfsty(ii) <= hbd + 1)) And ii <> izb And iby = 100 Then
                            If lby = 0 Then jzb += 1 : izb = ii
                            If ii = kk - 1 And iyfsty(ii) = hbd + 1 Then hbd += 1 : lby = 0
                        ElseIf ii = kk - 2 And iyfsty(ii) = hbd + 1 Then
                            hbd += 1 : lby = 0
                        ElseIf iyfsty(ii) >= iyfsty(kk) + 1 Then
                            iby = ii
                        ElseIf jzb > 0 And iyfsty(ii) < hbd AndAlso ii > 1 AndAlso iyfsty(ii - 1) < hbd Then
                            lby = 1
                        End If
                    Next
                    ' More than half the columns at that level: a taller column within the first
                    ' 20% gives 浙 or 新, chosen by the first code, otherwise 渝.
                    If jzb > kk * 0.5 Then
                        If iby < kk * 0.2 Then
                            If arrLx(0) >= 6 Then
                                shibiehzdN = "浙" : Exit Function
                            Else
                                shibiehzdN = "新" : Exit Function
                            End If
                        Else
                            shibiehzdN = "渝" : Exit Function
                        End If
                    End If

                    Dim isw As Integer = 0, iby2 As Integer = 0
                    ' isw is the run length after the first segment with a code above 2: columns
                    ' that share that segment's first iyfstx (the next column may also start
                    ' lower). The run stops at kk * 0.5, which rounds to even, so kk = 21 stops at
                    ' 10.
                    For ii = 0 To arrLx.Length - 1
                        If arrLx(ii) > 2 Then
                            For jj = arrfst(ii) + 1 To (kk * 0.5)
                                If (iyfstx(jj) = iyfstx(arrfst(ii)) Or (jj = arrfst(ii) + 1 And iyfstx(jj) <= iyfstx(arrfst(ii)))) And jj <> iby2 Then
                                    isw += 1
                                    iby2 = jj
                                ElseIf isw > 0 Then
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next
                    If isw > kk * 0.2 Then
                        Dim jzb2 As Integer = 0, izb3 As Integer = 0
                        ' Looks for a column starting right of the middle with zero iyfsty0,
                        ' immediately followed by a full-span column with zero iyfsty0; that
                        ' adjacent pair gives 粤.
                        For ii = 2 To kk - 2
                            If iyfsty0(ii) = 0 And iyfstx(ii) > (iMdrgh - (iMdrgh - iMdlft) * 0.5 + 1) Then
                                jzb2 = ii
                            ElseIf iyfsty0(ii) = 0 And iyfstx(ii) = iMdlft And iyfsty(ii) = iMdrgh And ii = jzb2 + 1 Then
                                izb3 = ii : Exit For
                            End If
                        Next
                        If jzb2 > 0 And izb3 = jzb2 + 1 Then
                            shibiehzdN = "粤" : Exit Function
                        End If
                        ' The choice among 鄂, 黔 and 黑 hinges on the last column's iyfsty0. If none
                        ' of the three tests in the positive case hits, control falls through to
                        ' the later checks.
                        If iyfsty0(kk) > 0 Then
                            If iyfstx(kk) > iMdlft + 2 Then shibiehzdN = "鄂" : Exit Function
                            If iyfsty(0) < iMdrgh - 3 And iyfsty(kk) < iMdrgh - 3 Then shibiehzdN = "黔" : Exit Function
                            If iyfsty(kk) > iMdrgh - 2 Then shibiehzdN = "黑" : Exit Function
                        Else
                            If iyfstx(kk) > iyfstx(kk - 1) Then shibiehzdN = "黔" : Exit Function
                            shibiehzdN = "鄂" : Exit Function
                        End If
                    Else
                        If iyfsty0(0) = 0 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfstx(kk) > iMdlft And iyfsty(kk) < iMdrgh And iyfsty0(kk) > 0 Then shibiehzdN = "鄂" : Exit Function
                    End If
                End If

                cc = 0 : jjfst = 0
                ' cc counts columns from kk - 1 down to the middle that share the last column's
                ' iyfstx. Once there are at least two, the first column starting before its right
                ' neighbour while its iyfstx2 exceeds the neighbour's decides among 赣, 豫 and 鲁.
                For ii = kk - 1 To kk * 0.5 Step -1
                    If iyfstx(ii) = iyfstx(kk) And ii <> jjfst Then
                        cc += 1 : jjfst = ii
                    ElseIf cc > 1 AndAlso (iyfstx(ii) < iyfstx(ii + 1) And iyfstx2(ii) > iyfstx2(ii + 1)) Then
                        If arrLx(0) < 3 Then
                            If arrLx(UBound(arrLx)) >= 6 Then
                                gl = 0
                                ' gl counts columns, leftwards from kk - 1, that repeat their
                                ' right neighbour's iyfstx. A smaller iyfstx ends the count as it
                                ' stands; a larger one resets it to 0. A count from 3 up to below
                                ' kk * 0.4 gives 赣.
                                For jj = kk - 1 To 1 Step -1
                                    If iyfstx(jj) = iyfstx(jj + 1) Then
                                        gl += 1
                                    ElseIf iyfstx(jj) <= iyfstx(jj + 1) Then
                                        Exit For
                                    Else
                                        gl = 0 : Exit For
                                    End If
                                Next
                                If gl > 2 And gl < kk * 0.4 Then
                                    shibiehzdN = "赣" : Exit Function
                                Else
                                    shibiehzdN = "豫" : Exit Function
                                End If
                            Else
                                shibiehzdN = "鲁" : Exit Function
                            End If
                        Else
                            shibiehzdN = "赣" : Exit Function
                        End If

                    End If
                Next

                ' Equal first and last codes below 3, plus a column among 1 to kk - 3 with zero
                ' iyfsty0 and iyfsty above the middle, give 琼.
                If arrLx(0) = arrLx(arrLx.Length - 1) And arrLx(0) < 3 Then
                    gl = False
                    For ii = 1 To kk - 3
                        If iyfsty0(ii) = 0 And iyfsty(ii) < iMdrgh - (iMdrgh - iMdlft) * 0.5 Then gl = True : Exit For
                    Next
                    If gl = True Then shibiehzdN = "琼" : Exit Function
                End If
                cc = 0
                For ii = kk - 2 To 3 Step -1
                    ' In the right half, a mismatch resets cc; in the left half, a mismatch ends
                    ' the scan. cc is then the matching pairs since the last right-half mismatch,
                    ' and kk = 20 needs 9 of them for 豫.
                    If iyfstx(ii) = iyfstx(ii + 1) Then cc += 1 Else If ii < kk * 0.5 Then Exit For Else cc = 0
                Next
                If cc > kk * 0.5 - 2 Then
                    shibiehzdN = "豫"
                ElseIf iyfsty(kk - 1) = iyfsty(kk - 2) And iyfsty(0) >= iyfsty(kk) And iyfsty0(kk) = 0 And iyfsty0(0) > 0 And arrLx(1) > 2 Then
                    shibiehzdN = "津"
                ElseIf arrLx(0) = 0 And arrLx(arrLx.Length - 1) = 3 And iyfstx(0) <= iMdlft + 2 And iyfsty(0) >= iMdrgh - 2 Then
                    shibiehzdN = "鄂"
                Else
                    ' With a first code below 3, any code of 7 or more gives 豫. Past the third
                    ' segment, a code of 6 or more also gives 豫 when the second code exceeds 2.
                    If arrLx(0) < 3 Then
                        For ii = 0 To arrLx.Length - 1
                            If arrLx(ii) >= 7 Then shibiehzdN = "豫" : Exit Function
                            If ii > 2 And arrLx(ii) >= 6 AndAlso arrLx(1) > 2 Then shibiehzdN = "豫" : Exit Function
                        Next
                    End If
                    ' And over Or again: the tail must end in 0,3 or in 0,3 followed by any code.
                    If arrLx(0) = 6 And arrLx(1) = 3 And (arrLx(UBound(arrLx)) = 3 And arrLx(UBound(arrLx) - 1) = 0 Or arrLx(UBound(arrLx) - 1) = 3 And arrLx(UBound(arrLx) - 2) = 0) Then
                        shibiehzdN = "冀"
                    ElseIf arrLx.Length > 12 AndAlso (arrLx(0) = 3 And arrLx(1) = 6 And arrLx(2) = 0 And arrLx(3) = 3 And arrLx(4) = 7 And arrLx(UBound(arrLx)) = 6 And arrLx(UBound(arrLx) - 1) = 7) Then
                        shibiehzdN = "蒙"
                    ElseIf arrLx(0) = 3 And iyfstx(0) > iMdlft And iyfsty(0) < iMdrgh And (iyfsty(kk) >= iMdrgh - 2 Or iyfsty(kk - 1) >= iMdrgh - 2) Then
                        cc = 0 : ll = 0
                        For ii = kk - 2 To 3 Step -1
                            ' cc counts matching iyfstx pairs right of iMdlft from kk - 2
                            ' downward. After the first step, a column at iMdlft following at
                            ' least one match adds to ll, and anything else ends the scan. Both
                            ' counts positive gives 赣, otherwise 苏.
                            If iyfstx(ii) = iyfstx(ii + 1) And iyfstx(ii) > iMdlft Then cc += 1 Else If ii <> kk - 2 AndAlso (iyfstx(ii) = iMdlft And cc > 0) Then ll += 1 Else Exit For
                        Next
                        If cc > 0 And ll > 0 Then
                            shibiehzdN = "赣"
                            Exit Function
                        End If
                        shibiehzdN = "苏"
                    Else
                        shibiehzdN = "苏"
                    End If
                End If
            End If
        End If
    End Function

End Module
