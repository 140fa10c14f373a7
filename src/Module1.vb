' Reads one line of text from an image: Read_Format24bppRgb turns timg into a column-by-row array
' whose last row holds a per-column value, the first character is cut off by gap analysis, and the
' remaining columns are scanned left to right. Each set pixel found seeds a piece, which is boxed,
' cut with fenjiechr and recognized by justpnt, shibiepdN or splittwo. The piece box lives in the
' module fields iMdlft, iMdtop, iMdrgh and iMdbot, which are reset to 10000 and 0 before each call
' that fills them and read back afterwards. The ilx value selects both the cutting rules and the
' final text formatting.
Partial Module Module1

    Public Function sGetRecoChr(ByVal timg As System.Drawing.Image, ByVal ilx As Integer, ByVal txtcon As System.Windows.Forms.RichTextBox, ByVal ithvalue As Integer) As Object
        Dim ifrometyp As Integer, chrstr As String, i As Integer, j As Integer, djxnum0 As Integer
        Dim arrchr(,) As Integer, brk As Boolean, sw1 As Boolean, strtxt As String, chrwid As Integer, chrwidkk As Integer
        Dim n As Integer, startx As Integer, starty As Integer, endy As Integer, icount As Integer, nextx As Integer
        Dim lcn As Integer, r As Integer, kkk As Integer, etmv As System.TimeSpan, cc3 As Integer, cc4 As Integer
        Dim fjarr(,) As Integer, qzwzhlen As Integer, lastleft As Integer, hiz As Integer
        Dim noback As Boolean, irghmax As Integer, irghmin As Integer, hzwzwz As Integer, imid As Integer, kn As Integer
        Dim iZip As Integer, k As Integer, k2 As Integer, tcrr0(,) As Integer, fenji As Tretdat
        Dim sGU13 As String, strn As String, wxtnum As String, wxtnum1 As String
        Dim strbn1 As String, strcurdate As String, stringArray0() As String, strraw As String
        Dim sj As Date
        ' Every early exit returns this empty string, and every later assignment is also a String,
        ' so the Object result always carries text.
        sGetRecoChr = ""
        If timg Is Nothing Then Exit Function
        ' The right or bottom still at 0 after Read_Format24bppRgb is treated as an empty line.
        iMdlft = 10000
        iMdtop = 10000
        iMdrgh = 0
        iMdbot = 0
        arrchr = Read_Format24bppRgb(timg, ithvalue, ilx)
        ' Gives up when iallpnt is 17 or less after the read, before checking whether any array
        ' came back at all.
        If iallpnt <= 17 Then Exit Function
        If arrchr Is Nothing Then Exit Function
        nextx = 0
        If iMdrgh = 0 Or iMdbot = 0 Then Exit Function
        sw1 = True
        strtxt = ""
        icount = 15
        startx = 0  '计算完成后 本行从这儿开始
        starty = 0
        endy = 0
        n = 0
        lcn = 0
        r = 0
        brk = False
        '若是警车 预留点用于计算 前面的汉字
        If ilx < 1 And ibeforePix > 0 Then
            ' The left edge moves right by ibeforePix less two columns, so ibeforePix 12 starts
            ' the scan 10 columns further in; ilx 1 uses ibeforePix2 the same way.
            iMdlft += ibeforePix - 2   '多退两列
        ElseIf ilx = 1 And ibeforePix2 > 0 Then
            iMdlft += ibeforePix2 - 2
        End If
        ' From here on ilx 7 is handled exactly as ilx 1.
        If ilx = 7 Then ilx = 1      '对牌识别 否则挤成一起 很容易吞数字
        ' j is the right limit of the main scan; for ilx 5 it stops imafterPix columns short, so a
        ' right edge of 180 with imafterPix 20 gives 160.
        j = iMdrgh
        If ilx = 5 And imafterPix > 0 Then '对于有疑问的时间类型 发证日期 的修正日期框不要计算在内
            j = iMdrgh - imafterPix
        End If
        ' A bottom-row value of 0 marks a column without character pixels. startx takes the first
        ' such column, and starty and endy take the next ones that each follow a nonzero stretch.
        ' n, lcn and r keep the column just before the first, second and third nonzero stretches,
        ' so startx - n, starty - lcn and endy - r approximate the widths of the first three runs.
        For i = iMdlft + 2 To iMdrgh
            '只有当 由非字符 到 字符时 才表示是新字符
            If arrchr(i, UBound(arrchr, 2)) = 0 Then
                If startx = 0 Then  '0 表示为非字符区
                    startx = i
                    brk = False
                ElseIf starty = 0 And brk Then   '第二次发现
                    starty = i
                    brk = False
                ElseIf endy = 0 And brk Then '第三次发现
                    endy = i
                    brk = False
                End If
            Else
                brk = True
                If startx = 0 And n = 0 Then n = i - 1      '一个空格的时候
                If startx > 0 And starty = 0 And lcn = 0 Then lcn = i - 1   '二个空格的时
                If starty > 0 And endy = 0 And r = 0 Then r = i - 1  '第三个空格的时
            End If
        Next
        ' irghmax and irghmin carry the box bottom and top into fenjiechr; a top below the bottom
        ' is rejected before the first cut.
        irghmax = iMdbot
        irghmin = iMdtop
        ' With no gap at all, the first character runs to the box right and the cut goes one
        ' column past it.
        If startx = 0 Then
            startx = iMdrgh + 1
        ElseIf endy > 0 And r > 0 And (endy - r < (iMdrgh - iMdlft + 1) * 0.07) And (starty - lcn < (iMdrgh - iMdlft + 1) * 0.07) And (startx - n < (starty - lcn) * 4) Then
            ' Merge case: the second and third runs are each under 7% of the line width and the
            ' first is less than four times the second. On a 200-column line each small run must
            ' be under 14 columns, and the cut moves to endy so all three stay in one character.
            startx = endy
        ElseIf startx - 1 < (iMdrgh - iMdlft + 1) * 0.2 And starty > 0 And ((iMdrgh - iMdlft + 1 < 70 And starty <= (iMdrgh - iMdlft + 1) * 0.25) Or (iMdrgh - iMdlft + 1 >= 70 And starty <= (iMdrgh - iMdlft + 1) * 0.3)) Then '如果在第一个数字宽度的一小段区域内出现空格 则可能 存在误切 将以后空格作为起始x点
            ' When the first gap lies in the first 20% of the width and the second gap within 25%
            ' (lines under 70 columns) or 30%, the first gap is taken as a cut inside one
            ' character; on a 100-column line that needs startx below 21 and starty at most 30.
            startx = starty
        ElseIf startx - n > (iMdrgh - iMdlft) * 0.25 Then
            ' A first run wider than a quarter of the line is cut at the column between 15% and
            ' 25% of the width with the lowest bottom-row value under 100, ties going to the later
            ' column. With iMdlft 0 and iMdrgh 200 the search covers columns 30 to 50; without any
            ' value under 100, startx stays as it was.
            k = 100        '灰度值必须小于100
            For kkk = iMdlft + ((iMdrgh - iMdlft) * 0.15) To iMdlft + ((iMdrgh - iMdlft) * 0.25)
                If arrchr(kkk, UBound(arrchr, 2)) <= k And arrchr(kkk, UBound(arrchr, 2)) < 100 Then
                    k = arrchr(kkk, UBound(arrchr, 2)) : startx = kkk
                End If
            Next
            If k < 100 Then
                cc3 = 0
                cc4 = 0
                For kkk = iMdtop To iMdbot - 1
                    If arrchr(startx, kkk) > 0 Then
                        If arrchr(startx - 1, kkk) > 0 Then
                            cc3 += 1  '左邻居
                        End If
                        If arrchr(startx + 1, kkk) > 0 Then
                            cc4 += 1  '右邻居
                        End If
                    End If
                Next
            End If
        End If
        chrwid = 0
        ' Plate types recognize the first character here, apart from the main scan, and derive the
        ' starting character width from it.
        If ilx <= 1 Or ilx = 7 Then
            ' startx lies past starty only after the three runs were merged (startx = endy), and
            ' then they are read as 川.
            If startx > starty And starty > 0 Then
                strtxt = "川"
            Else
                ' Unless the first run reaches about 15% of the width, a second gap inside the
                ' first 30% moves the cut to starty.
                If startx - n + 1 >= (iMdrgh - iMdlft + 1) * 0.15 - 1 Then
                ElseIf starty > 0 And starty < ((iMdrgh - iMdlft + 1) * 0.3) Then
                    startx = starty
                End If
                ' When the cut sits at starty and the second run starts more than 30 columns right
                ' of the box left, the cut is pulled back to lcn, the column just before that
                ' second run.
                If lcn > n And startx = starty And startx > lcn And lcn - iMdlft > 30 Then startx = lcn
                ' The box right now ends at the first character, which justpnt and the clearing
                ' loop below rely on.
                iMdrgh = startx - 1
                If irghmin > irghmax Then Exit Function
                ' fjarr is the first character's region, handed to shibiepdN with -1 only when
                ' justpnt returns nothing.
                fjarr = fenjiechr(arrchr, irghmax, irghmin, iMdlft, startx - 1)
                strtxt = justpnt(icount, UBound(iycol) - 1, iMdrgh, iMdlft) '测试当前字符在源图中的对应位置 返回其对应的区域的标识
                If strtxt = "" Then strtxt = shibiepdN(-1, fjarr)
            End If
            ' The main scan resumes one column past the cut.
            nextx = startx + 1
            showpmt(arrchr, iMdlft, startx - 1, txtcon)   ' 当前字符的图片区域内容的点 显示出来
            ' Zeroes the first character's columns so the main scan cannot pick its pixels up a
            ' second time.
            For k = iMdlft To startx - 1
                For k2 = iMdtop To iMdbot
                    arrchr(k, k2) = 0
                Next
            Next
            ' Later characters are expected to be about 60% as wide as the first: a first
            ' character 30 columns wide gives chrwid 19. When the box left is 0, half of startx is
            ' used instead.
            chrwid = (startx - iMdlft) * 0.6 + 1   '从第2轮开始 字符宽定义
            If iMdlft = 0 Then chrwid = startx * 0.5
        Else
            ' Other types take the width of the first run, from the box left to the chosen cut.
            chrwid = startx - iMdlft
        End If
        ' A width below 1 skips recognition, so the empty result is returned.
        If chrwid >= 1 Then
            hiz = 0
            sj = Now     '设置一个起始时间
            qzwzhlen = 0
            lastleft = 0
            ' sw1 is only cleared inside the loop, so the body makes one pass over the columns and
            ' Exit While ends the line early.
            While sw1
                sw1 = False
                ' Columns run from nextx up to j; coming within two columns of the array's right
                ' end, or passing j, ends the scan.
                For i = nextx To UBound(arrchr, 1)
                    If nextx >= UBound(arrchr, 1) - 2 Then
                        sw1 = False
                        Exit For
                    End If
                    If i > j Then
                        sw1 = False
                        Exit For
                    End If
                    etmv = Now - sj
                    If etmv.Milliseconds > 330 Then
                    End If
                    ' Rows are scanned top to bottom, leaving out the last row of per-column
                    ' values; the first set pixel in a column seeds the next piece.
                    For k2 = 0 To UBound(arrchr, 2) - 1
                        If arrchr(i, k2) > 0 Then
                            ' Once some text exists, a pixel more than five rows below the
                            ' previous piece's bottom is ignored, and the scan moves to the next
                            ' column.
                            If Trim(strtxt) <> "" And k2 > iMdbot + 5 Then Exit For
                            nextx = i
                            ' After five plate characters, qzwzhlen is the gap between the
                            ' last two characters. Below, a new gap wider than four times
                            ' that plus 3 ends the plate; for a gap of 2 that is over 11
                            ' columns.
                            If strtxt.Length >= 5 And (ilx = 0 Or ilx = 1) Then qzwzhlen = iMdlft - lastleft
                            ' lastleft keeps the previous piece's right edge, from which the next
                            ' gap is measured.
                            lastleft = iMdrgh
                            ' The checks after setchrdata treat a box still at these values as
                            ' no piece found.
                            iMdlft = 10000
                            iMdtop = 10000
                            iMdrgh = 0
                            iMdbot = 0
                            iallpnt = 0
                            ' tmpchr is reallocated at the array's full size before each piece;
                            ' later cuts of this piece come from tmpchr, not from arrchr.
                            ReDim tmpchr(UBound(arrchr, 1), UBound(arrchr, 2))  '拷贝缓冲区
                            If arrchr Is Nothing Then Exit Function
                            ' ifrometyp 1 selects setchrdata2 over setchrdata: always for ilx 4,
                            ' for ilx 5 once one character follows a dot, and for plates once six
                            ' characters are read.
                            ifrometyp = 0
                            If ilx = 4 Then  '时分秒
                                ifrometyp = 1
                            ElseIf ilx = 5 And strtxt <> "" Then
                                If strtxt.IndexOf(".") >= 0 Then
                                    If strtxt.Substring(strtxt.IndexOf(".") + 1).Length > 1 Then Exit While   '小数点后边字符串的长度大于1时就结束
                                    If strtxt.Substring(strtxt.IndexOf(".") + 1).Length > 0 Then ifrometyp = 1
                                End If
                            ElseIf ilx <= 1 And strtxt.Length >= 6 Then
                                ifrometyp = 1
                            End If
                            If ifrometyp = 1 Then setchrdata2(arrchr, i, k2) Else setchrdata(arrchr, i, k2)
                            ' A piece one column wide is not recognized, and the scan moves to the
                            ' next column.
                            If iMdrgh = iMdlft Then Exit For
                            If strtxt.Length >= 5 And (ilx = 0 Or ilx = 1) And qzwzhlen > 0 Then
                                If iMdlft - lastleft > qzwzhlen * 4 + 3 Then Exit While
                            End If
                            If iMdrgh = 0 Or iMdlft = 10000 Then Exit While   '出现情况是一点的情况
                            If ilx = 5 Then
                                ' For ilx 5 the piece's middle column is checked upward from two
                                ' rows above its top; a value of 1 there shows the piece and ends
                                ' the line.
                                imid = iMdlft + ((iMdrgh - iMdlft + 1) * 0.5)
                                For kn = iMdtop - 2 To 1 Step -1
                                    If imid > UBound(arrchr, 1) OrElse kn > UBound(arrchr, 2) Then Exit For
                                    If arrchr(imid, kn) = 1 Then    '中间强制有点
                                        showpmt(tmpchr, iMdlft, iMdrgh, txtcon)
                                        Exit While
                                    End If
                                Next
                            End If
                            irghmax = iMdbot
                            irghmin = iMdtop
                            If iMdbot = 0 Then Exit For
                            ' tcrr0 is the piece region within the box; the Do loop below peels
                            ' characters off it one at a time.
                            tcrr0 = fenjiechr(tmpchr, irghmax, irghmin, iMdlft, iMdrgh)
                            ' hzwzwz holds the box left of the previous pass. Five passes where
                            ' the left has moved by exactly one column abandon this piece.
                            djxnum0 = 0 : hzwzwz = iMdlft
                            Do
                                If iMdlft = hzwzwz + 1 Then djxnum0 += 1 '前进的格子数
                                If djxnum0 >= 5 Then Exit For
                                chrstr = ""
                                noback = False
                                chrwidkk = chrwid
                                ' For ilx 4, a piece wider than 2.5 times chrwid minus 1 is forced
                                ' through splittwo; with chrwid 8 that means over 19 columns. The
                                ' cut width grows by half when no text exists yet or when two
                                ' digits follow 时.
                                If ilx = 4 And (iMdrgh - iMdlft + 1) > chrwid * 2.5 - 1 Then
                                    noback = True
                                    If strtxt = "" Then
                                        chrwidkk = chrwid * 1.5
                                    Else
                                        sGU13 = strtxt.Substring(strtxt.IndexOf("时") + 1)
                                        If IsNumeric(sGU13) And sGU13.Length = 2 Then chrwidkk = chrwid * 1.5   '很宽并且符合时分秒的模式 就应该加宽来识别
                                    End If
                                ElseIf ilx = 4 And (iMdrgh - iMdlft + 1 > chrwid * 2) And strtxt.IndexOf("时") > 0 And strtxt.IndexOf("分") < 0 Then
                                    ' After 时 with two digits and no 分, a piece over twice chrwid
                                    ' is split; after 分 with digits and no 秒, the limit is twice
                                    ' chrwid plus 1.
                                    strn = strtxt.Substring(strtxt.IndexOf("时") + 1)
                                    If IsNumeric(strn) And strn.Length = 2 Then noback = True
                                ElseIf ilx = 4 And (iMdrgh - iMdlft + 1 > chrwid * 2 + 1) And strtxt.IndexOf("时") > 0 And strtxt.IndexOf("分") > 0 And strtxt.IndexOf("秒") < 0 Then
                                    strn = strtxt.Substring(strtxt.IndexOf("分") + 1)
                                    If IsNumeric(strn) Then noback = True
                                End If
                                ' hiz is the width recorded for 时; any later piece over 1.5 times
                                ' it is split as well.
                                If ilx = 4 And noback = False And hiz > 0 And iMdrgh - iMdlft + 1 > hiz * 1.5 Then noback = True
                                If ilx = 6 And strtxt <> "" Then
                                    If iyfstx(0) > iyfsty(UBound(iyfsty) - 1) And iyfsty(0) = iMdrgh And iyfstx(UBound(iyfstx) - 1) = iMdlft Then Exit While
                                End If
                                hzwzwz = iMdlft
                                If ilx = 9 Then   '中间原点去掉
                                    ' For ilx 9, dots and colons are dropped from the text on
                                    ' every pass. While nothing is read yet, a chrwid under 4 is
                                    ' replaced by the piece width.
                                    strtxt = strtxt.Replace(".", "") : strtxt = strtxt.Replace(":", "")
                                    ' A one-column piece resumes the row scan of the same column.
                                    If iMdrgh = iMdlft Then Continue For
                                    If strtxt = "" And chrwid < 4 Then chrwid = iMdrgh - iMdlft + 1
                                End If
                                If strtxt = "" And (ilx = 2 Or ilx = 3) And chrwid > iMdrgh - iMdlft Then
                                    ' For ilx 2 and 3, a first piece narrower than chrwid sets
                                    ' chrwid to half its width; later pieces over twice chrwid
                                    ' plus 2 are split.
                                    chrwid = (iMdrgh - iMdlft + 1) * 0.5
                                ElseIf strtxt <> "" And ilx <= 3 And iMdrgh - iMdlft >= chrwid * 2 + 2 Then
                                    noback = True
                                End If
                                If ilx = 5 And strtxt <> "" And iyfsty0.Length > 3 And iMdrgh - iMdlft >= chrwid * 2 + 2 Then
                                    If ilx = 5 And iyfstx(1) > iMdlft And iyfsty(1) < iMdrgh And iyfstx(2) > iMdlft And iyfsty(2) < iMdrgh And iyfsty0(1) > 0 And iyfsty0(2) > 0 And iyfstx(0) = iMdlft And iyfsty(0) = iMdrgh Then Exit While
                                End If
                                ' Outside ilx 4, a piece is split when text exists that is not
                                ' only 1s (optionally with one trailing dot) and chrwid exceeds 4.
                                ' The piece must also be wider than 1.2 times chrwid plus 2, or,
                                ' for the second plate character, wider than chrwid plus 1 with
                                ' chrwid under 10. With chrwid 10 the general limit is 14 columns.
                                If noback Or (ilx <> 4 And strtxt <> "" And strtxt <> "1" And strtxt <> "11" And strtxt <> "111" And strtxt <> "1111" And strtxt <> "1." And strtxt <> "11." And strtxt <> "111." And chrwid > 4 And ((iMdrgh - iMdlft + 1 > chrwid * 1.2 + 2) Or (iMdrgh - iMdlft + 1 > chrwid + 1 And chrwid < 10 And ilx <= 1 And Len(strtxt) = 1))) Then
                                    iZip = 0
                                    ' iZip 1 is passed for the second plate character; the V retry
                                    ' and the plate fallback below also pass 1.
                                    If ilx <= 1 And Len(strtxt) = 1 Then iZip = 1
                                    fenji = splittwo(tcrr0, ilx, irghmax, irghmin, icount, chrwidkk, txtcon, iZip)
                                    chrstr = fenji.sgetstr
                                    ' An empty split after a trailing V on a plate is retried on a
                                    ' fresh region with the unwidened chrwid; if that succeeds,
                                    ' the V becomes W.
                                    If chrstr = "" And ilx <= 1 And Right(strtxt, 1) = "V" Then
                                        tcrr0 = fenjiechr(tmpchr, irghmax, irghmin, iMdlft, iMdrgh)
                                        fenji = splittwo(tcrr0, ilx, irghmax, irghmin, icount, chrwid, txtcon, 1)
                                        chrstr = fenji.sgetstr
                                        If chrstr <> "" Then strtxt = Left(strtxt, Len(strtxt) - 1) & "W"
                                    Else
                                        ' When nothing splits off, a seven-character plate ends
                                        ' here. A six-character plate ends with 学 appended, except
                                        ' that a positive iZeroCol appends 警 unless right minus
                                        ' left is under 5.
                                        If chrstr = "" And ilx <= 1 And strtxt.Length = 7 Then
                                            Exit While
                                        ElseIf chrstr = "" And ilx <= 1 And strtxt.Length = 6 And iZeroCol > 0 Then
                                            showpmt(tmpchr, iMdlft, iMdrgh, txtcon)  ' 当前字符的图片区域内容的点 显示出来
                                            If iMdrgh - iMdlft < 5 Then strtxt = strtxt & "学" : Exit While
                                            strtxt = strtxt & "警" : Exit While
                                        ElseIf chrstr = "" And ilx <= 1 And strtxt.Length = 6 Then  '防止吞数字
                                            showpmt(tmpchr, iMdlft, iMdrgh, txtcon)  ' 当前字符的图片区域内容的点 显示出来
                                            strtxt = strtxt & "学" : Exit While
                                        End If
                                    End If
                                    ' A split-off digit other than 1, or a letter other than M, Q
                                    ' or W, may reset chrwid to the width splittwo reports. This
                                    ' happens when that width is larger, when it is the first
                                    ' character outside plates, or when it is the second plate
                                    ' character; 时 records its width in hiz.
                                    If ((chrstr >= "0" And chrstr <= "9" And chrstr <> "1") Or (chrstr >= "A" And chrstr <= "Z" And chrstr <> "M" And chrstr <> "Q" And chrstr <> "W")) Then
                                        If chrwid < fenji.ichwid Or (ilx > 1 And strtxt = "") Or (ilx <= 1 And Len(strtxt) = 1) Then chrwid = fenji.ichwid
                                    ElseIf chrstr = "时" Then
                                        hiz = fenji.ichwid
                                    End If
                                    If fenji.arrdat Is Nothing Then Exit Do
                                    ' An arrdat whose length differs from tcrr0 means a character
                                    ' came off: it is appended and the loop continues on the
                                    ' remainder. Equal lengths mean no cut, and the character is
                                    ' appended after the loop.
                                    If fenji.arrdat.Length <> tcrr0.Length Then
                                        strtxt = strtxt & chrstr
                                        tcrr0 = fenji.arrdat
                                        Continue Do
                                    End If
                                    Exit Do
                                End If
                                showpmt(tmpchr, iMdlft, iMdrgh, txtcon)  ' 当前字符的图片区域内容的点 显示出来
                                ' icount tracks the tallest piece height seen so far, which
                                ' justpnt receives.
                                If icount < iMdbot - iMdtop Then icount = iMdbot - iMdtop
                                chrstr = justpnt(icount, UBound(iycol) - 1, iMdrgh, iMdlft) '测试当前字符在源图中的对应位置 返回其对应的区域的标识
                                If chrstr = "" Then chrstr = shibiepdN(ilx, tcrr0)
                                ' For ilx 9, an unrecognized first piece with chrwid at least 9 is
                                ' split with a halved width less 2, so chrwid 12 becomes 4.
                                If ilx = 9 And chrwid >= 9 And chrstr = "" And strtxt = "" Then
                                    chrwid = chrwid * 0.5 - 2
                                    fenji = splittwo(tcrr0, ilx, irghmax, irghmin, icount, chrwid, txtcon, 0)
                                    chrstr = fenji.sgetstr
                                    If fenji.arrdat Is Nothing Then Exit Do  '数据切完 只能如此了
                                    If fenji.arrdat.Length < tcrr0.Length Then strtxt = strtxt & chrstr : tcrr0 = fenji.arrdat : Continue Do
                                    Exit Do
                                ElseIf (ilx = 2 Or ilx = 3) And iMdrgh - iMdlft > 8 And chrstr = "" And strtxt = "" Then  '红绿信只有一个数情况
                                    ' For ilx 2 and 3 the same split is tried on an unrecognized
                                    ' first piece over 8 columns, halving chrwid only when it
                                    ' exceeds 6.
                                    If chrwid > 6 Then chrwid = chrwid * 0.5 - 2
                                    fenji = splittwo(tcrr0, ilx, irghmax, irghmin, icount, chrwid, txtcon, 0)
                                    chrstr = fenji.sgetstr
                                    If fenji.arrdat Is Nothing Then Exit Do  '数据切完 只能如此了
                                    If fenji.arrdat.Length < tcrr0.Length Then strtxt = strtxt & chrstr : tcrr0 = fenji.arrdat : Continue Do
                                    Exit Do
                                ElseIf (ilx = 2 Or ilx = 3) And iMdrgh - iMdlft >= chrwid * 2 And chrwid <= 2 Then
                                    ' A chrwid of 2 or less is doubled when the piece is at least
                                    ' twice as wide, and a first piece wider than chrwid sets
                                    ' chrwid to its width. Both keep whatever shibiepdN returned.
                                    chrwid = chrwid * 2
                                    Exit Do
                                ElseIf (ilx = 2 Or ilx = 3) And iMdrgh - iMdlft > chrwid And strtxt = "" Then
                                    chrwid = iMdrgh - iMdlft
                                    Exit Do
                                ElseIf chrstr = "" And ilx <= 1 And iMdrgh - iMdlft > 3 Then   '只向前切 不向后切
                                    ' An unrecognized plate piece over 3 columns is split in mode
                                    ' 1; a shorter arrdat means a character came off.
                                    fenji = splittwo(tcrr0, ilx, irghmax, irghmin, icount, chrwid, txtcon, 1)
                                    chrstr = fenji.sgetstr
                                    If fenji.arrdat Is Nothing Then Exit Do  '数据切完 只能如此了
                                    If fenji.arrdat.Length < tcrr0.Length Then  '切的数据少代表 能切出数据
                                        strtxt = strtxt & chrstr : tcrr0 = fenji.arrdat : Continue Do
                                    End If
                                End If
                                Exit Do
                            Loop
                            ' Once a piece is read, chrwid follows the widths of wide glyphs; ilx
                            ' 2 and 3 skip this.
                            If chrstr <> "" Then
                                ' A ( after seven or more characters ends the line when stailstr
                                ' starts with (.
                                If chrstr = "(" And stailstr Like "(*" And strtxt.Length >= 7 Then Exit While
                                wxtnum = Right(chrstr, 1)
                                If Not (ilx = 2) And Not (ilx = 3) And ((wxtnum >= "0" And wxtnum <= "9" And wxtnum <> "1") Or (wxtnum >= "A" And wxtnum <= "Z" And wxtnum <> "M" And wxtnum <> "Q" And wxtnum <> "W")) Then
                                    If chrwid < (iMdrgh - iMdlft + 1) Or (ilx > 1 And strtxt = "") Or (ilx <= 1 And Len(strtxt) = 1) Then
                                        ' A J keeps a chrwid that is already at least twice its
                                        ' width.
                                        If chrstr = "J" And chrwid >= (iMdrgh - iMdlft + 1) * 2 Then
                                        Else
                                            chrwid = (iMdrgh - iMdlft + 1)
                                        End If
                                    End If
                                    ' On plates, chrwid is capped at the last piece width; a
                                    ' negative chrwid returns the empty result.
                                    If ilx <= 1 And chrwid > (iMdrgh - iMdlft + 1) Then chrwid = (iMdrgh - iMdlft + 1)
                                    If chrwid < 0 Then Exit Function
                                    ' For ilx 4, a glyph other than 1 narrower than chrwid raises
                                    ' chrwid to one less than the piece width.
                                    If ilx = 4 And chrstr <> "1" And chrwid < (iMdrgh - iMdlft + 1) Then chrwid = (iMdrgh - iMdlft) '时分秒会使右边字形发生贴近或粘连
                                ElseIf ilx = 4 And strtxt = "" And chrstr = "1" Then
                                    ' A leading 1 in ilx 4 sets chrwid to 1.2 times its right
                                    ' minus left, plus 2 when that is 5 or less: a right minus
                                    ' left of 3 gives 4, then 6.
                                    chrwid = (iMdrgh - iMdlft) * 1.2
                                    If chrwid <= 5 Then chrwid = chrwid + 2
                                ElseIf chrstr = "时" Then
                                    hiz = iMdrgh - iMdlft
                                End If
                            End If
                            strtxt = strtxt & chrstr
                            ' icount only grows: a taller piece raises it, and either way the row
                            ' scan of this column ends.
                            If icount >= iMdbot - iMdtop Then Exit For   '根据剪切到的最大量 防止用小量来切数据
                            icount = iMdbot - iMdtop
                            Exit For   '这个分界点 的数据已经取了
                        End If
                    Next
                Next
            End While
            If strtxt Is Nothing Then strtxt = ""
            If strtxt <> "" Then
                ' Two dots in a row are read as a colon before the type-specific formatting.
                If strtxt <> "" Then strtxt = Replace(strtxt, "..", ":")
                If ilx = 2 Or ilx = 3 Or ilx = 8 Then
                    ' For dates and times, G becomes 6 and dashes and dots are dropped.
                    strtxt = Replace(strtxt, "G", "6")
                    strtxt = Replace(strtxt, "-", "")
                    strtxt = Replace(strtxt, ".", "")
                    strbn1 = ""
                    ' Text over 10 characters has its first eight split 4-2-2 with dashes as a
                    ' prefix, and the rest is kept as time; 11112233445566 gives 1111-22-33 and
                    ' 445566.
                    If Len(strtxt) > 10 Then
                        strbn1 = Left(strtxt, 4) & "-" & Mid(strtxt, 5, 2) & "-" & Mid(strtxt, 7, 2)
                        strtxt = Right(strtxt, Len(strtxt) - 8)
                    End If
                    If InStr(1, strtxt, ".") > 0 Then
                        stringArray0 = strtxt.Split("."c)
                        strtxt = ""
                        For k = 0 To stringArray0.Length - 1
                            If stringArray0(k).Length < 2 Then stringArray0(k) = "0" & stringArray0(k)
                            strtxt = strtxt & stringArray0(k)
                        Next
                    ElseIf InStr(1, strtxt, ":") > 0 Then
                        ' Colon-separated parts are padded to two digits, so 12:5:30 becomes
                        ' 120530.
                        stringArray0 = strtxt.Split(":"c)
                        strtxt = ""
                        For k = 0 To stringArray0.Length - 1
                            If stringArray0(k).Length < 2 Then stringArray0(k) = "0" & stringArray0(k)
                            strtxt = strtxt & stringArray0(k)
                        Next
                    End If
                    strtxt = Replace(strtxt, ":", "")
                    strtxt = Replace(strtxt, ".", "")
                    strcurdate = ""
                    ' Six or more digits give three two-digit groups joined by colons, and four
                    ' digits get :00 added; other lengths give no time. 120530 becomes 12:05:30.
                    If strtxt.Length > 5 Then
                        strcurdate = Mid(strtxt, 1, 2) & ":" & Mid(strtxt, 3, 2) & ":" & Mid(strtxt, 5, 2)
                    ElseIf strtxt.Length = 4 Then
                        strcurdate = Mid(strtxt, 1, 2) & ":" & Mid(strtxt, 3, 2) & ":00"
                    End If
                    ' The prefix and time are joined by a space, so a result without the dashed
                    ' prefix starts with a space.
                    strtxt = strbn1 & " " & strcurdate
                ElseIf ilx <= 1 Then
                    strraw = strtxt
                    ' Plates drop dots, dashes and colons and read ( as C.
                    strtxt = Replace(strtxt, ".", "")
                    strtxt = Replace(strtxt, "-", "")
                    strtxt = Replace(strtxt, ":", "")
                    strtxt = Replace(strtxt, "(", "C")
                    If strtxt Is Nothing Then strtxt = ""
                    ' strraw holds the text before dots and dashes were removed. A raw ending of
                    ' "--" on a six-character plate adds 警; otherwise a W past the first place
                    ' is read back as VV.
                    If strtxt.Length = 6 Then
                        If Right(strraw, 2) = "--" Then
                            strtxt = strtxt & "警"
                        ElseIf strtxt.IndexOf("W") > 0 Then
                            strtxt = strtxt.Replace("W", "VV")
                        End If
                    End If
                ElseIf ilx = 4 Then
                    ' For ilx 4, a dot after 时 with no 分 becomes 分 and other dots are dropped; 日
                    ' with no 时 becomes 时.
                    If strtxt.IndexOf("时") > 0 And strtxt.IndexOf("分") < 0 And strtxt.IndexOf(".") > 0 Then
                        strtxt = Replace(strtxt, ".", "分")
                    Else
                        strtxt = Replace(strtxt, ".", "")
                    End If
                    If strtxt.IndexOf("日") > 0 And strtxt.IndexOf("时") < 0 Then strtxt = Replace(strtxt, "日", "时")
                ElseIf ilx = 5 Then '检验有效期 小数点的取值
                    ' For ilx 5, colons become dots, then one leading Y and one leading V are
                    ' dropped.
                    strtxt = Replace(strtxt, ":", ".")
                    If strtxt Like "Y*" Then strtxt = strtxt.Substring(1)
                    If strtxt Like "V*" Then strtxt = strtxt.Substring(1)
                    ' sw1 is reused as a seen-a-dot flag: the text is cut at the first character
                    ' that is neither digit nor dot, or at the second dot, so V12.5.3 gives 12.5.
                    sw1 = False
                    For k = 0 To strtxt.Length - 1
                        wxtnum1 = strtxt.Substring(k, 1)
                        If wxtnum1 <> "." And Not IsNumeric(wxtnum1) Then
                            strtxt = strtxt.Substring(0, k) : Exit For
                        ElseIf wxtnum1 = "." And sw1 = False Then
                            sw1 = True
                        ElseIf wxtnum1 = "." And sw1 Then
                            strtxt = strtxt.Substring(0, k) : Exit For
                        End If
                    Next
                ElseIf ilx = 9 Then
                    ' ilx 9 drops any dots left in the text.
                    strtxt = Replace(strtxt, ".", "")
                End If
            End If
            sGetRecoChr = strtxt
        End If
    End Function

End Module
