Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Module1
    ''' <summary>
    ''' Tries the shape rules one after another on the row extents held in the module-level arrays,
    ''' and returns the first character that matches. Every GoTo cewai leaves at once. When it is
    ''' taken with the result still empty, the glyph is rejected and shibieChrn2 is never consulted.
    ''' </summary>
    Private Function just7(ByVal ilx As Integer, ByVal imaxhei As Integer, ByVal sdat(,) As Integer, ByVal arrlx() As Integer, ByVal arrhei() As Integer, ByVal arrfst() As Integer) As String
        Dim isFind As Boolean
        Dim i, j, i1, i11, iwid As Integer
        Dim iLeftCol, iRghtCol, iMidCol As Integer
        Dim i17 As Integer
        Dim i7Last As Integer
        just7 = ""
        ' This is an inclusive width: iMdlft = 10 and iMdrgh = 29 give iwid = 20.
        iwid = iMdrgh - iMdlft + 1
        Dim ix7last As Integer = -1
        Dim iy7Fst As Integer = 0
        Dim i7first1 As Boolean = False
        Dim heng7 As Boolean = False

        ' This runs only when the last row is more than two columns narrower than row 0. Its first
        ' test also needs the last row to be more than half the width of the row above it, or that
        ' row more than half the width of the one above. This reads back to row imaxhei - 2, so
        ' imaxhei must be at least 2.
        If (iyfsty(imaxhei) - iyfstx(imaxhei) < iyfsty(0) - iyfstx(0) - 2) And ((iyfsty(imaxhei) - iyfstx(imaxhei) + 1) * 2 > iyfsty(imaxhei - 1) - iyfstx(imaxhei - 1) + 1 Or (iyfsty(imaxhei - 1) - iyfstx(imaxhei - 1) + 1) * 2 > iyfsty(imaxhei - 2) - iyfstx(imaxhei - 2) + 1) Then
            For i17 = imaxhei - 1 To 0 Step -1
                If iyfsty0(i17) = 0 Then
                    ' A wide single run in the top 30% of rows, above narrower runs below it,
                    ' makes a 7. Example: if the previous run spans columns 10 to 14 (5 wide),
                    ' this row must be wider than 5 × 1.6 + 1 = 9.
                    If i17 <= imaxhei * 0.3 And ix7last > -1 And iyfsty(i17) - iyfstx(i17) + 1 > (iy7Fst - ix7last + 1) * 1.6 + 1 Then
                        ' When the wide top bar's right edge sits more than two columns away from
                        ' the stem's right edge, the scan stops without a 7.
                        If Math.Abs(iyfsty(i17) - iy7Fst) > 2 Then
                            Exit For
                        End If
                        i7first1 = True
                        Exit For
                    End If
                    ix7last = iyfstx(i17)
                    iy7Fst = iyfsty(i17)
                Else
                    ' A row with two runs is only tolerated while the last sdat column reads 3 and
                    ' the row lies in the upper half.
                    If sdat(UBound(sdat), i17) = 3 Then
                        If i17 < imaxhei * 0.5 - 1 Then
                            ' The first run must end left of the middle column and the second must
                            ' start right of it. Its right edge must also agree with the next
                            ' row's within two columns.
                            If iyfstx2(i17) < iMdlft + (iMdrgh - iMdlft) * 0.5 And iyfsty0(i17) > iMdlft + (iMdrgh - iMdlft) * 0.5 Then
                                If Math.Abs(iyfsty(i17) - iyfsty(i17 + 1)) <= 2 Then
                                    ix7last = iyfsty0(i17)
                                    iy7Fst = iyfsty(i17)
                                Else
                                    Exit For
                                End If
                            Else
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                    Else
                        Exit For
                    End If
                End If

            Next
        End If
        Dim iFst1, iFst2, icol1, icol2, icol3, iTuoin As Integer
        Dim j5, iyFirst, yiFirst, yiLast As Integer
        Dim blll6 As Boolean
        Dim ll6 As Integer
        Dim bf As Boolean
        Dim ix8, i86, i88, i771 As Integer
        Dim jjj1, jjj2 As Integer
        Dim dLeftFirst, dLeftLast, dRghtFirst, dRghtLast As Integer
        Dim bbb As Boolean
        Dim bxx As Boolean
        Dim nLefLast, nLeftLast, nLefCol, nRghtFirst, nRhtCol As Integer
        Dim ires1, ichafst, ichalst, iErr1, iren, iys3, inum As Integer
        Dim iFind6, iFind7, iFind9 As Boolean
        Dim yizhong, yizhong2, iyiF, iyic, iLeftLast, iRghtLast, iFir, ix34, i56 As Integer
        Dim bb2 As Boolean
        Dim imcr, imcr2, imcr4, imcr5, imcr6, imcr7, iXstart1, LianchaZeroCo, iysinp, iLeftSame As Integer
        Dim i18, j9, iSt1, iSt2 As Integer
        Dim bgou2, bb1 As Boolean
        Dim bjjdf As Object
        Dim iyd1, iyd2 As Integer

        If i7first1 Then
            just7 = "7"
        ElseIf arrlx(0) < 3 And iyfsty(imaxhei) = iMdrgh And iyfstx(imaxhei) <= iMdlft + 1 And Not (iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh) Then
            iFst1 = -1
            icol1 = 0
            iFst2 = 0
            icol3 = 0
            icol2 = 0
            iTuoin = 0
            ' This walks the rows as a small state machine. iFst1 follows the leading run of rows
            ' whose sdat code is below 3, and icol1/icol2 follow the block of rows coded 3 after
            ' them. iFst2 and icol3/iTuoin follow a second such pair. A trailing row is counted
            ' only when it keeps to the edges of the row above.
            For j = 0 To imaxhei
                If sdat(UBound(sdat), j) < 3 And j = iFst1 + 1 Then
                    iFst1 = j
                ElseIf sdat(UBound(sdat), j) < 3 And iFst2 = 0 And icol1 > 0 Then
                    iFst2 = j
                ElseIf sdat(UBound(sdat), j) < 3 And iFst2 > 0 And j = iFst2 + 1 Then
                    iFst2 = j
                ElseIf sdat(UBound(sdat), j) = 3 And icol1 = 0 And iFst1 > -1 Then
                    icol1 = j
                    icol2 = icol2 + 1
                ElseIf sdat(UBound(sdat), j) = 3 And icol1 > 0 And j = icol1 + 1 Then
                    icol1 = j
                    icol2 = icol2 + 1
                ElseIf sdat(UBound(sdat), j) = 3 And icol3 = 0 And iFst2 > 0 Then
                    icol3 = j
                    iTuoin = iTuoin + 1
                ElseIf sdat(UBound(sdat), j) = 3 And icol3 = j - 1 And iFst2 > 0 Then
                    icol3 = j
                    iTuoin = iTuoin + 1
                ElseIf sdat(UBound(sdat), j) < 3 And iTuoin >= icol2 - 1 Then
                    If sdat(UBound(sdat), j - 1) = 3 Then
                        If iyfsty(j) < iyfsty0(j - 1) - 1 Or iyfstx(j) > iyfstx2(j - 1) + 1 Then
                            icol3 = icol3 + 1
                        End If
                    ElseIf iyfsty(j) >= iyfsty(j - 1) - 1 Or iyfstx(j) < iyfstx(j - 1) + 1 Then
                        icol3 = icol3 + 1
                    End If
                End If
            Next
            ' "A" needs icol3 to land exactly on the last row index.
            If icol3 = imaxhei Then
                just7 = "A"
            ElseIf arrlx.Length = 2 AndAlso (arrlx(0) = 0 And arrlx(1) = 3 And arrhei(0) > arrhei(1) * 2 + 1 And iyfstx(0) > iMdlft + 1 And iyfsty(0) < iMdrgh - 1 And iyfstx(imaxhei) = iMdlft And iyfsty(imaxhei) = iMdrgh) Then
                just7 = "A"
                ' An "A" found by the segment-height test returns here. One found by the icol3
                ' test falls through, and the later rules leave a non-empty result alone.
                GoTo cewai
            End If
        End If

        iLeftCol = 0
        iRghtCol = 0
        iMidCol = 0
        isFind = True
        ' iwid / 2 is floating-point division, so an odd width gives a half-column threshold. For
        ' example, iwid = 15 compares against iMdlft + 7.5.
        If just7 = "" And (iyfstx2(0) < iMdlft + iwid / 2 And iyfsty0(0) >= iMdlft + iwid / 2 - 1 And iyfstx2(imaxhei) < iMdlft + iwid / 2 And iyfsty0(imaxhei) >= iMdlft + iwid / 2 - 1) Then
            If iyfstx(0) > iMdlft + 2 Then
                isFind = False
            End If
            If isFind Then
                For i1 = 0 To imaxhei
                    If sdat(UBound(sdat), i1) >= 6 Then
                        isFind = False : Exit For
                    End If
                    ' The rows are counted as a left block while iRghtCol is still zero, then a
                    ' block of one-run rows, then the two-run rows after it. An X needs both the
                    ' first and last groups to be at least twice the middle group.
                    If iyfsty0(i1) > 0 And iRghtCol > 0 Then
                        iMidCol = iMidCol + 1
                    ElseIf iyfsty0(i1) > 0 And (iLeftCol = 0 Or iMidCol = 0) Then
                        iLeftCol = iLeftCol + 1
                    ElseIf iyfsty0(i1) = 0 And iRghtCol = 0 Then
                        iRghtCol = iRghtCol + 1
                    End If
                Next
            End If
            If isFind And iLeftCol >= iRghtCol * 2 And iMidCol >= iRghtCol * 2 Then
                just7 = "X"
            End If
        ElseIf just7 = "" And arrlx.Length = 5 And (iyfsty0(0) = 0 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfsty0(imaxhei) = 0 And iyfstx(imaxhei) = iMdlft And iyfsty(imaxhei) = iMdrgh) AndAlso (arrlx(0) = 0 And arrlx(1) = 3 And arrlx(2) < 3 And arrlx(3) = 3 And arrlx(4) = 0) Then
            isFind = True
            ' In the five-segment X, no row from 2 to imaxhei - 2 may touch either boundary. Only
            ' the first and last rows span the full width.
            For i1 = 2 To imaxhei - 2
                If iyfstx(i1) = iMdlft Or iyfsty(i1) = iMdrgh Then
                    isFind = False : Exit For
                End If
            Next
            If isFind Then
                just7 = "X"
                GoTo cewai
            End If
        End If

        ' The rewrites of row 0 below change the module-level arrays themselves, not copies. Every
        ' later rule in this function, and shibieChrn2, sees the merged row 0 even if this block
        ' assigns nothing.
        If just7 = "" And (iyfsty0(0) = 0 Or (iyfsty0(0) = iyfstx2(0) + 2 And iyfstx(0) = iyfstx2(0)) Or (iyfsty0(0) = iyfstx2(0) + 2 And iyfsty0(0) = iyfsty(0))) And (iyfsty0(imaxhei) = 0 Or (iyfstx(imaxhei) > iMdlft And iyfsty(imaxhei) >= iMdrgh - 2)) Then
            j5 = 0
            ' A one-pixel first run with a one-column gap before the second run is dropped. Row 0
            ' becomes a single run that starts where the second run started.
            If iyfsty0(0) = iyfstx2(0) + 2 And iyfstx(0) = iyfstx2(0) Then
                iyfstx(0) = iyfsty0(0)
                iyfstx2(0) = 0 : iyfsty0(0) = 0
            ElseIf iyfsty0(0) = iyfstx2(0) + 2 And iyfsty0(0) = iyfsty(0) Then
                iyfsty(0) = iyfstx2(0)
                iyfstx2(0) = 0
                iyfsty0(0) = 0
            End If

            iLeftCol = 0 : iRghtCol = 0
            isFind = True
            blll6 = False
            iyFirst = 0 : yiLast = 0
            ' The bound is a Double, and the Integer counter converts it with round-half-to-even.
            ' With imaxhei = 9, the limit 4.5 becomes 4, so rows 9 down to 4 are searched.
            For i7Last = imaxhei To imaxhei * 0.5 Step -1
                If iyfsty0(i7Last) > 0 Then
                    yiLast = i7Last : Exit For
                End If
            Next
            ' The count starts at 1 and the loop includes row 0, so yiFirst is one more than the
            ' number of rows sharing row 0's right edge.
            yiFirst = 1
            For i11 = 0 To imaxhei
                If iyfsty(i11) = iyfsty(0) Then
                    yiFirst += 1
                End If
            Next
            ' When more than half the rows end at the same column as row 0, the O/Q/U/0 rules are
            ' skipped. The row-0 rewrite above still stays in force.
            If yiFirst > imaxhei * 0.5 Then GoTo Label4
            heng7 = False
            ' No second run in the lower half means no closed bowl, so O/Q/U/0 are ruled out.
            If yiLast = 0 Or yiLast < imaxhei * 0.5 + 1 Then
                isFind = False
            Else
                For i = 1 To imaxhei
                    If iyFirst > 0 And iyFirst > imaxhei * 0.3 + 1 Then
                        isFind = False : Exit For
                    End If
                    If iMdrgh - iMdlft >= 8 And iyfsty0(i) = 0 And iyfsty(i) >= iMdrgh And iyfstx(i) <= iMdlft And i >= imaxhei * 0.3 Then
                        iRghtCol = 0
                        isFind = False : Exit For
                    End If
                    If iyFirst > 0 And i > iyFirst And i < yiLast - 3 And iyfsty0(i) = 0 Then
                        isFind = False : Exit For
                    End If
                    If iyFirst > 0 And iyfsty0(i) = 0 And iyfsty0(i - 1) > 0 And iyfsty(i) < iyfsty0(i - 1) - 1 Then
                        isFind = False : Exit For
                    End If
                    If iyFirst > 0 And i > iyFirst And i < yiLast And iyfsty0(i) > 0 AndAlso iyfstx2(i) >= iyfsty0(i - 1) - 1 Then
                        isFind = False : Exit For
                    End If

                    ' The left stroke is followed while each row starts at or left of the one
                    ' above and the rows stay contiguous. The first two-run row must overlap the
                    ' row above, or the shape is not a closed loop.
                    If iyfstx(i) <= iyfstx(i - 1) And j5 = 0 And i = iLeftCol + 1 Then
                        iLeftCol = i
                        If iyfsty0(i) > 0 And iyFirst = 0 Then
                            If iyfstx2(i) < iyfstx(i - 1) - 1 Or iyfstx(i) > iyfsty(i - 1) + 1 Then
                                isFind = False : Exit For
                            End If
                            iyFirst = i
                        End If
                    Else
                        If i < imaxhei And iyfstx(i) >= iMdlft + iwid * 0.5 Then
                            Exit For
                        End If

                        If iyfstx(i) >= iMdlft And iyfstx(i) >= iyfstx(i - 1) And j5 > 0 And i = iRghtCol + 1 Then
                            iRghtCol = i
                        End If
                    End If

                    ' The first row coded 3 that starts on the left boundary switches the tracking
                    ' from the left stroke to the right stroke.
                    If sdat(UBound(sdat), i) = 3 And iyfstx(i) = iMdlft AndAlso j5 = 0 Then
                        j5 = i
                        iRghtCol = i
                    End If
                Next i
            End If

            ' The right-side tracking reaching the last row means the outline closes at the
            ' bottom.
            If isFind And iRghtCol = imaxhei Then
                ' Leaving here with an empty result rejects the glyph outright. A shape with
                ' full-width first and last rows and a narrower row 1 is not handed to the
                ' secondary recogniser.
                If iyfsty(0) = iMdrgh And iyfsty(0) > iyfsty(1) And iyfsty(imaxhei) = iMdrgh And iyfsty(imaxhei - 1) < iMdrgh Then
                    GoTo cewai
                End If
                ' A last row that starts past mid-width, or right edges that grow toward the
                ' bottom, or a bottom row at the right boundary, reads as the tail of a Q.
                If iyfstx(imaxhei) > iMdlft + iwid * 0.5 + 1 Or iyfsty(imaxhei) > iyfsty(imaxhei - 1) Or iyfsty(imaxhei - 1) > iyfsty(imaxhei - 2) Or iyfsty(imaxhei) = iMdrgh Then
                    just7 = "Q"
                    GoTo cewai
                End If
                If heng7 Then
                    just7 = "Q"
                    GoTo cewai
                End If
                If iyfsty(0) = iMdrgh And iyfsty(1) < iMdrgh And iyfstx(0) = iMdlft And iyfsty0(0) = 0 Then
                    just7 = "U"
                ElseIf iyfsty0(imaxhei - 2) > 0 And iyfstx2(imaxhei - 2) > iyfstx2(imaxhei - 1) And iyfstx2(imaxhei - 2) > iyfstx2(imaxhei - 3) Then
                    just7 = "Q"
                Else
                    just7 = "0" ' 给0
                End If
                GoTo cewai
            End If

            ' A closed lower part followed by a later one-run row, below the last two-run row, is
            ' treated as a tail. ilx 2 or 3 still keeps it a zero.
            If iRghtCol > imaxhei * 0.5 And iyfstx(imaxhei) >= iMdlft + iwid * 0.5 - 1 Then
                For ll6 = yiLast + 1 To imaxhei
                    If iyfsty0(ll6) = 0 Then
                        blll6 = True : Exit For
                    End If
                Next
                If blll6 = True Then
                    If ilx = 2 Or ilx = 3 Then
                        just7 = "0"
                        GoTo cewai
                    End If
                    just7 = "Q"
                    GoTo cewai
                End If
            End If
        End If
Label4:
        If (just7 = "" And arrlx.Length = 1 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfstx(imaxhei) > iMdlft + 1 And iyfsty(imaxhei) < iMdrgh - 1) AndAlso (arrlx(0) = 0 And iyfsty(1) > iMdlft And iyfsty(1) < iMdrgh) Then
            just7 = "W"
            GoTo cewai
        End If

        ' This needs two to six segments and a last row that does not start on the left boundary.
        If just7 = "" And UBound(arrlx) >= 1 And UBound(arrlx) <= 5 And iyfstx(imaxhei) > iMdlft Then
            bf = True
            ' Both bounds round to whole rows. With imaxhei = 10, this checks only row 4. With
            ' imaxhei = 20, it checks rows 7 to 9.
            For i = imaxhei * 0.3 + 1 To imaxhei * 0.5 - 1
                If sdat(UBound(sdat), i) >= 6 Then
                    If iyfsty0(i + 1) = 0 Then Exit For
                    If iyfsty0(i) - iyfstx2(i) < iyfsty0(i + 1) - iyfstx2(i + 1) Then
                        bf = False
                        Exit For
                    End If
                End If
            Next
            If arrlx.Length = 3 And (iMdrgh - iMdlft <= 8) Then
                If arrlx(0) = 6 And arrlx(1) = 0 And arrlx(2) = 3 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfsty(imaxhei) < iMdrgh Then
                    just7 = "W"
                    GoTo cewai
                End If

                If arrlx(0) = 3 And arrlx(1) = 6 And arrlx(2) = 3 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfsty(imaxhei) < iMdrgh Then
                    just7 = "W"
                    GoTo cewai
                End If
            End If
            If imaxhei <= 10 And arrlx.Length = 2 AndAlso (arrlx(0) = 6 And arrlx(1) = 3) Then
                just7 = "W"
                GoTo cewai
            End If
            ' This counts how many rows upward keep the same right edge as row imaxhei - 1, with
            ' the same sdat cell value just left of that edge. The count starts at 1 for that row
            ' itself. With imaxhei = 20, a run of 8 or more rows cancels W.
            ix8 = iyfsty(imaxhei - 1)
            i88 = 1
            If bf = True And ix8 < iMdrgh - 1 Then
                For i86 = imaxhei - 1 To 1 Step -1
                    ' This guards the column index ix8 - iMdlft - 1 against going below zero.
                    If ix8 - iMdlft - 1 >= 0 Then
                        If iyfsty(i86) = ix8 And sdat(ix8 - iMdlft - 1, i86) = sdat(ix8 - iMdlft - 1, i86 + 1) Then
                            i88 += 1
                        Else
                            Exit For
                        End If
                    Else
                        Exit For
                    End If
                Next
                If i88 >= imaxhei * 0.4 Then bf = False
            End If
            If bf = True Then
                If iyfstx2(0) - iyfstx(0) <= iyfstx2(1) - iyfstx(1) Then
                    ' Rows 0 to 3 are read here, and row imaxhei - 3 below, so this block assumes
                    ' at least four rows.
                    If iyfstx2(0) - iyfstx(3) <= iyfstx2(1) - iyfstx(3) Then
                        If arrlx(0) < 6 Then
                            If iyfsty(0) - iyfsty0(0) > (iyfstx2(0) - iyfstx(0)) * 3 Then
                                bf = False
                            End If
                        End If
                    End If
                End If
            End If
            If bf = True Then
                For i = 1 To imaxhei - 1
                    If iyfstx(i) > iyfstx(i - 1) + 2 Then
                        bf = False : Exit For
                    Else
                        If i > imaxhei * 0.5 Then
                            If iyfsty(i) > iyfsty(0) Then
                                bf = False : Exit For
                            End If
                        End If
                    End If
                Next
            End If
            If bf = True Then
                If iyfsty(1) < iyfsty(0) - 3 Then
                    bf = False
                End If
            End If
            If bf = True Then
                If iyfstx(0) > iyfstx(1) And iyfstx(0) > iyfstx(2) Then
                    If iyfstx(0) > iMdlft And iyfstx(1) > iMdlft And iyfstx(2) > iMdlft Then
                        bf = False
                    End If
                End If
            End If
            If bf = True Then
                If arrlx.Length = 3 Then
                    If arrlx(1) = 7 And arrhei(1) >= imaxhei - 2 Then
                        i771 = 0
                        For i1 = 3 To imaxhei - 2
                            If iyfstx(i1) = iyfstx(i1 - 1) And iyfstx2(i1) = iyfstx2(i1 - 1) And iyfsty(i1) = iyfsty(i1 - 1) And iyfsty0(i1) = iyfsty0(i1 - 1) Then
                                i771 += 1
                            Else
                                Exit For
                            End If
                        Next
                        If i771 >= imaxhei - 5 Then
                            bf = False
                        End If
                    ElseIf arrlx(1) >= 6 And imaxhei > 12 Then
                        If arrhei(1) >= imaxhei - 2 Then
                            bf = False
                        End If
                    End If
                End If
            End If
            ' This applies even after bf is false. A last row that is wider to the right than each
            ' of the three rows above it is never a W.
            If iyfsty(imaxhei) > iyfsty(imaxhei - 1) Then
                If iyfsty(imaxhei) > iyfsty(imaxhei - 2) Then
                    If iyfsty(imaxhei) > iyfsty(imaxhei - 3) Then
                        bf = False
                    End If
                End If
            End If
            If bf = True Then
                If arrlx.Length >= 4 Then
                    If arrlx(0) = 3 And arrlx(1) = 6 And arrlx(2) = 3 And arrlx(3) = 6 Then
                        ' These segment layouts reject the glyph. They do not fall through to
                        ' other rules.
                        GoTo cewai
                    End If
                    If arrlx(1) >= 8 Or arrlx(2) >= 8 Then
                        GoTo cewai
                    End If
                End If

                If iyfstx(0) = iMdlft And iyfstx(imaxhei - 1) = iMdlft And iyfsty(0) > iyfsty(imaxhei) And iyfsty(imaxhei - 1) > iyfsty(imaxhei) Then
                    GoTo cewai
                End If
                If arrlx(0) = 6 And arrlx(1) > 6 And arrlx(UBound(arrlx)) >= 3 Then
                    If iyfsty(imaxhei) - iyfsty0(imaxhei) <= iyfstx2(imaxhei) - iyfstx(imaxhei) + 2 And iyfsty(imaxhei - 2) < iMdrgh And iyfsty(imaxhei - 3) < iMdrgh Then
                        just7 = "W"
                    End If
                ElseIf arrlx(0) = 3 And arrlx(1) >= 6 And arrlx(UBound(arrlx)) = 3 Then
                    If sdat(UBound(sdat), 1) < 6 And sdat(UBound(sdat), 2) < 6 And sdat(UBound(sdat), 3) < 6 Then
                        GoTo cewai
                    End If
                    ' This reads the last entry of sdat's first column and compares it with the
                    ' row count.
                    If sdat(0, UBound(sdat, 2)) >= imaxhei - 1 Then
                        GoTo cewai
                    End If
                    just7 = "W"
                ElseIf UBound(arrlx) = 3 And arrlx(0) = 6 And arrlx(UBound(arrlx)) = 3 Then
                    If arrhei(0) > imaxhei * 0.3 And arrhei(3) > imaxhei * 0.3 Then
                        just7 = "W"
                    End If
                ElseIf UBound(arrlx) = 1 And arrlx(0) = 6 And arrlx(UBound(arrlx)) = 3 Then
                    If iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfstx(imaxhei) > iMdlft + 1 And iyfsty(imaxhei) < iMdrgh - 1 Then
                        just7 = "W"
                    End If
                Else
                    If arrlx.Length = 4 Then
                        If arrlx(0) <= 3 And arrlx(1) = 6 And arrlx(2) = 0 And arrlx(3) = 3 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfstx(imaxhei) > iMdlft And iyfsty(imaxhei) < iMdrgh Then
                            just7 = "W"
                            GoTo cewai
                        End If
                    ElseIf arrlx.Length = 5 Then
                        If arrlx(0) < 3 And arrlx(1) = 6 And arrlx(2) = 3 And arrlx(3) < 3 And arrlx(4) = 3 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh And iyfstx(imaxhei) > iMdlft And iyfsty(imaxhei) < iMdrgh Then
                            just7 = "W"
                            GoTo cewai
                        End If
                    ElseIf arrlx.Length = 3 AndAlso (arrhei(0) > arrhei(1) * 2 And arrhei(2) > arrhei(1) * 2 And arrlx(0) = 6 And arrlx(1) = 0 And arrlx(2) = 3 And iyfstx(0) < iyfstx(imaxhei) And iyfsty(0) > iyfsty(imaxhei)) Then
                        just7 = "W"
                        GoTo cewai
                    End If
                End If
            End If
        End If

        If just7 = "" Then
            If iyfsty0(0) = 0 And iyfsty0(imaxhei) = 0 Then
                If iyfstx(0) > iMdlft + 2 Then
                    If iyfsty(0) < iMdrgh Or (iyfsty(0) = iMdrgh And iyfsty(imaxhei) = iMdrgh) Then
                        ' The top bar must be narrow. With iwid = 20, it may be at most 7.5, so at
                        ' most 7 pixels wide.
                        If iyfsty(0) - iyfstx(0) + 1 <= iwid * 0.3 + 1.5 Then
                            jjj1 = -1
                            jjj2 = 0
                            isFind = True
                            For i1 = 1 To imaxhei - 1
                                If sdat(UBound(sdat), i1) >= 6 Then
                                    isFind = False : Exit For
                                End If
                                If iyfsty0(i1) > 0 Then
                                    If (iyfsty(i1) = iyfsty(0) Or iyfsty(i1) = iyfsty(1)) And iyfstx(i1) < iyfstx(0) Then
                                        ' GoTo kkkk skips the remaining checks for this row. Any
                                        ' two-run row must end where row 0 or row 1 ends and start
                                        ' left of row 0, or the 4 is rejected.
                                        jjj1 = i1 : GoTo kkkk
                                    Else
                                        isFind = False : Exit For
                                    End If
                                End If
                                ' jjj2 marks the first one-run row after the split that reaches
                                ' past row 0's right edge: the crossbar. The crossbar must be at
                                ' least twice as wide as row 1.
                                If iyfsty(i1) >= iyfsty(0) And iyfstx(i1) < iyfstx(0) And jjj1 > 0 And jjj2 = 0 Then
                                    If iyfsty(i1) - iyfstx(i1) < (iyfsty(1) - iyfstx(1)) * 2 Then
                                        isFind = False : Exit For
                                    End If
                                    jjj2 = i1
                                ElseIf iyfsty(i1) <> iyfsty(0) Then
                                    ' These empty branches accept the row as it is. Only a row
                                    ' matching none of them ends the scan.
                                    If iyfstx(i1) = iyfstx(0) And iyfsty(i1) <= iyfsty(0) + 1 Then

                                    ElseIf iyfsty(i1) > iyfsty(0) And iyfstx(i1) < iyfstx(0) Then

                                    ElseIf (i1 - jjj2 > 2) And (iyfsty(i1) > iyfsty(0) - 2) And (iyfstx(i1) < iyfstx(0) + 2) Then

                                    Else
                                        isFind = False : Exit For
                                    End If
                                End If
kkkk:
                            Next
                            If isFind = True Then
                                If jjj1 >= 0 Then
                                    If jjj2 > 0 Then
                                        just7 = "4"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        If just7 = "" Then
            If iyfstx(imaxhei) > iMdlft Then
                dLeftFirst = 0 : dRghtFirst = 0 : dLeftLast = 0 : dRghtLast = 0
                bbb = True
                For i1 = 1 To imaxhei
                    ' The rows are expected as two-run, one-run, two-run, one-run, recorded in
                    ' dLeftFirst, dRghtFirst, dLeftLast, dRghtLast. An S needs all four to be
                    ' non-zero.
                    If iyfsty0(i1) > 0 And dLeftFirst = 0 And dRghtFirst = 0 Then
                        dLeftFirst = i1
                    ElseIf iyfsty0(i1) > 0 And dLeftFirst > 0 And dRghtFirst = 0 Then
                        dLeftFirst = i1
                    ElseIf iyfsty0(i1) > 0 And dRghtFirst > 0 And dLeftLast = 0 And i1 = dRghtFirst + 1 Then
                        ' When the second two-run block overlaps the one-run row just before it,
                        ' the loop ends early, and the last marks stay zero.
                        If (iyfstx(i1) >= iyfstx(dRghtFirst) - 1 And iyfstx(i1) <= iyfsty(dRghtFirst) + 1) Or (iyfstx2(i1) >= iyfstx(dRghtFirst) - 1 And iyfstx2(i1) <= iyfsty(dRghtFirst) + 1) Then
                            Exit For
                        End If
                        dLeftLast = i1
                    ElseIf iyfsty0(i1) > 0 And dRghtFirst > 0 And dLeftLast > 0 And dRghtLast = 0 Then
                        dLeftLast = i1
                    ElseIf iyfsty0(i1) = 0 And dLeftFirst > 0 And dLeftLast = 0 And dRghtFirst = 0 And i1 = dLeftFirst + 1 Then
                        If (iyfsty0(dLeftFirst) >= iyfstx(i1) - 1 And iyfsty0(dLeftFirst) <= iyfsty(i1) - 1) Or (iyfsty(dLeftFirst) >= iyfstx(i1) - 1 And iyfsty(dLeftFirst) <= iyfsty(i1) + 1) Then
                            Exit For
                        End If
                        dRghtFirst = i1
                    ElseIf iyfsty0(i1) = 0 And dLeftFirst > 0 And dLeftLast = 0 And dRghtFirst > 0 Then
                        dRghtFirst = i1
                    ElseIf iyfsty0(i1) = 0 And dLeftLast > 0 And dRghtLast = 0 Then
                        dRghtLast = i1
                    End If

                    ' In the upper half, a one-run row that starts more than a column past the end
                    ' of the previous row's first run breaks the S curve.
                    If i1 > 1 And i1 < imaxhei * 0.5 Then
                        If iyfsty0(i1) = 0 And iyfsty0(i1 - 1) > 0 Then
                            If iyfstx(i1) > iyfstx2(i1 - 1) + 1 Then
                                bbb = False
                                Exit For
                            End If
                        End If
                    End If
                Next

                ' A two-run last row can close the final part if it stays within the row above.
                If dRghtLast = 0 And iyfsty0(imaxhei) > 0 Then
                    If iyfstx2(imaxhei) >= iyfstx(imaxhei - 1) And iyfsty(imaxhei) <= iyfsty(imaxhei - 1) Then
                        dRghtLast = imaxhei
                    End If
                End If
                If bbb = True Then
                    If (dLeftFirst > 0 And dRghtFirst > 0 And dLeftLast > 0 And dRghtLast > 0) Then
                        just7 = "S"
                    End If
                End If
            End If
        End If

        If just7 = "" Then
            If iyfsty0(0) = 0 Then
                If iyfsty0(imaxhei) = 0 Then
                    bxx = True
                    If arrlx.Length > 4 AndAlso (arrlx(0) = 0 And arrlx(1) = 3 And arrlx(2) = 0 And arrlx(3) = 3 And arrlx(4) < 3) Then
                        bxx = False
                    End If

                    If bxx = True Then
                        nLefLast = 0 : nRghtFirst = 0 : nRhtCol = 0
                        nLeftLast = 0
                        nLefCol = 0
                        For i1 = 1 To imaxhei
                            If iyfstx(i1) <= iyfstx(0) And (nLefLast = 0 Or nLefLast = i1 - 1) Then
                                If iyfsty0(i1) = 0 Then
                                    ' The allowed left-stroke width depends on the glyph width.
                                    ' iwid = 20 allows under 6 pixels, and iwid = 30 allows under
                                    ' 14.
                                    If iyfstx(i1) <= iyfstx(0) + 1 And ((iwid < 26 And iyfsty(i1) - iyfstx(i1) < iwid * 0.3) Or (iwid >= 26 And iyfsty(i1) - iyfstx(i1) < iwid * 0.5 - 1)) Then
                                        ' The top bar must be at least twice as wide as the left
                                        ' stroke, or the scan stops.
                                        If iyfsty(0) - iyfstx(0) < (iyfsty(i1) - iyfstx(i1)) * 2 Then
                                            Exit For
                                        End If
                                        nLefLast = i1
                                        ' nLeftLast records only whether the left stroke began
                                        ' above mid-height. Without it, no 5 is returned.
                                        If i1 < imaxhei * 0.5 - 1 Then nLeftLast = 1
                                        nLefCol = nLefCol + 1
                                    End If
                                ElseIf iyfstx2(i1) <= iyfstx(0) + 1 And ((iwid < 26 And iyfstx2(i1) - iyfstx(i1) < iwid * 0.3) Or (iwid >= 26 And iyfstx2(i1) - iyfstx(i1) < iwid * 0.5 - 1)) Then
                                    nLefLast = i1
                                End If
                            ElseIf iyfstx(i1) <= iyfstx(0) And nRghtFirst > 0 Then
                                nRhtCol = nRhtCol + 1
                            ElseIf iyfstx(i1) > iyfstx(0) And nRghtFirst = 0 Then
                                nRghtFirst = nRghtFirst + 1
                            End If

                            If i1 > 1 And i1 < imaxhei * 0.5 Then
                                If iyfsty0(i1) = 0 And iyfsty0(i1 - 1) > 0 Then
                                    If iyfstx(i1) > iyfstx2(i1 - 1) + 1 Then
                                        bxx = False
                                        Exit For
                                    End If
                                End If
                            End If
                        Next i1
                        If bxx And nLeftLast > 0 And nLefLast > 0 And nRghtFirst > 0 And nRhtCol > 0 Then
                            just7 = "5"
                        End If
                    End If
                End If
            End If
        End If

        If just7 = "" Then
            If iyfsty0(0) = 0 Or iyfsty(0) - iyfsty0(0) <= 1 Then
                If iyfstx(0) > iMdlft Then
                    If iyfstx(imaxhei) > iMdlft Then
                        ires1 = iyfsty(0)
                        i11 = 0
                        If iyfsty(0) - iyfsty0(0) <= 1 Then
                            ires1 = iyfstx2(0)
                        End If
                        ichalst = 0 : ichafst = -1
                        iFind9 = False : iFind7 = False : iFind6 = False
                        ' iErr1 = 1000 means no stroke width has been measured yet. It then holds
                        ' the narrowest one-run width seen on the left stroke.
                        iErr1 = 1000 : iren = 0 : iys3 = 1

                        For i1 = 1 To imaxhei
                            If sdat(UBound(sdat), i1) >= 6 Then
                                Exit For
                            End If
                            If iyfsty0(i1) = 0 Then
                                If iyfsty(i1) < iMdlft + (iMdrgh - iMdlft) * 0.5 - 1 Then
                                    i11 = i11 + 1
                                End If
                            End If
                            If iyfsty(i1) = iyfsty(0) Then
                                iys3 = iys3 + 1
                            End If

                            If iyfsty0(i1) = 0 And iErr1 < 1000 Then
                                ' Before 80% of the height, a row more than twice the narrowest
                                ' width plus one ends the C/G scan.
                                If i1 < imaxhei * 0.8 And iyfsty(i1) - iyfstx(i1) > iErr1 * 2 + 1 Then
                                    Exit For
                                End If
                            End If

                            If iyfsty0(i1) > 0 Then
                                If iyfstx2(i1) - iyfstx(i1) > iErr1 * 2 + 1 Then
                                    Exit For
                                End If
                                If iren > 0 And iyfsty0(i1 - 1) = 0 Then
                                    If (iyfsty0(i1) > iyfstx(i1 - 1) And iyfsty0(i1) <= iyfsty(i1 - 1)) Or (iyfsty(i1) > iyfstx(i1 - 1) And iyfsty(i1) <= iyfsty0(i1 - 1)) Then
                                        Exit For
                                    End If
                                ElseIf iren > 0 And iyfsty0(i1 - 1) > 0 Then
                                    If iyfstx2(i1) >= iyfsty0(i1 - 1) - 1 And iyfstx2(i1) <= iyfsty(i1 - 1) + 1 And iyfsty0(i1) >= iyfsty0(i1 - 1) - 1 And iyfsty0(i1) <= iyfsty(i1 - 1) + 1 Then
                                        Exit For
                                    End If
                                End If
                            End If
                            If iren = 0 Then
                                If iyfsty0(i1) > 0 Then
                                    iren = 1
                                End If
                            End If
                            ' Between 40% and 60% of the height, a one-run row reaching back to
                            ' the top row's right edge rules out an open C shape.
                            If i1 > imaxhei * 0.4 - 1 Then
                                If i1 < imaxhei * 0.6 Then
                                    If iyfsty0(i1) = 0 Then
                                        If iyfsty(i1) >= ires1 - 1 Then
                                            iFind7 = False : Exit For
                                        End If
                                    End If
                                End If
                            End If

                            If iyfstx(i1) <= iyfstx(0) And iyfstx(i1) > iMdlft And i1 = ichalst + 1 Then
                                ichalst = ichalst + 1
                                If iyfsty0(i1) = 0 Then
                                    If iyfsty(i1) < iyfstx(0) Then
                                        iFind7 = True
                                    End If
                                End If
                                If iyfsty0(i1) = 0 Then
                                    If iyfsty(i1) - iyfstx(i1) + 1 < iErr1 Then
                                        iErr1 = iyfsty(i1) - iyfstx(i1) + 1
                                    End If
                                End If
                            ElseIf iyfstx(i1) = iMdlft And ichafst = -1 Then
                                ichafst = i1
                                If iyfsty0(i1) = 0 Then
                                    If iyfsty(i1) < iyfstx(0) Then
                                        iFind7 = True
                                    Else
                                        If iyfsty(i1) < iyfstx(1) + 1 Then
                                            iFind7 = True
                                        End If
                                    End If
                                End If
                                If iyfsty0(i1) = 0 Then
                                    If iyfsty(i1) - iyfstx(i1) + 1 < iErr1 Then
                                        iErr1 = iyfsty(i1) - iyfstx(i1) + 1
                                    End If
                                End If
                            Else
                                If Not (iyfstx(i1) <= iyfstx(0) And iyfstx(i1) >= iMdlft And i1 = ichafst + 1) Then
                                    Exit For
                                End If
                                ichafst = ichafst + 1
                                If iyfsty0(i1) = 0 Then
                                    If iyfsty(i1) - iyfstx(i1) + 1 < iErr1 Then
                                        iErr1 = iyfsty(i1) - iyfstx(i1) + 1
                                    End If
                                End If
                                If i1 < imaxhei - 2 Then
                                    If iyfsty0(i1) = 0 Then
                                        If iyfsty(i1) <= iyfstx(0) Then
                                            iFind7 = True
                                        Else
                                            If iyfsty(i1) < iyfstx(1) + 1 Then
                                                iFind7 = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            If iyfsty0(i1) > 0 Then
                                If iyfsty0(i1) <= iMdlft + iwid * 0.5 Then
                                    iFind6 = True
                                End If
                            End If

                            ' A G needs, in the lower half, a second run whose start column has
                            ' empty cells in the row below, both at that column and one column to
                            ' its left.
                            If Not iFind9 AndAlso (iyfsty0(i1) > 0 And i1 >= imaxhei * 0.5 - 1 And (iyfsty(i1) - iyfsty0(i1) + 1 >= iErr1 + 1 Or iyfsty(i1) - iyfsty0(i1) + 1 >= 2)) AndAlso (iyfstx2(i1) <= iyfstx2(i1 - 1) + 1 And iyfsty0(i1) < iMdrgh And sdat(iyfsty0(i1) - iMdlft, i1 + 1) = 0 And sdat(iyfsty0(i1) - iMdlft - 1, i1 + 1) = 0) Then
                                iFind9 = True
                            End If
                        Next
                        ' iys3 counts row 0 as well. Most rows sharing the top's right edge, with
                        ' no short row on the left, rule out C and G.
                        If iFind7 = True And (iys3 < imaxhei * 0.7 Or i11 > 0) Then
                            If ichafst >= imaxhei - 1 And Not iFind9 And Not iFind6 Then
                                inum = 1
                                ' inum stays 1 only when every segment code is below 3. In that
                                ' case a glyph whose top and bottom rows both reach the right
                                ' boundary reads as "(" rather than C.
                                For i1 = 0 To arrlx.Length - 1
                                    If arrlx(i1) >= 3 Then inum = 0 : Exit For
                                Next
                                If inum = 1 And iyfsty(0) = iMdrgh And iyfsty(imaxhei) = iMdrgh Then
                                    just7 = "("
                                    GoTo cewai
                                End If
                                just7 = "C" : GoTo cewai
                            End If
                            If iFind9 And (ichafst >= imaxhei - 2 Or ichalst >= imaxhei - 2) Then
                                just7 = "G"
                                GoTo cewai
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' A last row that is a single pixel on the left boundary is ignored from here on. imaxhei
        ' is ByVal, so the change stays inside this call, but it does shift the row limit for
        ' every later rule and for shibieChrn2.
        If iyfstx(imaxhei) = iyfsty(imaxhei) Then
            If iyfstx(imaxhei) = iMdlft Then
                imaxhei = imaxhei - 1
            End If
        End If

        If just7 = "" Then
            If iyfsty0(imaxhei) = 0 And iyfstx(imaxhei) <= iMdlft + 1 Then
                ' The bottom bar may fall short of the right boundary by 2 columns up to 50 rows,
                ' and by 3 above that.
                If (iyfsty(imaxhei) >= iMdrgh - 2 And imaxhei <= 50) Or (iyfsty(imaxhei) >= iMdrgh - 3 And imaxhei > 50) Then
                    yizhong = 0
                    iyiF = 0
                    iyic = 0
                    iLeftLast = 0
                    iRghtLast = 0
                    bb2 = True
                    iFir = -1

                    For i = 1 To imaxhei - 1
                        ' If no middle stroke has appeared by half height, the 2/Z scan stops.
                        If i >= imaxhei * 0.5 And yizhong = 0 Then
                            Exit For
                        End If

                        If i > 1 And iFir > 0 And iyfsty0(i) = 0 And iyfstx(i) <= iMdlft + 1 And i < imaxhei * 0.5 Then
                            bb2 = False : Exit For
                        End If
                        If i > 1 And iFir > 0 And iyfsty0(i) = 0 And iyfstx(i) <= iMdlft + 1 And iyfsty(i) >= iMdrgh - 1 And iyfstx(i + 1) >= iMdrgh - 1 Then
                            bb2 = False : Exit For
                        End If
                        If sdat(UBound(sdat), i) >= 6 Then
                            bb2 = False : Exit For
                        End If
                        If i > 1 And i < imaxhei * 0.5 AndAlso (iyfsty0(i - 1) > 0 And iyfsty0(i) = 0 And iyfstx(i) >= iyfstx(i - 1) And iyfstx(i) <= iyfstx(i - 1) + 1 And iyfsty(i) >= iyfsty(i - 1) - 1 And iyfsty(i) <= iyfsty(i - 1) + 1) Then
                            bb2 = False : Exit For
                        End If
                        If iFir > 0 And i <= imaxhei * 0.5 + 1 And iyfsty0(i) = 0 AndAlso (iyfstx(i) < iyfstx(i - 1) - 1 And iyfstx(i) < iyfstx(i + 1) - 1) Then
                            bb2 = False : Exit For
                        End If

                        If yizhong = 0 Then
                            ' yizhong is the first row reaching past mid-width: the start of the
                            ' diagonal. iyiF is its width, which later diagonal rows may exceed by
                            ' at most 2.
                            If iyfsty0(i) = 0 And iyfstx(i) > iMdlft + iwid * 0.5 Then
                                iyiF = iyfsty(i) - iyfstx(i) + 1
                                yizhong = i
                            ElseIf iyfsty0(i) > 0 And iyfsty0(i) > iMdlft + iwid * 0.5 - 1 Then
                                iyiF = iyfsty(i) - iyfsty0(i) + 1
                                yizhong = i
                                iFir = i
                            End If
                        ElseIf i > yizhong And yizhong > 0 Then
                            If iyic = 0 Then iyic = i

                            ix34 = iyfstx(i - 1)
                            If iyfsty0(i - 1) > 0 Then
                                ix34 = iyfsty0(i - 1)
                            End If

                            ix8 = iyfstx(i)
                            If iyfsty0(i) = 0 Then
                                If iyfsty0(i) > 0 Then ix34 = iyfsty0(i)
                                ' A row much wider than the diagonal ends the scan. Before 80% of
                                ' the height, it also rules out 2 and Z.
                                If iyfsty(i) - ix8 > iyiF + 2 Then
                                    If i < imaxhei * 0.8 - 1 Then
                                        bb2 = False
                                    End If
                                    Exit For
                                End If
                                If iyfsty(i) >= iyfsty(yizhong) Then
                                    iLeftLast = iLeftLast + 1
                                Else
                                    iRghtLast = iRghtLast + 1
                                End If
                            ElseIf iyfsty0(i) > 0 Then
                                If iFir = -1 And i < imaxhei * 0.5 Then
                                    iFir = i
                                End If

                                ' Between 50% and 70% of the height, a two-run row is allowed only
                                ' if it is one pixel wide and followed by a one-run row.
                                If i >= imaxhei * 0.5 And i < imaxhei * 0.7 - 1 Then
                                    If iyfsty0(i + 1) = 0 And iyfstx(i) = iyfstx2(i) Then
                                        Continue For
                                    End If
                                    bb2 = False : Exit For
                                End If
                                If iyfsty0(i - 1) = 0 Then
                                    If i > 2 AndAlso iyfsty0(i - 2) > 0 AndAlso (iyfstx(i - 1) >= iyfstx(i - 2) - 1 And iyfstx(i - 1) <= iyfstx2(i - 2) + 1 And iyfsty(i - 1) >= iyfsty0(i - 2) - 1 And iyfsty(i - 1) <= iyfsty(i - 2) + 1) Then
                                        bb2 = False : Exit For
                                    End If
                                    If (iyfstx(i) >= iyfstx(i - 1) - 1 And iyfstx(i) <= iyfsty(i - 1)) Or (iyfstx2(i) >= iyfstx(i - 1) - 1 And iyfstx2(i) <= iyfsty(i - 1)) Then
                                        iRghtLast = iRghtLast + 1
                                        Continue For
                                    End If
                                    bb2 = False : Exit For
                                End If
                                If (iyfstx(i) >= iyfstx(i - 1) - 1 And iyfstx(i) <= iyfsty0(i - 1)) Or (iyfstx2(i) >= iyfstx(i - 1) - 1 And iyfstx2(i) <= iyfsty0(i - 1)) Then
                                    If iyfsty(i) >= iyfsty(yizhong) And i < imaxhei * 0.5 Then
                                        iLeftLast = iLeftLast + 1
                                    Else
                                        iRghtLast = iRghtLast + 1
                                    End If
                                Else
                                    bb2 = False : Exit For
                                End If
                            End If
                        End If
                    Next i

                    If bb2 = True Then
                        ' After the loop, i is the row where Exit For stopped. If the loop ran to
                        ' the end, i is imaxhei, one past the loop's upper bound, as a Visual
                        ' Basic For counter ends at limit plus step.
                        yizhong2 = iyfstx(i - 1)
                        If iyfsty0(i) > 0 Then
                            yizhong2 = iyfstx2(i - 1)
                        End If
                        If iyfstx(imaxhei) <= yizhong2 + 1 And ((iyfsty(imaxhei) >= iMdrgh - 2 And imaxhei <= 50) Or (iyfsty(imaxhei) >= iMdrgh - 3 And imaxhei > 50)) Then
                            ' A left hook (iLeftLast), an sdat code of 3 on row 1, or an early
                            ' two-run row point to 2. Otherwise Z is chosen from the diagonal or
                            ' the top-bar geometry.
                            If iLeftLast > 1 Or sdat(UBound(sdat), 1) = 3 Or (iFir > 0 And iFir < imaxhei * 0.4) Then
                                If (iyfstx(0) = iyfstx(1) Or iyfstx(0) = iyfstx2(1)) And iyfsty(0) >= iyfsty(1) And iyfsty0(0) = 0 And iyfsty0(1) > 0 Then
                                    If (iyfstx(0) > iyfstx(1) And iyfsty(0) < iyfsty(1)) Or (iyfstx(0) > iyfstx(2) And iyfsty(0) <= iyfsty(2)) Then
                                        just7 = "2"
                                    ElseIf iyfstx(1) <= iyfstx(0) And iyfsty0(1) > 0 And iyfsty(0) = iyfsty(1) And iyfsty(0) = iyfsty(2) And iyfsty(0) = iyfsty(3) Then
                                        just7 = "2"
                                    ElseIf iFir >= 0 AndAlso (iyfsty(iFir + 1) > iyfsty(iFir) And iyfsty(iFir + 2) > iyfsty(iFir)) Then
                                        just7 = "2"
                                    Else
                                        just7 = "Z"
                                    End If
                                ElseIf iyfsty0(0) = 0 And iyfsty0(1) = iyfsty(1) And iyfsty(1) < iyfsty(0) Then
                                    just7 = "Z"
                                ElseIf iyfsty0(0) = 0 And iyfsty0(1) > 0 And iyfstx(1) >= iyfstx(1) - 1 And iyfsty(1) <= iyfsty(0) And iyfsty(2) < iyfsty(0) And imaxhei > 11 Then
                                    just7 = "Z"
                                Else
                                    just7 = "2"
                                End If
                            ElseIf iRghtLast > 1 Then
                                just7 = "Z"
                            ElseIf iFir < 0 Then
                                If (iyfstx(0) < iyfstx(1) - 2 And iyfsty(0) >= iMdrgh - 1 And iyfsty(0) >= iyfsty(imaxhei) - 1 And iyfsty(imaxhei) > iyfsty(imaxhei - 1) + 2) And iyfstx(imaxhei) = iMdlft Then
                                    just7 = "Z"
                                ElseIf (iyfstx(0) < iyfstx(2) - 2 And iyfsty(0) >= iMdrgh - 1 And iyfsty(0) >= iyfsty(imaxhei) - 1 And iyfsty(imaxhei) > iyfsty(imaxhei - 2) + 2) And iyfstx(imaxhei) = iMdlft Then
                                    just7 = "Z"
                                End If
                            End If
                            ' A 2 or Z whose rows 0 to imaxhei - 3 all start on the left boundary
                            ' is rejected without the secondary recogniser.
                            If just7 <> "" Then
                                bb2 = False
                                For i56 = 0 To imaxhei - 3
                                    If iyfstx(i56) > iMdlft Then
                                        bb2 = True : Exit For
                                    End If
                                Next
                                If Not bb2 Then
                                    just7 = ""
                                    GoTo cewai
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        If just7 = "" Then
            If (iyfsty0(0) = 0 Or iyfsty0(0) = iyfstx(imaxhei)) And iyfsty0(imaxhei) = 0 Then
                imcr5 = 0
                imcr6 = 0
                imcr7 = 0
                imcr2 = 0
                iXstart1 = 1000
                imcr4 = 0
                bgou2 = False
                imcr = 1
                LianchaZeroCo = 0
                iysinp = 0

                ' This scans the upper half until the first two-run row. iysinp counts rows
                ' squeezed against the left boundary. bgou2 marks a hook where a thick left row
                ' narrows sharply, and the main scan then starts after it.
                For i1 = 1 To imaxhei * 0.5 - 1
                    If iyfsty0(i1) > 0 Then Exit For
                    If iyfsty(i1) <= iMdlft + 1 And iyfsty0(i1) <= iyfsty0(i1 - 1) Then
                        iysinp = iysinp + 1
                    End If
                    If iyfstx(i1 - 1) < iMdlft + 2 And iycol(i1 - 1) >= iycol(i1) * 2 And iyfsty(i1) >= iyfsty(i1) - 1 And iyfstx(i1) <= iyfsty(i1 - 1) + 1 Then
                        imcr5 = i1 : bgou2 = True : imcr = i1 + 1 : Exit For
                    End If
                Next i1
                iLeftSame = 0
                For i1 = 1 To imaxhei - 1
                    If iyfstx(i1) = iyfstx(0) Then iLeftSame = iLeftSame + 1
                Next

                ' When most rows share row 0's left edge, the value 3 disables the "3" rule below,
                ' which needs iysinp of at most 1.
                If iLeftSame > imaxhei * 0.6 Then
                    iysinp = 3
                End If

                If iysinp <= 1 Then
                    ' The rows are expected as two-run, one-run, two-run, one-run, recorded in
                    ' imcr5, imcr6, imcr7, imcr2. The leftmost one-run row in the middle block,
                    ' iXstart1 at row imcr4, is the waist.
                    For i1 = imcr To imaxhei
                        If iyfsty0(i1) > 0 And imcr5 = 0 And imcr6 = 0 Then
                            imcr5 = i1 : LianchaZeroCo = i1
                        ElseIf iyfsty0(i1) > 0 And imcr5 > 0 And imcr6 = 0 And iyfstx2(i1) < iyfsty0(i1 - 1) And iyfsty0(i1) > iyfstx2(i1 - 1) Then
                            imcr5 = i1
                        ElseIf iyfsty0(i1) > 0 And imcr6 > 0 And imcr7 = 0 And i1 = imcr6 + 1 Then
                            If (iyfstx(i1) >= iyfstx(imcr6) - 1 And iyfstx(i1) <= iyfsty(imcr6) + 1) Or (iyfstx2(i1) >= iyfstx(imcr6) - 1 And iyfstx2(i1) <= iyfsty(imcr6) + 1) Then
                                Exit For
                            End If
                            imcr7 = i1
                        ElseIf iyfsty0(i1) > 0 And imcr6 > 0 And imcr7 > 0 And imcr2 = 0 Then
                            imcr7 = i1
                        ElseIf iyfsty0(i1) = 0 And imcr5 > 0 And imcr7 = 0 And imcr6 = 0 And i1 = imcr5 + 1 Then
                            If Not bgou2 And ((iyfstx(imcr5) >= iyfstx(i1) - 1 And iyfstx(imcr5) <= iyfsty(i1) + 1) Or (iyfstx2(imcr5) >= iyfstx(i1) - 1 And iyfsty(imcr5) <= iyfsty(i1))) Then
                                Exit For
                            End If
                            i18 = 0 : iSt2 = 0
                            ' The gap columns lie between the previous row's first-run end and
                            ' this row's start. If every one of them has ink in rows LianchaZeroCo
                            ' to i1 - 1, the parts are joined and the scan stops.
                            For i18 = iyfstx2(i1 - 1) + 1 To iyfstx(i1) - 1
                                bb1 = True
                                For j9 = LianchaZeroCo To i1 - 1
                                    If sdat(i18 - iMdlft, j9) > 0 Then bb1 = False : Exit For
                                Next
                                If bb1 = False Then
                                    iSt2 = iSt2 + 1
                                End If
                            Next
                            If iSt2 > 0 And iSt2 = iyfstx(i1) - iyfstx2(i1 - 1) - 1 Then
                                Exit For
                            End If
                            imcr6 = i1
                        ElseIf iyfsty0(i1) = 0 And imcr5 > 0 And imcr7 = 0 And imcr6 > 0 Then
                            imcr6 = i1
                            If iyfsty0(i1 - 1) = 0 And iyfstx(i1 - 1) < iXstart1 Then
                                iXstart1 = iyfstx(i1 - 1)
                                imcr4 = i1
                            End If
                            If iyfstx(i1) < iXstart1 Then
                                iXstart1 = iyfstx(i1)
                                imcr4 = i1
                            End If
                        ElseIf iyfsty0(i1) = 0 And imcr7 > 0 And imcr2 = 0 Then
                            imcr2 = i1
                        End If
                    Next i1
                    If imcr2 = 0 And iyfsty0(imaxhei) > 0 Then
                        If iyfstx2(imaxhei) >= iyfstx(imaxhei - 1) And iyfsty(imaxhei) <= iyfsty(imaxhei - 1) Then
                            imcr2 = imaxhei
                        End If
                    End If
                    ' A waist on the left boundary is moved one column in, so the check below
                    ' reads column offset 0 instead of -1.
                    If iXstart1 = iMdlft Then
                        iXstart1 = iXstart1 + 1
                    End If
                    If imcr5 > 0 And imcr6 > 0 And imcr7 > 0 And imcr2 > 0 And iXstart1 < iMdrgh - 1 And iXstart1 - 1 - iMdlft >= 0 Then
                        ' The cells just left of the waist, one row above and one below it, must
                        ' be empty. That is the middle notch of a 3.
                        If sdat(iXstart1 - 1 - iMdlft, imcr4 - 1) = 0 And sdat(iXstart1 - 1 - iMdlft, imcr4 + 1) = 0 Then
                            just7 = "3"
                        End If
                    ElseIf imcr6 = imaxhei And iXstart1 < iMdrgh - 1 And iyfstx(imaxhei) <= iMdlft + 2 Then
                        just7 = "3"
                    ElseIf imcr5 > 0 And iyfstx(0) < iMdrgh - 1 And iyfsty(0) >= iMdrgh - 2 And iyfsty0(0) = 0 Then
                        ' This is a fallback 3 for a top bar reaching the right side. Above imcr5,
                        ' the rows must stay right of iMdlft + 3, and the rows past 30% of the
                        ' height must be contiguous.
                        bjjdf = True
                        iSt1 = 0
                        For i1 = 1 To imcr5 - 1
                            If iyfstx(i1) <= iMdlft + 3 Then
                                bjjdf = False : Exit For
                            End If
                            If iyfsty0(i1) = 0 And iyfstx(i1) >= iMdrgh - 1 Then
                                Continue For
                            End If
                            If i1 > imaxhei * 0.3 And iyfstx(0) < iMdrgh - 1 And iyfsty(0) >= iMdrgh - 1 And iyfsty0(0) = 0 Then
                                If iSt1 > 0 And Not (iSt1 = i1 - 1) Then
                                    bjjdf = False : Exit For
                                End If
                                iSt1 = i1
                            ElseIf iyfsty0(i1) > 0 Then
                                bjjdf = False : Exit For
                            End If
                        Next
                        If iSt1 = 0 Then
                            bjjdf = False
                        End If
                        If bjjdf = True Then
                            just7 = "3"
                        End If
                    End If
                End If
            End If
        End If

        If just7 = "" And arrlx.Length = 1 Then
            iyd1 = 0
            iyd2 = 0
            For i1 = 1 To imaxhei
                ' iyd1 is the last row that narrows from both sides. iyd2 is the last row that
                ' widens on both sides. A narrowing after widening, or a widening first, cancels
                ' the X.
                If iyfstx(i1) > iyfstx(i1 - 1) And iyfsty(i1) < iyfsty(i1 - 1) Then
                    If iyd2 > 0 Then
                        iyd1 = 0
                        Exit For
                    End If
                    iyd1 = i1
                ElseIf iyfstx(i1) < iyfstx(i1 - 1) And iyfsty(i1) > iyfsty(i1 - 1) Then
                    If iyd1 = 0 Then
                        iyd2 = 0
                        Exit For
                    End If
                    iyd2 = i1
                End If
            Next
            ' An X needs the narrowing to continue past row 1 and the widening to run through the
            ' last row.
            If iyd1 > 1 And iyd2 = imaxhei Then
                just7 = "X"
            End If
        End If

        If just7 = "" Then
            ' This is reached only when no rule matched and no rule jumped to cewai with an empty
            ' result.
            just7 = shibieChrn2(ilx, sdat, imaxhei, arrlx, arrfst, arrhei)
        End If
cewai:
    End Function


End Module
