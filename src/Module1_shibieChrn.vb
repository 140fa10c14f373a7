Imports System.Math

Partial Module Module1
    ''' <summary>
    ''' Names the character in one glyph from its per-row edge data. Rows run 0 To imaxhei, so the
    ''' glyph has imaxhei + 1 of them, and the module-level row arrays are read at those indexes.
    ''' sdat is read as sdat(column - iMdlft, row), and the last slot of its first index holds a
    ''' per-row value that is tested against 3 and 6. Returns one character, or "" when no shape
    ''' matched.
    ''' </summary>
    Private Function shibieChrn(ByVal sdat(,) As Integer, ByVal imaxhei As Integer, ByVal arrLx() As Integer, ByVal arrfst() As Integer, ByVal arrHei() As Integer) As String
        Dim i, j As Integer, rtn As String
        Dim a As Boolean, itxlft As Integer, iymin, ix0, iy0, ix1, ix2, ix4 As Integer
        Dim brtxid As Boolean
        Dim iln0 As Integer, iln1 As Integer, iln3 As Integer, bol As Boolean
        Dim brxi As Boolean, ixin As Integer, icn1 As Integer, icn2 As Integer, iyupmd As Integer, iln11 As Integer, iln12 As Integer, iyup0 As Integer
        Dim ix01 As Integer, ix02 As Integer, ix05 As Integer
        Dim iln22 As Integer, iln23 As Integer, iln24 As Integer, itxf0 As Integer
        Dim iuxy1 As Integer, itxhei As Integer
        Dim ilf13k As Boolean, icn0 As Integer
        Dim ibuson As Integer, iln13 As Integer
        Dim i1, i2, i3, i4, i5, i6, i7, i8, i9, i77 As Integer
        itxlft = 0
        ' 1000 is larger than any row width here, so the first width found always replaces it;
        ' afterwards the value is only ever lowered.
        iymin = 1000
        iuxy1 = 0
        rtn = ""
        ix0 = 0
        iy0 = 0
        ' This stays a nested If because And evaluates both sides, so arrLx(2) and arrHei(2) would
        ' be read even on short arrays.
        If arrLx.Length > 3 Then
            ' The third block must be taller than about half the glyph: imaxhei = 20 needs
            ' arrHei(2) above 13.
            If arrLx(2) = 0 And arrLx(0) = 0 And arrHei(2) > (imaxhei * 0.5 + 3) Then
                rtn = "1"
                GoTo treboth
            End If
        End If
        ' Finds the first run of rows sharing one iyfstx. ix0 is the row before the run and itxlft
        ' is its length. A run broken in the upper half is dropped and the search restarts; once
        ' the lower half is reached the scan stops and the run is kept as it stands.
        For i = 1 To imaxhei 'get first 凹进区域
            If iyfstx(i) = iyfstx(i - 1) And itxlft = 0 Then
                ix0 = i - 1
                itxlft = itxlft + 1
                iy0 = iyfstx(i)
                ' iymin restarts with each new run, so it only reflects the run that is finally
                ' kept.
                iymin = 1000
                a = False
                If i >= 2 Then
                    a = (Abs(iyfstx(i) - iyfsty0(i - 2)) <= 1)
                Else
                    a = (Abs(iyfstx(i) - iyfsty0(i - 1)) <= 1)
                End If
            ElseIf iyfstx(i) = iyfstx(i - 1) Then
                itxlft = itxlft + 1
                ' iuxy1 keeps the iyfstx of the last run row in the top 60%; with imaxhei = 10
                ' that means rows below 6.
                If i < imaxhei * 0.6 Then iuxy1 = iyfstx(i)
                If iyfsty0(i) = 0 Then
                    If iymin > iyfsty(i) - iyfstx(i) Then
                        ' The test compares against the plain width but stores width + 1, so iymin
                        ' ends one above the narrowest iyfsty - iyfstx seen. Widths 6, 4 and 5
                        ' leave iymin = 5.
                        iymin = iyfsty(i) - iyfstx(i) + 1
                    End If
                ElseIf i > imaxhei * 0.3 Then
                    ' Rows with iyfsty0 nonzero only count from 30% of the height down, and are
                    ' measured to iyfstx2 instead.
                    If iymin > iyfstx2(i) - iyfstx(i) Then
                        iymin = iyfstx2(i) - iyfstx(i) + 1
                    End If
                End If
            ElseIf (itxlft > 0 And i < imaxhei * 0.5) Then
                ix0 = 0
                itxlft = 0
            ElseIf i >= imaxhei * 0.5 Then
                Exit For
            End If

        Next

        ' A run shorter than half the height is compared with the count of rows from 1 whose
        ' iyfsty equals iyfstx(0), and the longer count wins. With imaxhei = 9 this applies when
        ' itxlft is below 5.
        If itxlft < (imaxhei + 1) * 0.5 Then 'get fist all line 
            icn1 = 0
            ix1 = iyfstx(0)
            For j = 1 To imaxhei
                If iyfsty(j) <> ix1 Then Exit For
                icn1 = icn1 + 1
            Next
            If icn1 > itxlft Then
                itxlft = icn1
            End If
        End If

        ' This is the main branch: the run covers over 80% of the rows. With imaxhei = 19, itxlft
        ' + 1 > 16 means itxlft >= 16. The second form accepts a run two rows short when the top
        ' and bottom rows both start at iMdlft.
        If itxlft + 1 > (imaxhei + 1) * 0.8 Or (itxlft = imaxhei - 2 And iyfstx(0) = iyfstx(imaxhei) And iyfstx(0) = iMdlft) Then
            ix1 = 0
            ix2 = 0
            icn2 = 0
            ' -1 means not found. ix01, ix02 and ix05 end on the last row of the first, second and
            ' third groups of consecutive rows that have iyfsty0 = 0 and reach more than iymin
            ' past iuxy1.
            ix01 = -1
            ix02 = -1
            ix05 = -1
            itxhei = 0

            For j = 0 To imaxhei
                If iyfsty0(j) = 0 Then
                    If iyfsty(j) - iuxy1 >= iymin + 1 Then
                        ' These extensions run before the ElseIf chain, so a row that continues a
                        ' group moves that group's end instead of starting a new group.
                        If j = ix01 + 1 And ix01 > -1 Then
                            ix01 = j
                        End If
                        If j = ix02 + 1 And ix01 > -1 Then
                            ix02 = j
                        End If
                        If j = ix05 + 1 And ix01 > -1 Then
                            ix05 = j
                        End If
                        If ix01 = -1 Then
                            ix01 = j
                            ' itxhei keeps the first group's reach; a third group only counts when
                            ' it reaches within 2 of it.
                            itxhei = iyfsty(j) - iuxy1

                        ElseIf j > ix01 + 1 And ix02 = -1 Then

                            ix02 = j

                        ElseIf j > ix02 + 1 And ix02 > 0 And ix05 = -1 Then
                            If iyfsty(j) - iuxy1 >= itxhei - 2 Then
                                ix05 = j
                            End If

                        End If
                    End If

                    If (j > 0) Then
                        If iyfsty0(j - 1) <> 0 Then
                            ' Row j - 1 (iyfsty0 nonzero) and row j (iyfsty0 = 0) must overlap on
                            ' both the left and right pieces, with one pixel of slack; only then
                            ' does an open span close.
                            If ((iyfstx2(j - 1) >= iyfstx(j) - 1 And iyfstx2(j - 1) <= iyfsty(j)) Or (iyfstx(j - 1) >= iyfstx(j) - 1 And iyfstx(j - 1) <= iyfsty(j))) And ((iyfsty0(j - 1) >= iyfstx(j) And iyfsty0(j - 1) <= iyfsty(j) + 1) Or (iyfsty(j - 1) >= iyfstx(j) And iyfsty(j - 1) <= iyfsty(j) + 1)) Then

                                ' ix1 counts spans that opened at icn2 and close here, and ix2
                                ' keeps the closing row of the latest span. When the row above has
                                ' an sdat per-row value of 6 or more, the open span is cancelled
                                ' instead of counted.
                                If icn2 > 0 Then
                                    If sdat(UBound(sdat), j - 1) >= 6 Then
                                        icn2 = 0
                                    Else
                                        ix1 = ix1 + 1
                                        ix2 = j
                                    End If
                                End If

                            Else
                                icn2 = 0
                            End If
                        End If
                    End If
                Else
                    If j > 0 Then
                        If iyfsty0(j - 1) = 0 Then
                            If ((iyfstx2(j) >= iyfstx(j - 1) - 1 And iyfstx2(j) <= iyfsty(j - 1)) Or (iyfstx(j) >= iyfstx(j - 1) - 1 And iyfstx(j) <= iyfsty(j - 1))) And ((iyfsty0(j) >= iyfstx(j - 1) - 1 And iyfsty0(j) <= iyfsty(j - 1) + 1) Or (iyfsty(j) >= iyfstx(j - 1) - 1 And iyfsty(j) <= iyfsty(j - 1) + 1)) Then
                                ' icn2 records where a span opens: a row with iyfsty0 nonzero
                                ' directly below an overlapping row with iyfsty0 = 0.
                                icn2 = j

                            End If
                        Else
                            ' Two consecutive rows with iyfsty0 nonzero keep the span open only
                            ' while their pieces overlap; otherwise the span is dropped.
                            If ((iyfstx2(j) >= iyfstx(j - 1) - 1 And iyfstx2(j) <= iyfstx2(j - 1)) Or (iyfstx(j) >= iyfstx(j - 1) - 1 And iyfstx(j) <= iyfstx2(j - 1))) And ((iyfsty0(j) >= iyfsty0(j - 1) - 1 And iyfsty0(j) <= iyfsty(j - 1) + 1) Or (iyfsty(j) >= iyfsty0(j - 1) - 1 And iyfsty(j) <= iyfsty(j - 1) + 1)) Then

                            Else
                                icn2 = 0

                            End If

                        End If

                    End If

                End If

            Next

            ' Two closed spans: the candidates are 8, N, 日, K, E, H, R and B.
            If ix1 = 2 Then
                If itxlft < imaxhei And iyfstx(0) > iMdlft And iyfstx(imaxhei) > iMdlft Then
                    rtn = "8"
                    GoTo treboth

                End If
                ' Counting starts at 1 because row 0 matches itself. ngc11 >= imaxhei means every
                ' row except possibly the last ends where row 0 does; with imaxhei = 10 that is
                ' rows 0 to 9.
                Dim ngc11 As Integer = 1
                For i9 = 1 To imaxhei
                    If iyfsty(i9) = iyfsty(0) Then
                        ngc11 = ngc11 + 1

                    Else

                        Exit For
                    End If

                Next
                If ngc11 >= imaxhei Then '一字项
                    If iyfsty(0) = iMdrgh And iyfsty(imaxhei) = iMdrgh And iyfstx(0) = iMdlft And iyfstx(1) > iMdlft And iyfstx(imaxhei) = iMdlft And iyfstx(imaxhei - 1) > iMdlft And iyfsty0(0) = 0 Then
                        rtn = "N"
                        GoTo treboth

                    Else
                        rtn = "日"

                        GoTo treboth
                    End If
                Else

                    ' And binds tighter than Or, so this reads as (the right edge steps in over
                    ' rows 0 to 2) Or (it steps out over the last three rows).
                    If iyfsty(0) > iyfsty(1) And iyfsty(1) > iyfsty(2) Or iyfsty(imaxhei) > iyfsty(imaxhei - 1) And iyfsty(imaxhei - 1) > iyfsty(imaxhei - 2) Then

                        rtn = "K"
                        GoTo treboth
                    End If
                    If iyfsty(0) = iMdrgh And iyfsty(1) = iyfsty(0) And iyfsty(imaxhei) = iMdrgh And iyfsty(imaxhei - 1) = iMdrgh Then
                        ' Assigning a Double to an Integer rounds half to even, so imaxhei = 9
                        ' gives 4 and imaxhei = 7 also gives 4.
                        i2 = imaxhei * 0.5
                        If imaxhei < 10 And (iyfsty(i2) < iMdrgh - 1 Or iyfsty(i2 - 1) < iMdrgh - 1) Then
                            rtn = "K"

                            GoTo treboth
                        End If
                        rtn = "E"
                        GoTo treboth
                    End If
                End If
                bol = True
                ' Starting at 2 and comparing with the row above checks rows 1 through imaxhei - 1
                ' only; rows 0 and imaxhei may differ.
                For i2 = 2 To imaxhei - 1

                    If iyfsty(i2) <> iyfsty(i2 - 1) Then

                        bol = False
                        Exit For
                    End If
                Next
                If bol Then

                    rtn = "H"
                    GoTo treboth
                End If
                If iyfsty(imaxhei) > iyfsty(imaxhei - 1) And iyfsty(imaxhei) > iyfsty(0) Then
                    rtn = "R"

                    GoTo treboth
                End If
                rtn = "B"
                GoTo treboth
            ElseIf ix1 = 1 Then
                ' One closed span.
                If sdat(UBound(sdat), imaxhei) = 3 Then
                    bol = False
                    For i2 = 1 To imaxhei
                        If iyfsty(i2) < iMdrgh Then
                            bol = True
                            Exit For
                        End If
                    Next

                    ' Unless some row stops short of iMdrgh or the glyph has at least 9 rows, this
                    ' goes to the fallback tests after treend instead of returning.
                    If Not (bol Or imaxhei >= 8) Then
                        GoTo treend
                    End If
                    If iyfsty0(0) = 0 And iyfsty(0) = iMdrgh And iyfsty(1) < iMdrgh Then
                        brxi = True
                        ' N needs rows 1 to imaxhei - 1 to share one right edge.
                        For ixin = 2 To imaxhei - 1
                            If iyfsty(ixin) <> iyfsty(ixin - 1) Then
                                brxi = False
                                Exit For
                            End If
                        Next
                        If brxi Then
                            rtn = "N"

                            GoTo treboth
                        End If
                    End If
                    If iyfsty(0) > iyfsty(1) And iyfsty(1) > iyfsty(2) Then
                        rtn = "K"

                        GoTo treboth
                    End If
                    rtn = "R"

                    GoTo treboth


                ElseIf ix2 > (imaxhei * 0.6 + 1) Then
                    If Not (iyfstx(0) <= iuxy1 And iyfstx(imaxhei) <= iuxy1) Then
                        GoTo treend
                    End If

                    If ix02 > 3 And ix02 < imaxhei - 3 And iyfstx(0) >= iyfstx(imaxhei) - 1 Then
                        rtn = "E" '100111  011101 110011   
                        GoTo treboth
                    End If
                    If iyfsty(0) = iyfsty(imaxhei) And iyfsty(0) = iMdrgh Then
                        ' Returns "" here instead of D.
                        GoTo treboth
                    End If
                    rtn = "D" '100111  011101 110011  
                    GoTo treboth

                Else
                    If iyfsty(imaxhei) >= iMdrgh - 1 Then
                        rtn = "E"
                        GoTo treboth
                    End If

                    If iyfsty0(ix2 + 1) > 0 Or iyfsty0(ix2 + 2) > 0 Then '100111  011101 110011 10  010
                        rtn = "F"
                        GoTo treboth
                    End If

                    If iyfsty0(ix2) = 0 And iyfsty0(ix2 + 1) = 0 And iyfsty0(ix2 + 2) = 0 And iyfsty(ix2 + 1) = iyfsty(ix2) And iyfsty(ix2 + 2) = iyfsty(ix2) And iyfsty(ix2) > iMdlft + 1 Then
                        rtn = "F"
                        GoTo treboth
                    End If

                    rtn = "P"
                    GoTo treboth
                End If
            Else
                ' bol is set when row 0 reaches further right than the end rows of the first two
                ' groups. It gives K only if no group combination below matched first.
                bol = False
                If ix01 > -1 And ix02 > -1 Then
                    If iyfsty(0) > iyfsty(ix01) And iyfsty(0) > iyfsty(ix02) Then
                        bol = True
                    End If
                End If

                ' Three groups give E before any shape check.
                If ix01 > -1 And ix02 > -1 And ix05 > -1 Then
                    rtn = "E"
                    GoTo treboth
                ElseIf ix01 > -1 And ix02 > -1 And iyfsty0(0) = 0 Then
                    ' ix01 = 0 and ix02 = imaxhei mean the groups end at the top row and the
                    ' bottom row. This path returns "" unless rows 0 and 1 stop more than one
                    ' short of iMdrgh.
                    If iyfsty(imaxhei) > iuxy1 + 3 And iuxy1 > 0 And ix01 = 0 And ix02 = imaxhei Then
                        If iyfsty(0) < iMdrgh - 1 And iyfsty(1) < iMdrgh - 1 Then
                            rtn = "L"
                            GoTo treboth
                        End If
                        GoTo treboth
                    End If

                    For i2 = imaxhei - 1 To ix02 + 1 Step -1
                        If iyfsty0(i2) >= 2 Then
                            GoTo treboth
                        End If
                    Next

                    ' A second group that reaches the last row returns "".
                    If ix02 >= imaxhei Then
                        GoTo treboth
                    End If

                    rtn = "F"    '011101 110011 010010
                    GoTo treboth

                ElseIf bol Then
                    rtn = "K"
                    GoTo treboth
                End If
                If ix01 > -1 Then
                    ' The first group ends in the lowest 20% of rows: with imaxhei = 10, ix01 >=
                    ' 9.
                    If ix01 > imaxhei * 0.8 Then
                        If iyfsty(ix01) > iyfsty(0) + 1 Then
                            If iyfsty0(imaxhei) = 0 And iyfsty0(imaxhei - 1) = 0 And iyfstx(imaxhei - 1) - iyfstx(imaxhei) < iyfsty(imaxhei) - iyfsty(imaxhei - 1) - 1 Then
                                rtn = "L"
                                GoTo treboth
                            End If
                            If iyfsty0(imaxhei - 1) > 0 Then
                                rtn = "L"   '0110 1011 01 111110011011011011
                                GoTo treboth
                            End If
                            If iyfstx(imaxhei) < iuxy1 And iyfsty(imaxhei) > iuxy1 + iymin Then
                                ' The upper bound is rounded, so imaxhei = 10 scans rows 0 to 3.
                                For j = 0 To imaxhei * 0.3
                                    If iyfstx(j) < iuxy1 And iyfsty(imaxhei) - (iuxy1 + iymin) <= iuxy1 - iyfstx(imaxhei) + 2 Then
                                        rtn = "1"
                                        GoTo treboth
                                    End If

                                Next
                            End If
                            rtn = "L"
                            GoTo treboth
                        ElseIf iyfsty0(0) = 0 Then
                            If iyfstx(imaxhei) >= iMdlft - 1 And iyfsty(imaxhei) > iyfsty(imaxhei - 1) + 1 And iyfsty(imaxhei) > iyfsty(imaxhei - 2) + 1 Then '100111  101110 110011
                                rtn = "L"
                                GoTo treboth
                            Else
                                rtn = "J"     '100111  101110 
                                GoTo treboth
                            End If
                        ElseIf iyfsty0(0) > 0 Then '1111 1110
                            ' Rows from imaxhei - 1 up to 70% of the height must be at least as
                            ' wide as the bottom row; a narrower row returns "". With imaxhei = 10
                            ' this checks rows 9 to 7.
                            For i6 = imaxhei - 1 To imaxhei * 0.7 Step -1
                                If iyfsty(i6) - iyfstx(i6) < iyfsty(imaxhei) - iyfstx(imaxhei) Then
                                    GoTo treboth
                                End If

                            Next

                            ' The threshold is the horizontal midpoint less one: iMdlft = 0 and
                            ' iMdrgh = 9 require iyfstx2(0) above 4.
                            If iyfstx(0) = iMdlft And iyfstx2(0) > iMdlft + (iMdrgh - iMdlft + 1) * 0.5 - 1 Then
                                GoTo treboth
                            End If
                            rtn = "U"
                            GoTo treboth

                        End If
                    ElseIf ix01 = 0 And iuxy1 > iyfstx(0) And iyfsty(0) > iuxy1 + iymin And iyfsty(imaxhei) < iuxy1 Then
                        rtn = "J"
                        GoTo treboth
                    ElseIf ix01 < imaxhei * 0.3 And iyfstx(imaxhei) >= iyfstx(0) + 2 And iyfsty(imaxhei) < iyfsty(0) - 1 Then

                        If iyfsty0(imaxhei - 1) > 0 And iyfsty0(imaxhei - 2) > 0 And iyfsty0(imaxhei - 3) > 0 Then '1111110 11 111110 011111 0111110
                            GoTo treboth
                        Else
                            rtn = "T"    '1001 0110 01
                            GoTo treboth
                        End If
                    ElseIf iyfsty(imaxhei - 1) > iyfstx(imaxhei - 1) + 2 And iyfsty(ix01) >= iyfsty(imaxhei * 0.1) - 1 And iyfsty(ix01) >= iyfsty(imaxhei * 0.2) - 1 Then '100111  101110 110011  
                        ' An sdat per-row value of 6 on one of the last two rows routes to the M
                        ' test before the checks below.
                        If sdat(UBound(sdat), imaxhei) = 6 Or sdat(UBound(sdat), imaxhei - 1) = 6 Then
                            If iyfstx2(0) > 0 And iyfstx2(1) > 0 And iyfstx2(1) < iyfstx2(0) - 1 Then
                                GoTo treboth
                            Else
                                rtn = "M"  'fristx2 and second x2 less 1
                                GoTo treboth
                            End If

                        End If

                        ilf13k = False
                        ' Looks for a row with iyfsty0 = 0 between 20% and 80% of the height;
                        ' imaxhei = 10 scans rows 3 to 8.
                        For i7 = (imaxhei * 0.2 + 1) To imaxhei * 0.801
                            If iyfsty0(i7) = 0 Then

                                ilf13k = True
                                Exit For
                            End If
                        Next
                        If ilf13k Then
                            ' A first arrLx entry of 6 or more returns "" before any letter test.
                            If arrLx(0) >= 6 Then
                                GoTo treboth
                            End If
                            If iyfsty(ix01) < iyfsty(imaxhei) - 2 Then
                                rtn = "K"
                                GoTo treboth
                            ElseIf iyfsty(ix01) < iyfsty(imaxhei) - 1 And iyfsty(ix01) < iyfsty(ix01 + 1) And iyfsty(ix01 + 1) < iyfsty(imaxhei) Then

                                rtn = "K"
                                GoTo treboth
                            ElseIf iyfsty(imaxhei) > iyfsty(imaxhei - 1) And iyfsty(imaxhei - 1) > iyfsty(imaxhei - 2) Then
                                rtn = "K"
                                GoTo treboth
                            ElseIf iyfstx2(1) = iyfstx2(0) + 1 And iyfsty0(imaxhei - 1) + 1 = iyfsty0(imaxhei) And iMdrgh - iMdlft < 8 Then
                                rtn = "N"
                                GoTo treboth
                            ElseIf iyfsty0(imaxhei - 2) + 1 = iyfsty0(imaxhei - 1) And iyfsty0(imaxhei) > iyfsty0(imaxhei - 2) And iMdrgh - iMdlft < 8 Then
                                rtn = "N"
                                GoTo treboth
                            End If

                            rtn = "H"

                            GoTo treboth

                        Else
                            ' Reached when no row in the middle band has iyfsty0 = 0.
                            If arrLx(0) = 0 And arrLx.Length = 2 Then
                                GoTo treboth
                            Else
                                If iyfsty(1) < iyfsty(0) - 1 And iyfsty(2) < iyfsty(0) - 1 Then
                                    GoTo treboth
                                End If
                                rtn = "N"     ' 110012  011112

                                GoTo treboth
                            End If
                        End If
                    ElseIf iyfsty(imaxhei - 1) > (iyfstx(imaxhei - 1) + 2) Then
                        rtn = "K"     ' 0110110  0111010 
                        GoTo treboth
                    End If

                Else
                    ' Both end rows have iyfsty0 nonzero.
                    If iyfsty0(0) > 0 And iyfsty0(imaxhei) > 0 Then '0000 0010 0001
                        If arrLx(0) = 3 And arrLx.Length = 1 Then
                            rtn = "N"
                        ElseIf iyfsty(imaxhei * 0.5) < (iMdlft + (iMdrgh - iMdlft) * 0.6 + 1) And iyfsty(imaxhei * 0.5) < iMdrgh - 1 Then
                            rtn = "K"
                        ElseIf arrLx(0) < 6 And iyfsty(0) >= iMdrgh - 1 Then
                            If iyfsty(imaxhei) < iMdrgh - 2 Then
                                GoTo treboth
                            End If
                            ' Every inner row must end within 2 of iMdrgh; a row that falls short
                            ' returns "".
                            For i9 = 1 To imaxhei - 1
                                If (iyfsty(i9) < iMdrgh - 2) Then
                                    GoTo treboth
                                End If

                            Next

                            If arrLx.Length = 2 AndAlso (arrLx(0) = 3 And arrLx(1) = 6) Then
                                If iyfsty0(1) = iyfsty0(2) And iyfsty0(1) = iyfsty0(imaxhei) And iyfsty0(1) = iyfsty0(imaxhei - 1) And iyfstx2(1) = iyfstx2(2) And iyfstx2(1) = iyfstx2(imaxhei) Then
                                    GoTo treboth

                                End If
                                rtn = "M"
                                GoTo treboth

                            ElseIf arrLx.Length = 3 Then

                                ' The last arrfst entry is used as a row index into the row
                                ' arrays.
                                If arrLx(arrLx.Length - 1) = 3 And arrLx(arrLx.Length - 2) = 6 And iyfsty0(arrfst(arrfst.Length - 1)) > iyfsty2(arrfst(arrfst.Length - 1)) And iyfsty2(arrfst(arrfst.Length - 1)) > 0 And iyfsty2(arrfst(arrfst.Length - 1) - 1) < iyfsty0(arrfst(arrfst.Length - 1)) Then
                                    rtn = "M"
                                    GoTo treboth
                                End If
                                If arrLx(0) = 3 And arrLx(1) = 6 And arrLx(2) = 3 Then
                                    If iyfsty(imaxhei) < iyfsty(imaxhei - 1) And iyfsty(imaxhei - 1) < iyfsty(imaxhei - 2) Then
                                        GoTo treboth
                                    End If
                                    rtn = "N"
                                    GoTo treboth
                                End If
                            End If

                            If sdat(UBound(sdat), imaxhei) = 6 Then '100100 0100100 11100100  101110  111 1010 011110

                                iyup0 = 0
                                ' Scans up from imaxhei - 1 to 30% of the height. A row strictly
                                ' between 2 and imaxhei - 2 whose right edge dips below a
                                ' neighbour returns "". Counting stops at the first row with
                                ' iyfsty0 = 0.
                                For i8 = imaxhei - 1 To imaxhei * 0.3 Step -1
                                    If i8 < imaxhei - 2 And i8 > 2 Then
                                        If iyfsty(i8) < iyfsty(i8 - 1) Or iyfsty(i8) < iyfsty(i8 + 1) Then
                                            GoTo treboth
                                        End If
                                    End If
                                    If iyfsty0(i8) = 0 Then
                                        Exit For
                                    ElseIf iyfsty0(i8) >= iyfsty0(imaxhei) And sdat(UBound(sdat), i8) >= 6 Then
                                        iyup0 = iyup0 + 1
                                    End If

                                Next
                                ' And binds before Or, so this reads as (iyup0 >= imaxhei * 0.5 -
                                ' 1 with more than 12 rows) Or (iyup0 > imaxhei * 0.5 with 12 or
                                ' fewer). imaxhei = 16 needs 7 rows; imaxhei = 10 needs 6.
                                If iyup0 >= (imaxhei * 0.5 - 1) And imaxhei > 12 Or iyup0 > (imaxhei * 0.5) And imaxhei <= 12 Then
                                    GoTo treboth
                                Else
                                    ' i4 is the middle row's right edge. Rows from 20% to 80% of
                                    ' the height must stay within 1 of it, and the bottom row
                                    ' within 1 of the top row; otherwise the result is "".
                                    i4 = iyfsty(imaxhei * 0.5)
                                    For i8 = imaxhei * 0.5 - 1 To imaxhei * 0.2 + 1 Step -1
                                        If iyfsty(i8) > i4 + 1 Or iyfsty(i8) < i4 - 1 Then
                                            GoTo treboth
                                        End If

                                    Next
                                    For i8 = imaxhei * 0.5 + 1 To imaxhei * 0.8 - 1

                                        If iyfsty(i8) > i4 + 1 Or iyfsty(i8) < i4 - 1 Then
                                            GoTo treboth
                                        End If

                                    Next
                                    If iyfsty(imaxhei) > iyfsty(0) + 1 Or iyfsty(imaxhei) < iyfsty(0) - 1 Then
                                        GoTo treboth
                                    End If
                                    ' If rows 3 to imaxhei - 2 all share row 2's iyfsty2, the
                                    ' result is "". When the loop ends without Exit For, the
                                    ' counter is left one past the limit, at imaxhei - 1, and that
                                    ' is what the next test detects. For example, imaxhei = 12
                                    ' checks rows 3 to 10 and leaves iyupmd at 11.
                                    itxf0 = iyfsty2(2)
                                    If itxf0 > 0 Then
                                        iyupmd = 0
                                        For iyupmd = 3 To imaxhei - 2

                                            If iyfsty2(iyupmd) <> itxf0 Then
                                                Exit For
                                            End If
                                        Next
                                        If iyupmd >= imaxhei - 1 Then
                                            GoTo treboth
                                        End If

                                    End If

                                    rtn = "M"
                                    GoTo treboth

                                End If

                            Else
                                iln11 = 0
                                ' Counts columns whose last two entries along the second index of
                                ' sdat are both 1; more than one such column returns "".
                                For i3 = 2 To iMdrgh - iMdlft - 2
                                    If sdat(i3, UBound(sdat, 2)) = 1 And sdat(i3, UBound(sdat, 2) - 1) = 1 Then
                                        iln11 = iln11 + 1

                                    End If

                                Next
                                If iln11 > 1 Then

                                    GoTo treboth
                                End If
                                If iyfsty(imaxhei) < iyfsty(imaxhei - 1) And iyfsty(imaxhei - 1) < iyfsty(imaxhei - 2) Then
                                    GoTo treboth
                                End If


                                '判断111010 011010类型
                                For i = imaxhei - 1 To imaxhei * 0.5 Step -1
                                    ' Works up from imaxhei - 1 to the middle row and takes the
                                    ' first row whose sdat per-row value exceeds 3. Every path
                                    ' inside the zero-cell test returns, so only the first zero
                                    ' cell right of iyfsty0 in that row decides. A row without
                                    ' such a cell lets the scan move up.
                                    If sdat(UBound(sdat), i) > 3 Then '获取3的拐点
                                        iln3 = i
                                        For i2 = iyfsty0(i) + 1 To iMdrgh - 1
                                            If sdat(i2 - iMdlft, iln3) = 0 Then
                                                iln0 = 1
                                                iln1 = 1
                                                For i1 = i2 To iMdrgh
                                                    If sdat(i1 - iMdlft, iln3) = 0 And iln0 > 1 Then
                                                        Exit For
                                                    ElseIf sdat(i1 - iMdlft, iln3) = 0 Then
                                                        iln0 = iln0 + 1
                                                    End If

                                                Next
                                                ' iln1 starts at 1 and adds one for each zero cell
                                                ' between iyfstx2 and iyfsty0 in that row.
                                                For i1 = iyfstx2(iln3) + 1 To iyfsty0(iln3) - 1

                                                    If sdat(i1 - iMdlft, iln3) = 0 Then
                                                        iln1 = iln1 + 1
                                                    End If
                                                Next
                                                If iln0 <= iln1 - 1 Or (iln0 = iln1 And iln3 <= imaxhei * 0.5 + 1) Then
                                                    If imaxhei <= 8 And iyfstx3(imaxhei - 1) > 0 And iyfsty2(imaxhei - 1) > 0 And iyfstx3(imaxhei - 1) > iyfsty2(imaxhei - 1) + 1 Then
                                                        '100012 012 010
                                                        GoTo treboth


                                                    ElseIf Not (iyfstx2(imaxhei) - iyfstx(imaxhei) <= iyfsty(imaxhei) - iyfsty0(imaxhei) + 1 Or iyfstx2(imaxhei - 1) - iyfstx(imaxhei - 1) <= iyfsty(imaxhei - 1) - iyfsty0(imaxhei - 1) + 1 Or iyfstx2(imaxhei - 2) - iyfstx(imaxhei - 2) <= iyfsty(imaxhei - 2) - iyfsty0(imaxhei - 2) + 1) Then
                                                        '111020000 0010000 0010   000000 000010
                                                        GoTo treboth
                                                    End If

                                                    ' Among the arrLx entries after the first, the first
                                                    ' one above 7 returns "" and the first one equal to
                                                    ' 7 gives M.
                                                    For i1 = 1 To arrLx.Length - 1
                                                        If arrLx(i1) > 7 Then
                                                            GoTo treboth
                                                        ElseIf arrLx(i1) = 7 Then

                                                            rtn = "M"
                                                            GoTo treboth
                                                        End If


                                                    Next

                                                    If arrLx(arrLx.Length - 1) = 3 And arrLx(arrLx.Length - 2) = 6 And iyfsty2(arrfst(arrfst.Length - 1) - 1) < iyfsty0(arrfst(arrfst.Length - 1)) Then
                                                        rtn = "M"
                                                        GoTo treboth
                                                    Else
                                                        rtn = "N"
                                                        GoTo treboth
                                                    End If

                                                Else

                                                    ' M needs an sdat per-row value of at least 6 on one
                                                    ' of the last three rows, and a top or bottom row
                                                    ' that reaches iMdrgh.
                                                    If sdat(UBound(sdat), imaxhei) < 6 And sdat(UBound(sdat), imaxhei - 1) < 6 And sdat(UBound(sdat), imaxhei - 2) < 6 Then
                                                        GoTo treboth
                                                    End If
                                                    If iyfsty(0) < iMdrgh And iyfsty(imaxhei) < iMdrgh Then
                                                        GoTo treboth
                                                    End If
                                                    rtn = "M"
                                                    GoTo treboth
                                                End If

                                            End If
                                        Next
                                    End If

                                Next
                            End If

                            ' N set here does not jump to treboth, so the tests after treend still
                            ' run and can replace it.
                            If arrLx.Length = 3 AndAlso (arrLx(0) = 3 And arrLx(1) = 6 And arrLx(2) = 3 And arrHei(0) > arrHei(1) + 1 And arrHei(2) > arrHei(1) + 1) Then
                                rtn = "N"
                            End If
                        End If
                    Else
                        ' Here the top and bottom rows have iyfsty0 = 0 and the bottom row sits
                        ' right of and ends left of the top row. The result is J when the bottom
                        ' row lies inside the row above it, otherwise T.
                        If iyfsty0(0) = 0 And iyfsty0(imaxhei) = 0 And iyfstx(imaxhei) >= iyfstx(0) And iyfsty(0) > iyfsty(imaxhei) Then
                            '10110 101010110      11001110011               

                            If iyfstx(imaxhei) < iyfstx(imaxhei - 1) And iyfsty(imaxhei) < iyfsty(imaxhei - 1) Then      '100011  101010
                                rtn = "J"
                                GoTo treboth
                            Else      '100011111     1111   
                                rtn = "T"
                                GoTo treboth
                            End If
                        ElseIf iyfsty0(0) = 0 And iyfsty0(imaxhei) = 0 And iyfstx(imaxhei) < iyfstx(0) And iyfsty(0) > iyfsty(imaxhei) Then

                            rtn = "J"    '110001 1010  11000011001  1011010   1110010
                            GoTo treboth
                        End If
                        ' itxlft = imaxhei means the run covers every row; both end rows must also
                        ' have iyfsty2 = -1.
                        If itxlft = imaxhei And iyfsty(0) = iyfsty(imaxhei) And iyfsty2(0) = -1 And iyfsty2(imaxhei) = -1 Then

                            ' M needs fewer than 10 rows and a width over 5. The top and bottom
                            ' rows must start at iMdlft, the top row must reach iMdrgh, and rows 1
                            ' and imaxhei - 1 must stop short of it.
                            If (imaxhei < 10 And iMdrgh - iMdlft > 5 And iyfstx(0) = iMdlft And iyfstx(imaxhei) = iMdlft And iyfsty(1) < iMdrgh And iyfsty(imaxhei - 1) < iMdrgh) And iyfsty(0) = iMdrgh Then
                                rtn = "M"
                                GoTo treboth

                            Else

                                rtn = "1"
                                GoTo treboth

                            End If
                        End If


                        ' Needs a run of at least 70% (itxlft >= 7 for imaxhei = 10) and one right
                        ' edge shared by the top, middle and bottom rows.
                        If itxlft >= imaxhei * 0.7 And iyfsty(0) = iyfsty(imaxhei) And iyfsty(0) = iyfsty(imaxhei * 0.5) Then

                            brtxid = True

                            ' The loop starts at index 9, so with nine or fewer arrLx entries it
                            ' does not run and brtxid stays True.
                            For i5 = 9 To arrLx.Length - 1
                                If arrLx(i5) > 2 Then

                                    brtxid = False
                                    Exit For
                                End If
                            Next
                            If brtxid Then


                                If (arrLx.Length = 1 And iyfsty0(0) = 0) And iyfstx(0) = iMdlft And iyfstx(1) > iMdlft And iyfsty(0) - iyfstx(0) >= imaxhei - 2 Then
                                    rtn = "M"
                                    GoTo treboth
                                Else
                                    rtn = "1"

                                    GoTo treboth
                                End If
                            End If
                        End If

                    End If
                End If

            End If
        ElseIf itxlft + 1 > (imaxhei + 1) * 0.8 - 2 And iyfsty(imaxhei) <= iyfsty(ix0) And iyfstx(imaxhei) < iyfstx(ix0) - 1 Then '11110110 11101010
            ' Reached when the run is within two rows of the 80% mark (imaxhei = 19 needs itxlft
            ' >= 14). The bottom row must also end no further right than row ix0 and start more
            ' than one pixel left of it. J set here does not return.
            rtn = "J"
        ElseIf ix0 < imaxhei * 0.5 And ix0 + itxlft >= imaxhei - 1 Then
            ' This branch takes a run that starts in the upper half and reaches within one row of
            ' the bottom. The test here: the top row starts left of, and ends right of, the row
            ' just below the middle.
            If iyfstx(0) < iyfstx(imaxhei * 0.5 + 1) And iyfsty0(0) = 0 And iyfsty(0) > iyfsty(imaxhei * 0.5 + 1) Then ' 1010 1100
                'type like this 101110 100010  010011  011010 100110

                If iyfsty0(0) = 0 And iyfsty0(1) > 0 And iyfsty2(1) <= 0 And iyfsty0(2) = 0 Then    ' 011001 log
                    ' When the first two rows are equal and then narrow on both sides, 7 is
                    ' skipped and the T test at treltx7 runs.
                    If iyfstx(0) = iyfstx(1) And iyfsty(0) = iyfsty(1) And iyfstx(1) < iyfstx(2) And iyfsty(1) > iyfsty(2) Then
                        GoTo treltx7

                    Else
                        rtn = "7" '//111010
                        GoTo treboth
                    End If

                End If
treltx7:

                ' The middle row is the reference for rows with iyfsty0 nonzero, and rows are
                ' checked from imaxhei * 0.5 - 1 up to 1. A row with iyfsty0 = 0 must sit strictly
                ' inside row 0 or cover it on both sides. A row with iyfsty0 nonzero must be wider
                ' than the middle row on both sides, or match one of the cases below. Any other
                ' row returns ""; if every row passes, the result is T.
                iln22 = iyfstx(imaxhei * 0.5)
                iln23 = iyfsty(imaxhei * 0.5)

                For iln24 = imaxhei * 0.5 - 1 To 1 Step -1
                    If iyfsty0(iln24) = 0 Then

                        If iyfstx(iln24) > iyfstx(0) And iyfsty(iln24) < iyfsty(0) Then
                            Continue For
                        ElseIf Not (iyfstx(iln24) <= iyfstx(0) And iyfsty(iln24) >= iyfsty(0)) Then
                            GoTo treboth
                        End If

                    Else
                        If iyfstx(iln24) < iln22 And iyfsty(iln24) > iln23 Then
                            Continue For
                        ElseIf sdat(UBound(sdat), iln24 - 1) >= 6 And sdat(UBound(sdat), iln24) = 3 And (iyfstx(iln24) = iln22 Or iyfsty(iln24) = iln23) Then
                            Continue For
                        ElseIf iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfstx(imaxhei) > iMdlft And iyfsty(imaxhei) < iMdrgh And arrLx.Length = 3 Then
                            ' U needs row 0 to span iMdlft to iMdrgh, the bottom row to be inset
                            ' and arrLx to have three entries. When those entries are 0, 3, 0, an
                            ' inner row touching iMdlft or iMdrgh returns "" instead.
                            Dim bxk As Boolean = True
                            If arrLx(0) = 0 And arrLx(1) = 3 And arrLx(2) = 0 Then

                                For i77 = 1 To imaxhei - 2

                                    If iyfstx(i77) = iMdlft Or iyfsty(i77) = iMdrgh Then
                                        bxk = False
                                        Exit For

                                    End If
                                Next
                            End If
                            If bxk Then
                                rtn = "U"
                                GoTo treboth

                            Else
                                GoTo treboth

                            End If
                        Else 'not this type
                            GoTo treboth
                        End If

                    End If

                Next
                ' T does not jump to treboth; the fallback tests still run.
                rtn = "T"

            ElseIf ((iyfsty(imaxhei) <= iyfsty(ix0) + 1 And iyfstx(imaxhei) >= iyfstx(ix0) - 1) Or (iuxy1 - iyfstx(imaxhei) >= iyfsty(imaxhei) - iuxy1 - iymin - 1)) And iyfsty0(imaxhei) = 0 And iyfsty0(0) = 0 Then   ' 00 10 10 11000 10000 01 11 11 00 11000  1100 1001  1011
                ' Rows from imaxhei - 1 up to the middle must have iyfsty0 = 0 and an inclusive
                ' width of no more than iymin + 2; with iymin = 3, widths up to 5 pass.
                For ix4 = imaxhei - 1 To imaxhei * 0.5 Step -1
                    If iyfsty0(ix4) > 0 Then
                        GoTo treboth

                    ElseIf (iyfsty(ix4) - iyfstx(ix4) + 1 > iymin + 2) Then

                        GoTo treboth
                    End If
                Next
                rtn = "1"
            End If
        ElseIf itxlft + 1 >= (imaxhei + 1) * 0.5 And iyfsty0(0) = 0 And iyfsty0(imaxhei) = 0 Then
            'test and sort the three type ,and nouse about 111110010 101110010 010 100110 011 100000 001 101010 101 111000 100 log
            'they name as the begin line high and end line high not equal
            'type 101001 011011 101100 1001 111000 0001 110100 100100 0101 001001
            If iyfstx(0) < iuxy1 And iyfsty(0) >= iuxy1 + iymin - 1 Then
                ' Reached when the top row starts left of iuxy1 and reaches at least iymin - 1
                ' past it. The result is J when the bottom row also starts well left but stays
                ' within iymin on the right.
                If iyfstx(imaxhei) < iuxy1 - 1 And iyfsty(imaxhei) <= iuxy1 + iymin Then ' 111001 111000 011100  110001 110000
                    rtn = "J"    '011 100 100
                ElseIf iyfsty(0) > iyfsty(imaxhei * 0.5) Then
                    'type like 0011 0010
                    If arrLx.Length = 1 And iyfstx(0) < iyfstx(1) And iyfsty(0) >= iyfsty(1) And iyfstx(imaxhei) > iyfstx(imaxhei * 0.5) And iyfsty(imaxhei) < iyfsty(imaxhei * 0.5) Then
                        ' W needs one arrLx entry, row 1 inside row 0, and the bottom row inside
                        ' the middle row.
                        rtn = "W"
                        GoTo treboth
                    Else
                        ' T and the "1" below are set without a jump, so the tests after treend
                        ' still run.
                        rtn = "T"

                    End If
                Else
                    'type like 0011 0010
                    If arrLx.Length = 1 And iyfstx(0) < iyfstx(1) And iyfsty(0) >= iyfsty(1) And iyfstx(imaxhei) > iyfstx(imaxhei * 0.5) And iyfsty(imaxhei) < iyfsty(imaxhei * 0.5) Then
                        rtn = "W"
                        GoTo treboth
                    Else
                        rtn = "1"
                    End If

                    ' end type like 0011 0010
                End If
            Else
                ' And binds before Or. The top two rows must end within iymin past iuxy1, and the
                ' bottom row must either (reach beyond that and start at or left of iuxy1) or
                ' (stay within iymin + 1 and start no more than one pixel left of it).
                If iyfsty(0) <= iuxy1 + iymin And iyfsty(1) <= iuxy1 + iymin And (iyfsty(imaxhei) > iuxy1 + iymin And iyfstx(imaxhei) < iuxy1 + 1 Or iyfsty(imaxhei) <= iuxy1 + iymin + 1 And iyfstx(imaxhei) >= iuxy1 - 1) Then  '1010 1100 1101 1001 1001
                    'test the (01)00 (10)00  0010
                    If iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfstx(imaxhei) > iMdlft + 1 And iyfsty(imaxhei) < iMdrgh - 1 Then
                        ' A top row spanning iMdlft to iMdrgh with a bottom row inset by more than
                        ' one pixel on each side returns "".
                        GoTo treboth
                    End If
                    'type like 0011 0010
                    If arrLx.Length = 1 And imaxhei < 10 And iMdrgh - iMdlft >= 5 And iyfstx(0) = iMdlft And iyfstx(imaxhei) > iMdlft And iyfstx(imaxhei - 1) > iMdlft And iyfsty(imaxhei - 1) < iMdrgh And iyfsty(0) = iMdrgh And iyfsty(imaxhei) < iMdrgh Then
                        rtn = "W"
                    Else
                        rtn = "1"  ' 0011

                    End If
                ElseIf iyfsty(0) <= iuxy1 + iymin And iyfsty(1) <= iuxy1 + iymin And (iyfsty(imaxhei) <= iuxy1 + iymin - 1 And iyfstx(imaxhei) < iuxy1 - 1) Then '101010111001  1010101101 100001101010 101110 101010110 110010

                    ' J needs the bottom row to stop short of iymin and start more than one pixel
                    ' left of iuxy1.
                    rtn = "J"    '020100 021100 000100 011100 0010101 01001
                End If
            End If        ' end type like 0011 0010

        ElseIf arrLx.Length = 1 And arrLx(0) = 0 Then
            ' Reached with a single arrLx entry of 0; it uses the same edge test as the branch
            ' above.
            If iyfsty(0) <= iuxy1 + iymin And iyfsty(1) <= iuxy1 + iymin And (iyfsty(imaxhei) > iuxy1 + iymin And iyfstx(imaxhei) < iuxy1 + 1 Or iyfsty(imaxhei) <= iuxy1 + iymin + 1 And iyfstx(imaxhei) >= iuxy1 - 1) Then  '1010 1100 1101 1001 1001 
                'type ther y side like 1010
                ' 010001      010101    101010   011100               
                If iyfstx(0) < iyfstx(1) And iyfstx(1) < iyfstx(imaxhei) And iyfsty(0) > iyfsty(1) And iyfsty(1) > iyfsty(imaxhei) Then  '10010101 010010101   1010101010 101000 10101 
                    ' W needs the left edge to step right and the right edge to step left across
                    ' rows 0, 1 and imaxhei.
                    rtn = "W"    '10010 010101  1001010101 1001010
                ElseIf iyfstx(0) = iMdlft And iyfstx(1) > iyfstx(0) And iyfstx(imaxhei) < iyfstx(imaxhei - 1) And iyfstx(imaxhei) > iMdlft And iyfsty(0) = iMdrgh And
                iyfsty(1) < iyfsty(0) And iyfsty(imaxhei) < iMdrgh And iyfsty(imaxhei - 1) < iyfsty(imaxhei) Then
                    rtn = "Y"
                Else
                    rtn = "1"     '1001 0101 00111101 0110
                End If
            End If

        End If
treend:
        ' Fallback tests. Inside the parentheses And binds before Or: (iyfsty0(0) = 0 And
        ' iyfstx(0) < iyfstx(1) And iyfsty(0) >= iMdrgh) Or iyfsty0(0) - iyfstx2(0) > 1. This
        ' first test runs only while nothing has been named. The ElseIf tests run whenever it
        ' fails, including after a result set without a jump, and may replace that result.
        If rtn = "" And arrLx.Length >= 2 And arrLx.Length <= 3 And iyfsty(0) >= iMdrgh - 1 And (iyfsty0(0) = 0 And iyfstx(0) < iyfstx(1) And iyfsty(0) >= iMdrgh Or iyfsty0(0) - iyfstx2(0) > 1) Then ' deal the 3 types
            If arrLx.Length < 3 Then
                ' ReDim Preserve creates a new array one slot longer. Because the parameters are
                ' ByVal, only the local variables point at it, and the caller's arrays stay as
                ' they were. New slots hold 0, so a two-entry arrLx reads as x, y, 0.
                ReDim Preserve arrLx(arrLx.Length)
                ReDim Preserve arrfst(arrfst.Length)
                arrLx(2) = 0
            End If
            ' And binds before Or: (arrLx(0) = 3 And arrLx(1) < 3) Or (arrLx(1) = 3 And arrLx(2) <
            ' 3).
            If arrLx(0) = 3 And arrLx(1) < 3 Or arrLx(1) = 3 And arrLx(2) < 3 Then '100000 101000 011110 100010 100100
                icn0 = 1
                ibuson = imaxhei
                ' The scan runs from imaxhei - 1 up to this row. After padding, arrfst(2) is 0, so
                ' in that case the scan reaches row 0.
                iln13 = arrfst(1)
                If arrLx(1) = 3 Then
                    iln13 = arrfst(2)

                End If
                ' Any row with an sdat per-row value of 3 or more returns "". icn0 counts rows
                ' whose width is within 1 of the reference row ibuson; the reference starts at the
                ' bottom row and moves to any row that differs by more. Counted rows must lie
                ' within row 0's span.
                For iln12 = imaxhei - 1 To iln13 Step -1
                    If sdat(UBound(sdat), iln12) >= 3 Then   '110010000 11000 0001000
                        GoTo treboth
                    End If
                    If Abs(iyfsty(iln12) - iyfstx(iln12) - (iyfsty(ibuson) - iyfstx(ibuson))) <= 1 Then
                        If iyfstx(iln12) < iyfstx(0) Or iyfsty(iln12) > iyfsty(0) Then
                            GoTo treboth

                        End If
                        icn0 = icn0 + 1
                    Else
                        ibuson = iln12
                    End If
                Next
                ' imaxhei = 20 needs icn0 >= 7.
                If icn0 >= imaxhei * 0.3 + 1 Then

                    ' V when the width at imaxhei - 1 is below the width at imaxhei - 2, and that
                    ' width is no larger than the one at imaxhei - 3; otherwise Y.
                    If iyfsty(imaxhei - 1) - iyfstx(imaxhei - 1) < iyfsty(imaxhei - 2) - iyfstx(imaxhei - 2) And iyfsty(imaxhei - 2) - iyfstx(imaxhei - 2) <= iyfsty(imaxhei - 3) - iyfstx(imaxhei - 3) Then
                        rtn = "V"
                        GoTo treboth
                    Else
                        rtn = "Y"
                        GoTo treboth
                    End If
                Else
                    icn1 = 0
                    ' With more than 20 rows, the reference starts one row below ix0.
                    If imaxhei > 20 Then
                        ix4 = ix0 + 1
                    Else
                        ix4 = ix0
                    End If
                    ' Counts rows after ix4, up to arrHei(0) - 1, whose iyfsty0 - iyfstx2 is
                    ' within 1 of row ix4's; the first row that matches nothing ends the count.
                    ' When ix4 is 0, row 1 is passed over and later rows may match row 1 instead.
                    For iln12 = ix4 + 1 To arrHei(0) - 1
                        If Abs(iyfsty0(iln12) - iyfstx2(iln12) - (iyfsty0(ix4) - iyfstx2(ix4))) <= 1 Then
                            icn1 = icn1 + 1
                        ElseIf ix4 = 0 And iln12 > 1 And Abs(iyfsty0(iln12) - iyfstx2(iln12) - (iyfsty0(1) - iyfstx2(1))) <= 1 Then
                            icn1 = icn1 + 1
                        ElseIf ix4 = 0 And iln12 = 1 Then

                        Else
                            Exit For
                        End If

                    Next
                    ' More than half the height gives U, otherwise V; imaxhei = 10 needs icn1 >=
                    ' 6.
                    If icn1 > imaxhei * 0.5 Then

                        rtn = "U"
                    Else
                        rtn = "V"
                    End If
                End If
            End If

        ElseIf arrLx.Length = 3 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfsty0(0) = 0 And iyfstx(1) > iMdlft And iyfsty(1) < iMdrgh And iyfstx(2) > iMdlft And iyfsty(2) < iMdrgh And iyfstx(3) > iMdlft And iyfsty(3) < iMdrgh Then
            If arrLx(1) = 3 And arrLx(2) = 0 And arrHei(2) > imaxhei * 0.5 + 1 Then
                ' The row just after the first two arrHei blocks is compared with the bottom row;
                ' it gives V when it is wider on both sides.
                If iyfstx(arrHei(0) + arrHei(1) + 1) < iyfstx(imaxhei) And iyfsty(arrHei(0) + arrHei(1) + 1) > iyfsty(imaxhei) Then
                    rtn = "V"
                Else
                    rtn = "Y"

                End If
            End If
        ElseIf arrLx.Length = 1 And (iMdrgh - iMdlft + 1) >= imaxhei - 2 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfstx(imaxhei) = iMdlft And iyfsty(imaxhei) = iMdrgh Then

            ' Rows 1 to 3 narrowing from both sides end with "" at once.
            If (iyfstx(2) > iyfstx(1) Or iyfstx(3) > iyfstx(2)) And (iyfsty(2) < iyfsty(1) Or iyfsty(3) < iyfsty(2)) Then
                rtn = ""
                GoTo treboth
            ElseIf arrLx(0) = 0 Then
                rtn = "M"
            End If
        ElseIf itxlft >= imaxhei - 2 And arrLx(UBound(arrLx)) = 3 And arrLx(0) < 3 And arrHei(UBound(arrHei)) = 1 And iyfsty(imaxhei) = iyfsty(imaxhei - 1) Then

            ' J needs a run within two rows of the full height, a last arrLx entry of 3 with a
            ' last arrHei of 1, and the last two rows ending together.
            rtn = "J"

        End If

        ' Final check, reached by every path that did not jump to treboth. When both end arrLx
        ' entries are under 3, every row reaches iMdrgh, and rows from the middle down have
        ' iyfsty0 = 0, the result becomes "1" even if a letter was set above.
        If arrLx(0) < 3 And arrLx(arrLx.Length - 1) < 3 And iyfsty(0) = iMdrgh And iyfsty(imaxhei) = iMdrgh Then
            For i = 1 To imaxhei - 1
                If iyfsty(i) < iMdrgh Then
                    GoTo treboth
                Else
                    ' i is compared with an unrounded Double, so imaxhei = 9 checks rows 5 to 8.
                    If i >= imaxhei * 0.5 Then

                        If iyfsty0(i) > 0 Then
                            GoTo treboth
                        End If

                    End If

                End If
            Next
            rtn = "1"
        End If

' Every GoTo treboth lands here and skips the fallback tests, so an empty rtn at this point is
' final.
treboth:
        Return rtn
    End Function

End Module
