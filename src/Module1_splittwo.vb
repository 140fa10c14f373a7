Option Strict Off
Option Explicit On
Partial Module Module1

    ''' <summary>
    ''' Shared window into tmpchr that persists between calls. Each successful split advances
    ''' iMdlft.
    ''' </summary>
    Private iycol() As Integer
    Private iMdlft As Integer
    Private iMdtop As Integer
    Private iMdrgh As Integer
    Private iMdbot As Integer
    Private tmpchr(,) As Integer

    ''' <summary>
    ''' Splits the leftmost glyph off sdat. The first index is the column. The last slot of the
    ''' second index holds the column's score, and slots 0 and UBound-1 are its first and last pixel
    ''' cells. On a split, the module fields iMdlft, iMdrgh, iMdtop and iMdbot are moved onto the
    ''' remainder.
    ''' </summary>
    Private Function splittwo(ByVal sdat(,) As Integer, ByVal ilx As Integer, ByVal iPrebot As Integer, ByVal iPretop As Integer, ByVal imaxhei As Integer, ByVal iavgwid As Integer, ByVal txtcon As System.Windows.Forms.RichTextBox, Optional ByVal ifglx As Integer = 0) As Tretdat
        'ifglx==0  gua liang sui de guang,ilx <= 1
        Dim idzwid As Integer, j As Integer
        Dim ifndmidx(), ifndwid() As Integer
        Dim min As Integer, mina As Integer, imin As Integer, i As Integer, ifgnohei As Integer
        Dim minb As Integer
        Dim minc As Integer, istar As Integer, jmaxb As Integer, jmaxp As Integer
        Dim ifgfck As Integer, splitsave As Integer, iendx As Integer
        Dim Pntstr As String
        Dim retdat As New Tretdat
        Dim imaxspc As Integer
        Dim imindv3 As Integer
        Dim jpre As Integer
        Dim ifstspcn As Integer, ifndshang As Integer, ispcst As Integer
        Dim istfck As Integer, iminfc As Integer
        Dim isgetstr As String
        Dim ififlaqgljzi As Boolean

        ' Nothing is returned as-is when sdat is Nothing, so callers must test for it.
        retdat = Nothing
        If sdat Is Nothing Then
            Return retdat
        End If

        Pntstr = ""

        ' Whole-image recognition comes first. "W" and "M" are returned without splitting, and
        ' numeric results are cleared so later tests treat them as unrecognised.
        Pntstr = shibiepdN(ilx, sdat)
        If Pntstr = "W" Or Pntstr = "M" Then
            retdat.sgetstr = Pntstr
            retdat.arrdat = Nothing
            splittwo = retdat
            Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
            Exit Function
        End If
        If IsNumeric(Pntstr) Then
            Pntstr = ""
        End If

        istar = 0
        ' Integer assignment rounds. For example, a height of 20 gives a score limit of 7, and
        ' iavgwid=7 gives minb = 4.2-1, which becomes 3.
        min = (iPrebot - iPretop) * 0.3 + 1
        minb = iavgwid * 0.6 - 1
        minc = iavgwid * 2 + 1
        ' With ifglx 0, iavgwid=10, ilx 0 and no whole-image result, minc = 10+5+5 = 20. With
        ' iavgwid=15 it is 31.
        If ifglx = 0 Then
            minc = iavgwid + 5
            If ilx <= 1 And Pntstr = "" Then
                minc = minc + 5
                If iavgwid >= 15 Then                                                     'add at 2012/5/29
                    minc = minc + 6
                End If
            End If
        Else
            minc = iavgwid * 1.5
        End If
        ' For ilx 4 with iavgwid=12, minb=10 and minc=22. minc is then held at least 3 columns
        ' inside the window width.
        If ilx = 4 Then
            minb = (iavgwid - 1)
            If iavgwid > 10 Then                                            'add at 2012/4/30
                minb = minb - 1
            End If
            minc = iavgwid * 1.6 + 3
            If minc >= iMdrgh - iMdlft - 1 Then
                minc = iMdrgh - iMdlft - 3
            End If
            min = min + 1
        ElseIf ilx = 2 Or ilx = 3 Then
            minb = iavgwid - 3
        ElseIf ilx <= 1 And iavgwid <= 5 And Pntstr = "" Then
            minb = iavgwid
        End If
        imaxspc = minc
        ReDim ifndmidx(0), ifndwid(0)
        imin = 0
        ' Leading columns of score 1 with empty top and bottom cells are counted, up to minb. A
        ' run longer than 3 is cut at its last column, so five such columns give istar=4.
        If sdat(0, UBound(sdat, 2)) = 1 And sdat(0, 0) = 0 And sdat(0, UBound(sdat, 2) - 1) = 0 Then
            imin = 1
            For i = 1 To minb
                If sdat(i, UBound(sdat, 2)) = 1 And sdat(i - 1, UBound(sdat, 2)) = 1 Then
                    imin = imin + 1
                Else
                    Exit For
                End If
            Next
            If imin > 3 Then
                istar = imin - 1
                GoTo gotomarki
            End If
        End If
        mina = -1
        jmaxp = 0
        ifgnohei = 0
        ' Keeps the scan inside the column range.
        If minc > UBound(sdat, 1) - 1 Then
            minc = UBound(sdat, 1) - 1
        End If
        For i = minb To minc
            If i >= UBound(sdat, 1) - 1 Then
                Exit For
            End If
            ' For wider glyphs, the first empty column is taken as the cut at once.
            If iavgwid > 6 And sdat(i, UBound(sdat, 2)) = 0 Then
                istar = i
                min = 0
                Exit For
            End If
            ' ifndwid and ifndmidx are parallel lists of candidate columns and their issamepnt
            ' codes, always resized together. A lower score restarts them, an equal score appends,
            ' and a score one higher appends only while there are fewer than 3 candidates and the
            ' first is within column 4.
            If sdat(i, UBound(sdat, 2)) < min Then                                           'xiao yu   diyande==0   de bukending  mou xie you xian
                If sdat(i, UBound(sdat, 2)) = 0 And i >= minb * 2 And ifndwid.Length > 0 Then
                    Exit For
                End If
                ' The scan stops early, and ifgnohei keeps this column for the retry after
                ' recognition.
                If ilx <= 1 And iavgwid < 15 And i >= iavgwid * 1.5 + 1 And ifndwid.Length > 1 And ifndwid(ifndwid.Length - 1) >= iavgwid - 1 Then
                    If i >= minc - 1 Then
                        Exit For
                    End If
                    ifgnohei = i
                    Exit For
                ElseIf ilx <= 1 And iavgwid <= 11 And i <= minc - 3 And sdat(i, UBound(sdat, 2)) = 1 And sdat(i, 0) = 0 And sdat(i, UBound(sdat, 2) - 1) = 0 Then
                    idzwid = 0
                    For j = 1 To UBound(sdat, 2) - 1
                        If sdat(i, j) = 1 Then
                            idzwid = j
                            Exit For
                        End If
                    Next
                    ' Guards the i-2 and i+2 reads.
                    If i - 2 >= 0 And i + 2 < UBound(sdat, 1) Then
                        If sdat(i - 1, idzwid) = 1 And sdat(i - 2, idzwid) = 1 And sdat(i, UBound(sdat, 2)) >= sdat(i + 1, UBound(sdat, 2)) And sdat(i + 1, idzwid) = 1 And sdat(i + 2, idzwid) = 1 Then
                            ' Jumping to the label acts as a continue.
                            GoTo gotonixwidsm
                        End If
                    End If
                End If
                ' Once column minc is empty, columns near the end of the range are not recorded.
                If i >= minc - 3 And sdat(minc, UBound(sdat, 2)) = 0 Then
                    GoTo gotonixwidsm
                End If

                If ifndmidx.Length > 0 And i > iavgwid + 2 And i >= iPrebot - iPretop And iPrebot - iPretop > 5 Then
                    If ifndwid(0) > 0 Then
                        Exit For
                    End If
                End If
                ReDim ifndmidx(0), ifndwid(0)
                ' Column i-1 is recorded ahead of i when its score is lower. AndAlso keeps i-1
                ' from being read at column 0.
                If i > 0 AndAlso (i >= iavgwid And sdat(i, UBound(sdat, 2)) > sdat(i - 1, UBound(sdat, 2))) Then

                    ifndmidx(0) = issamepnt(sdat, i - 1)
                    ifndwid(0) = i - 1
                    ReDim Preserve ifndmidx(0 To ifndmidx.Length), ifndwid(0 To ifndwid.Length)
                End If
                ifndmidx(ifndmidx.Length - 1) = issamepnt(sdat, i)
                ifndwid(ifndwid.Length - 1) = i
                ' A code above 100 in the first 5 columns stays recorded but moves neither min nor
                ' istar.
                If ifndmidx(0) > 100 And i < 5 Then

                    GoTo gotonixwidsm
                End If
                ' mina and jmaxp keep the first candidate column and its code for the ilx 4 check
                ' below.
                If mina = -1 Then
                    mina = i
                    jmaxp = ifndmidx(0)
                End If
                min = sdat(i, UBound(sdat, 2))
                istar = i
            ElseIf sdat(i, UBound(sdat, 2)) = min And ifndwid(0) > 0 Then
                ReDim Preserve ifndmidx(0 To ifndmidx.Length), ifndwid(0 To ifndwid.Length)

                ifndmidx(ifndmidx.Length - 1) = issamepnt(sdat, i)
                ifndwid(ifndwid.Length - 1) = i
                istar = i
            ElseIf iavgwid >= 6 And sdat(i, UBound(sdat, 2)) = min + 1 And ifndwid.Length < 3 And ifndwid(0) > 0 And ifndwid(0) <= 4 Then
                ReDim Preserve ifndmidx(0 To ifndmidx.Length), ifndwid(0 To ifndwid.Length)

                ifndmidx(ifndmidx.Length - 1) = issamepnt(sdat, i)
                ifndwid(ifndwid.Length - 1) = i
                istar = i
            End If
gotonixwidsm:
        Next i
        If (ilx = 2 Or ilx = 3 Or ilx = 8) And ifndmidx.Length = 1 Then
            If ifndmidx(0) = "20" And ifndwid(0) >= minc - 4 Then
                istar = minb
                GoTo gotomarki
            End If
        End If
        ' More than 3 consecutive candidates sharing the first code keeps the whole-image result
        ' unsplit.
        If ilx <= 1 And Pntstr <> "" Then
            If ifndwid.Length > 3 Then
                ififlaqgljzi = True
                For i = 1 To ifndwid.Length - 1
                    If ifndwid(i) = ifndwid(i - 1) + 1 And ifndmidx(i) = ifndmidx(0) Then
                    Else
                        ififlaqgljzi = False
                        Exit For
                    End If
                Next
                If ififlaqgljzi Then
                    retdat.sgetstr = Pntstr
                    retdat.arrdat = Nothing
                    splittwo = retdat
                    Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
                    Exit Function
                End If
            End If
        End If
        If ilx = 4 Then
            If ifndwid.Length = 1 And mina <> -1 Then
                If ifndmidx(0) = 23 Or (istar >= minc - 1 And jmaxp <> 23) Then
                    istar = mina
                    GoTo gotomarki
                End If
            End If
        End If
        If ifndwid.Length > 5 And iavgwid > 10 Then
            If ifndmidx(0) = 110 And ifndmidx(ifndmidx.Length - 1) = 110 And ifndwid(1) = ifndwid(0) + 1 And ifndwid(2) = ifndwid(1) + 1 And ifndwid(ifndwid.Length - 1) = ifndwid(ifndwid.Length - 2) + 1 And ifndwid(ifndwid.Length - 1) < iMdrgh - iMdlft + 1 - 3 Then
                retdat.sgetstr = Pntstr
                retdat.arrdat = Nothing
                splittwo = retdat
                Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
                Exit Function
            End If
        End If
        ' For ilx 2 or 3, a cut at the right edge falls through to the checks below. Other kinds
        ' return the whole-image result.
        If (ilx = 2 Or ilx = 3) And istar >= iMdrgh - iMdlft - 1 And Pntstr <> "" Then

        ElseIf istar >= iMdrgh - iMdlft - 1 And Pntstr <> "" Then
            If ifndwid.Length >= 3 And (ilx = 2 Or ilx = 3) Then
                j = ifndwid(ifndwid.Length - 1)
                jpre = ifndwid.Length - 1
                If min = 1 And sdat(j, UBound(sdat, 2) - 1) = 0 And sdat(j, 0) = 0 And sdat(j - 1, UBound(sdat, 2) - 1) = 0 And sdat(j - 1, 0) = 0 And ifndmidx(jpre) = ifndmidx(jpre - 1) And ifndmidx(jpre) = ifndmidx(jpre - 2) And ifndmidx(jpre) = ifndmidx(jpre - 3) Then   'add at 2012/4/11
                    retdat.sgetstr = Pntstr + "-"
                Else
                    retdat.sgetstr = Pntstr
                End If
            Else
                retdat.sgetstr = Pntstr
            End If
            retdat.arrdat = Nothing
            splittwo = retdat
            Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
            Exit Function
        End If
        ' No useful cut was found, so the search goes up to 15 columns past minc, stopping at the
        ' last column.
        If (istar = 0 Or istar = minb) And iavgwid > 15 And min >= 5 Then
            For i = minc + 1 To minc + 15
                If i > UBound(sdat, 1) Then
                    Exit For
                End If
                If sdat(i, UBound(sdat, 2)) = 0 Then
                    istar = i
                    min = 0
                    Exit For
                End If
                If sdat(i, UBound(sdat, 2)) < min Then
                    ReDim ifndmidx(0), ifndwid(0)
                    ifndmidx(0) = issamepnt(sdat, i)
                    ifndwid(0) = i
                    min = sdat(i, UBound(sdat, 2))
                    istar = i
                End If
            Next
        ElseIf iavgwid > 10 And min >= 5 And ifndwid.Length = 1 And ilx <= 1 Then
            If ifndmidx(0) > 100 Then
                For i = minc + 1 To minc + 10
                    If i > UBound(sdat, 1) Then
                        Exit For
                    End If
                    If sdat(i, UBound(sdat, 2)) <= 1 Then
                        istar = i
                        min = 0
                        GoTo gotomarki
                    End If
                Next
            End If
        End If
        istfck = 0
        iminfc = 0
        If Pntstr = "" And ifndwid.Length > 0 And ilx <= 1 And UBound(sdat, 1) >= istar + 1 Then
            If istar > 0 And istar < 5 And sdat(istar + 1, UBound(sdat, 2)) <= 2 Then         ''add at 2012/11/9
                istar = istar + 1
                GoTo gotomarki
            End If
        End If
        For jmaxb = 0 To ifndwid.Length - 1
            ' A jump of more than 5 columns between candidates, landing beyond 1.5 glyph widths,
            ' cuts at the earlier candidate.
            If jmaxb > 0 And Pntstr = "" And ilx <= 1 AndAlso ((ifndwid(jmaxb - 1) < ifndwid(jmaxb) - 5) And (ifndwid(jmaxb) >= iavgwid * 1.5 + 1)) Then         ''add at 2012/10/30
                istar = ifndwid(jmaxb - 1)
                GoTo gotomarki
            End If
            If ifndmidx(jmaxb) > 100 Then
                ifgfck = 0

                For jmaxp = jmaxb + 1 To ifndwid.Length - 1
                    If ifndmidx(jmaxp) > 100 And ifndwid(jmaxp) = ifndwid(jmaxp - 1) + 1 Then
                        ifgfck = ifgfck + 1
                    ElseIf ifgfck > 1 And ifndmidx(jmaxp) = 11 Then
                        istar = ifndwid(jmaxp)
                        GoTo gotomarki
                    End If
                Next
                ' AndAlso keeps the jmaxb+3 reads inside the lists.
                If jmaxb < ifndwid.Length - 3 AndAlso (ilx > 1 And min = 1 And sdat(ifndwid(jmaxb), UBound(sdat, 2) - 1) = 0 And sdat(ifndwid(jmaxb), 0) = 0 And sdat(ifndwid(jmaxb + 1), UBound(sdat, 2) - 1) = 0 And sdat(ifndwid(jmaxb + 1), 0) = 0 And ifndmidx(jmaxb) = ifndmidx(jmaxb + 1) And ifndmidx(jmaxb) = ifndmidx(jmaxb + 2) And ifndmidx(jmaxb) = ifndmidx(jmaxb + 3)) AndAlso _
                    sdat(ifndwid(jmaxb) - 1, UBound(sdat, 2)) < 3 Then          ''add at 2012/5/7
                    istar = ifndwid(jmaxb) - 1
                    Exit For
                End If
                If jmaxb < ifndwid.Length - 1 Then
                    ' The code minus 100 is used as a row index, so 107 reads row 7 of the next
                    ' column.
                    imindv3 = ifndmidx(jmaxb) - 100
                    If sdat(ifndwid(jmaxb) + 1, imindv3) = 0 And (ifndwid(jmaxb) > iavgwid * 0.5 + 1) Then
                        istar = ifndwid(jmaxb)
                        Exit For
                    ElseIf ifndwid(jmaxb) = ifndwid(jmaxb + 1) - 1 And ifndmidx(jmaxb + 1) = 13 And sdat(ifndwid(jmaxb), UBound(sdat, 2)) = sdat(ifndwid(jmaxb) + 1, UBound(sdat, 2)) Then
                        istar = ifndwid(jmaxb) - 1
                        Exit For
                    End If
                End If
                If ifndwid(jmaxb) > (iavgwid * 0.5 + 1) And ifndwid(jmaxb) < (iavgwid * 1.5 - 1) And ilx <> 4 Then
                    istar = ifndwid(jmaxb)
                    GoTo gotomarki
                End If
            ElseIf ifndmidx(jmaxb) = 11 And ifndwid(jmaxb) >= 2 Then
                ' When either of the two columns before has a score of at least the line height,
                ' istar is left unchanged.
                If sdat(ifndwid(jmaxb) - 1, UBound(sdat, 2)) >= iPrebot - iPretop Or sdat(ifndwid(jmaxb) - 2, UBound(sdat, 2)) >= iPrebot - iPretop Then
                Else
                    If ilx <= 1 And ifndwid(jmaxb) <= UBound(sdat, 1) - 1 Then
                        If ifndwid(0) >= iavgwid - 1 And (sdat(ifndwid(jmaxb) + 1, UBound(sdat, 2)) >= iPrebot - iPretop Or sdat(ifndwid(jmaxb) + 2, UBound(sdat, 2)) >= iPrebot - iPretop) Then
                            istar = ifndwid(0)
                            GoTo gotomarki
                        End If
                    Else
                        If jmaxb > 1 Then
                            If ifndwid(jmaxb - 1) >= iavgwid - 1 And (sdat(ifndwid(jmaxb) + 1, UBound(sdat, 2)) >= iPrebot - iPretop Or sdat(ifndwid(jmaxb) + 2, UBound(sdat, 2)) >= iPrebot - iPretop) Then
                                istar = ifndwid(jmaxb - 1)
                                GoTo gotomarki
                            End If
                        End If
                    End If
                End If
            ElseIf ifndmidx(jmaxb) = 12 And ifndwid(jmaxb) >= 2 Then
                ifstspcn = 0
                ifndshang = -1
                ' Counts columns to the left sharing this score. It stops at the first different
                ' score and keeps that column only when its score reaches the line height.
                For ispcst = ifndwid(jmaxb) - 1 To 0 Step -1
                    If sdat(ispcst, UBound(sdat, 2)) = sdat(ifndwid(jmaxb), UBound(sdat, 2)) Then
                        ifstspcn = ifstspcn + 1
                    Else
                        If sdat(ispcst, UBound(sdat, 2)) < iPrebot - iPretop Then
                            Exit For
                        End If
                        ifndshang = ispcst
                        Exit For
                    End If
                Next
                If ifndshang >= 0 And ifstspcn > 3 Then
                    istar = ifndwid(jmaxb)
                    Exit For
                End If
                If ifndwid(jmaxb) >= minb + 2 And minb > 3 Then           'add at 2012/3/20
                    istar = ifndwid(jmaxb)
                    Exit For
                End If
                If ifndwid(jmaxb) > minb + 2 And minb <= 3 Then     'add at 2012/3/20
                    istar = ifndwid(jmaxb)
                    Exit For
                End If
            ElseIf ifndmidx(jmaxb) = 30 Then
                istfck = istfck + 1
            ElseIf ifndmidx(jmaxb) >= 20 And ifndmidx(jmaxb) < 30 Then
                iminfc = iminfc + 1
            End If
        Next jmaxb
        ' When every candidate has code 30, the scan walks left from the first candidate. The
        ' leftmost column under the threshold with a code above 100 wins, because later matches
        ' overwrite istar.
        If istfck > 0 And istfck = ifndwid.Length Then
            min = imaxspc
            For jmaxp = ifndwid(0) - 1 To minb + 1 Step -1
                ' A height of 20 gives 21*0.4+2 = 10.4, which converts to 10.
                If sdat(jmaxp, UBound(sdat, 2)) < (iPrebot - iPretop + 1) * 0.4 + 2 Then         'undercorrect
                    min = sdat(jmaxp, UBound(sdat, 2))
                    If issamepnt(sdat, jmaxp) > 100 Then
                        istar = jmaxp
                    End If
                End If
            Next jmaxp
        Else
            If istar < iavgwid - 2 And min > 1 And ilx <= 1 And Pntstr <> "" Then
                retdat.sgetstr = Pntstr
                retdat.arrdat = Nothing
                splittwo = retdat
                Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
                Exit Function
            End If
            If iavgwid < 10 And istar < iavgwid And min > 1 And ilx <= 1 And Pntstr = "V" Then
                retdat.sgetstr = Pntstr
                retdat.arrdat = Nothing
                splittwo = retdat
                Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
                Exit Function
            End If
            If iminfc > 0 And iminfc = ifndwid.Length Then
                If ilx <= 1 And Pntstr <> "" Then
                    retdat.sgetstr = Pntstr
                    retdat.arrdat = Nothing
                    splittwo = retdat
                    Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
                    Exit Function
                End If
                If ilx <= 1 And Pntstr = "" And istar >= iavgwid * 1.5 - 1 Then
                    ' The cut goes at the candidate before the first break in consecutive columns,
                    ' counted from the right. It moves one column left unless that candidate's
                    ' code is 21.
                    For jmaxp = ifndwid.Length - 1 To 1 Step -1
                        If ifndwid(jmaxp) <> ifndwid(jmaxp - 1) + 1 Then
                            istar = ifndwid(jmaxp - 1)
                            If ifndmidx(jmaxp - 1) <> 21 Then
                                GoTo gotomarki
                            End If
                            istar = ifndwid(jmaxp - 1) - 1
                            GoTo gotomarki
                        End If
                    Next jmaxp
                    min = imaxspc
                    For jmaxp = istar - 1 To minb + 1 Step -1
                        If sdat(jmaxp, UBound(sdat, 2)) < (iPrebot - iPretop + 1) * 0.4 + 2 Then         'undercorrect
                            min = sdat(jmaxp, UBound(sdat, 2))
                            If issamepnt(sdat, jmaxp) > 100 Then
                                istar = jmaxp
                            End If
                        End If
                    Next jmaxp
                End If
            ElseIf ifndwid(ifndwid.Length - 1) > ifndwid(0) + 1 And ifndwid(ifndwid.Length - 1) >= iMdrgh - iMdlft - 1 Then
                If ifndwid(ifndwid.Length - 1) > iavgwid * 1.5 + 1 And ifndwid(ifndwid.Length - 2) >= iavgwid - 3 Then        ''add at 2011-12-24
                    istar = ifndwid(ifndwid.Length - 2)
                End If
                If istar >= iMdrgh - iMdlft - 1 - 2 And ifndwid.Length > 2 And iavgwid < 8 Then        ''add at 2013/4/26
                    If ifndwid(ifndwid.Length - 3) >= iavgwid Then
                        istar = ifndwid(ifndwid.Length - 3)
                        If istar >= iMdrgh - iMdlft - 1 - 3 And ifndwid.Length > 4 Then
                            If ifndwid(ifndwid.Length - 4) >= iavgwid Then
                                istar = ifndwid(ifndwid.Length - 4)
                            End If
                        End If
                    End If
                End If
            ElseIf ilx <= 1 And iminfc > 1 And iminfc = ifndwid.Length - 1 Then         ''add at 2012/5/8
                If ifndwid(0) >= iavgwid - 1 And ifndmidx(0) = 11 Then
                    istar = ifndwid(0)
                End If
            End If
        End If

gotomarki:
        ' iendx keeps the full right edge while iMdrgh is narrowed for trial cuts. Every path past
        ' this point restores iMdrgh from iendx.
        iendx = iMdrgh
        ' Column istar is the cut and is left out of the character. For example, iMdlft=40 and
        ' istar=8 give a character over columns 40..47, ichwid=9, and the next iMdlft is 49, so
        ' the cut column is skipped.
        iMdrgh = iMdlft + istar - 1
        sdat = fenjiechr(tmpchr, iPrebot, iPretop, iMdlft, iMdrgh)
        ' justpnt is tried first. shibiepdN on the cut image is used only when justpnt gives
        ' nothing.
        isgetstr = justpnt(imaxhei, UBound(iycol, 1) - 1, iMdrgh, iMdlft)
        If isgetstr = "" Then
            isgetstr = shibiepdN(ilx, sdat)
        End If
        ' Second try at the column remembered when the scan stopped early.
        If isgetstr = "" And ifgnohei > 0 Then
            istar = ifgnohei
            iMdrgh = iMdlft + istar - 1
            sdat = fenjiechr(tmpchr, iPrebot, iPretop, iMdlft, iMdrgh)
            isgetstr = shibiepdN(ilx, sdat)
        End If
        ' When the cut is wide and unrecognised, earlier candidate columns are tried. splitsave
        ' keeps the first cut so it can be restored if they fail too.
        If ifndwid.Length > 0 And isgetstr = "" And istar >= iavgwid + 2 Then
            If istar > ifndwid(0) Then
                splitsave = istar
                istar = ifndwid(0)
                If ifndwid.Length > 1 Then
                    If ifndwid(1) = ifndwid(0) + 1 And ifndwid(0) < 5 Then
                        istar = ifndwid(1)
                    ElseIf ifndwid.Length > 4 Then
                        If ifndwid(4) > ifndwid(3) + 1 And ifndwid(3) = ifndwid(2) + 1 And ifndwid(2) = ifndwid(1) + 1 And ifndwid(1) = ifndwid(0) + 1 Then
                            istar = ifndwid(3)
                        ElseIf ifndwid(3) > ifndwid(2) + 1 And ifndwid(2) = ifndwid(1) + 1 And ifndwid(1) = ifndwid(0) + 1 Then
                            If ifndwid(0) >= (iendx - iMdlft + 1) * 0.5 - 1 Then
                                istar = ifndwid(0)
                            Else
                                istar = ifndwid(2)
                            End If
                        End If
                    ElseIf ifndwid.Length > 3 Then
                        If ifndwid(3) > ifndwid(2) + 1 And ifndwid(2) = ifndwid(1) + 1 And ifndwid(1) = ifndwid(0) + 1 Then
                            istar = ifndwid(2)
                        End If
                    End If
                End If
                ' If the retry fell below half a glyph while the first cut was wider than a glyph,
                ' take the rightmost candidate before splitsave that is followed by a gap in the
                ' candidate columns.
                If splitsave > iavgwid And istar <= iavgwid * 0.5 + 1 Then
                    For jmaxb = ifndwid.Length - 2 To 1 Step -1
                        If ifndwid(jmaxb) < splitsave And ifndwid(jmaxb) < ifndwid(jmaxb + 1) - 1 Then
                            istar = ifndwid(jmaxb)
                            Exit For
                        End If
                    Next jmaxb
                End If
                iMdrgh = iMdlft + istar - 1
                sdat = fenjiechr(tmpchr, iPrebot, iPretop, iMdlft, iMdrgh)
                isgetstr = shibiepdN(ilx, sdat)
                If isgetstr = "" Then
                    istar = splitsave
                    iMdrgh = iMdlft + istar - 1
                    If ifndwid.Length > 0 And istar >= iavgwid * 2 - 1 Then
                        min = imaxspc
                        sdat = fenjiechr(tmpchr, iPrebot, iPretop, iMdlft, iMdrgh)
                        For jmaxp = istar - 3 To minb + 1 Step -1
                            If sdat(jmaxp, UBound(sdat, 2)) < (iPrebot - iPretop + 1) * 0.4 + 2 Then
                                min = sdat(jmaxp, UBound(sdat, 2))
                                If issamepnt(sdat, jmaxp) > 100 Then
                                    istar = jmaxp
                                    iMdrgh = iMdlft + istar - 1
                                    sdat = fenjiechr(tmpchr, iPrebot, iPretop, iMdlft, iMdrgh)
                                    isgetstr = shibiepdN(ilx, sdat)
                                    Exit For
                                End If
                            End If
                        Next jmaxp
                    End If
                End If
            ElseIf ifndwid.Length > 0 And isgetstr = "" And istar >= iavgwid * 2 - 1 Then
                min = imaxspc
                For jmaxp = istar - 3 To minb + 1 Step -1
                    ' Threshold example: a height of 20 gives 21*0.2+1 = 5.2, which converts to 5.
                    If sdat(jmaxp, UBound(sdat, 2)) < (iPrebot - iPretop + 1) * 0.2 + 1 Then
                        min = sdat(jmaxp, UBound(sdat, 2))
                        istar = jmaxp
                        iMdrgh = iMdlft + istar - 1
                        sdat = fenjiechr(tmpchr, iPrebot, iPretop, iMdlft, iMdrgh)
                        isgetstr = shibiepdN(ilx, sdat)
                        Exit For
                    End If
                Next jmaxp
            End If
        End If
        ' If no trial cut could be recognised and the cut is narrower than a glyph or near the
        ' right edge, the whole-image result is returned instead. arrdat is Nothing and iMdlft
        ' does not move.
        If ilx <= 1 And isgetstr = "" And Pntstr <> "" And (istar < iavgwid Or istar >= iendx - iMdlft - 3) Then
            iMdrgh = iendx
            retdat.sgetstr = Pntstr
            retdat.arrdat = Nothing
            splittwo = retdat
            Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
        Else
            retdat.sgetstr = isgetstr
            ' showpmt runs while iMdrgh still holds the character's right edge. Moving it below
            ' the restore would show the whole window.
            Call showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
            retdat.ichwid = istar + 1
            iMdrgh = iendx
            iMdbot = iPrebot
            iMdtop = iPretop
            ' The remainder starts one column past the cut. It must be taken before iMdlft is
            ' advanced on the next line, because it reads the old iMdlft.
            sdat = fenjiechr(tmpchr, iPrebot, iPretop, iMdlft + istar + 1, iMdrgh)
            retdat.arrdat = sdat
            iMdlft = istar + iMdlft + 1
            ' Keeps the right edge from falling below the new left edge when the cut reaches the
            ' end of the window.
            If iMdrgh < iMdlft Then
                iMdrgh = iMdlft
            End If
            splittwo = retdat
        End If

    End Function

End Module
