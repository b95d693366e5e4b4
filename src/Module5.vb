' Prints a multi-page report of a storage-pond calculation through PrintDocset, which runs once
' for each page the printing framework asks for while HasMorePages stays True. Module-level row
' cursors (the *idx fields), currentPage and one done-flag per section carry the state from one
' call to the next. Each call walks the sections in a fixed order, skips those already finished,
' draws at most one page and returns. A page outside FromPage..ToPage is counted without being
' drawn: currentPage advances and the same call falls through to the next section. Yaxisset picks
' axis maxima and gridline pitches for the graphs, and PrintCrea resets all shared state when a
' job ends so that the next job starts again at the cover.
Imports System.Drawing.Drawing2D

Module Module5

    ''' <summary>
    ''' Page numbers written down as sections finish. i is set after the results summary, j after
    ''' each inflow-table page, k after each discharge-characteristics page and l after each
    ''' storage-table page. The next table section adds its own page count to one of these to decide
    ''' whether any of its pages falls in the requested range.
    ''' </summary>
    Private i As Short
    Private j As Short
    Private k As Short
    Private l As Short
    ''' <summary>
    ''' One-based row cursors, one for each table section, kept between PrintPage calls so that a
    ''' table split across pages resumes at the first undrawn row. Each row reads array element idx
    ''' − 1, and PrintCrea sets every cursor back to 1.
    ''' </summary>
    Public 集水idx As Integer = 1
    Public 池形idx As Integer = 1
    Public 流入idx As Integer = 1
    Public 特性idx As Integer = 1
    Public 貯留idx As Integer = 1
    Public 放流idx As Integer = 1
    ''' <summary>
    ''' Number of the page the next call will draw or skip. It starts at 1 for the cover and is
    ''' compared against FromPage and ToPage in every section. Only PrintCrea sets it back to 1.
    ''' </summary>
    Public currentPage As Integer = 1
    ''' <summary>
    ''' A section's flag is set once that section has been printed or skipped in full. While a flag
    ''' stays False, the next call enters that section again, which is how a table spanning several
    ''' pages continues where it left off.
    ''' </summary>
    Public 表紙印刷済flg As Boolean = False
    Public 条件印刷済flg As Boolean = False
    Public 諸元印刷済flg As Boolean = False
    Public 容量印刷済flg As Boolean = False
    Public 結果印刷済flg As Boolean = False
    Public 流入印刷済flg As Boolean = False
    Public 特性印刷済flg As Boolean = False
    Public 貯留印刷済flg As Boolean = False
    Public 放流印刷済flg As Boolean = False
    Public グラフ１済flg As Boolean = False
    Public グラフ２済flg As Boolean = False

    ''' <summary>
    ''' Draws one page per call. Sections are tested in order, and the first unfinished one either
    ''' draws its page, sets HasMorePages and exits, or, when its page is out of range, advances
    ''' currentPage, marks itself done and lets the next section be tested in the same call.
    ''' Whenever a drawn page equals ToPage, HasMorePages is set False and PrintCrea resets the
    ''' shared state. 水位ピッチ is divided by 1000 to give the level step of the
    ''' discharge-characteristics table. Allprtflg True makes every section print whatever the page
    ''' range is.
    ''' </summary>
    Public Sub PrintDocset(ByRef 計算条件 As Class1.計算条件, ByRef 計算結果 As Class1.計算結果形, ByRef 集水table As DataTable, ByRef 池形状table As DataTable, ByVal 水位ピッチ As Single, ByVal Allprtflg As Boolean, ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Printx As Single
        Dim Printy As Single
        Dim s As String
        Dim font1 As Font
        Dim u As Integer
        Dim dtc As Single
        Dim PrDatx1 As Single
        Dim PrDatx2 As Single
        Dim PrDaty1 As Single
        Dim PrDaty2 As Single
        Dim 流入件数 As Integer
        Dim 特性件数 As Integer
        Dim 貯留件数 As Integer
        Dim Datlinecnt As Integer
        ' Datlinecnt holds the rows that fit on a page, and on the third conditions page the last
        ' absolute row number allowed. Datpagecnt is the number of pages a table needs after its
        ' first, found by integer division of the row count.
        Dim Datpagecnt As Short


        ' sf1 right-aligns text so that it ends at the x given, and every number column uses it so
        ' that the x offsets below are right edges. sf2 centres the hour labels on their ticks.
        Dim sf1 As New StringFormat
        Dim sf2 As New StringFormat
        Dim sf3 As New StringFormat
        ' Antialiasing is set once per call and applies to everything drawn on the page, the text
        ' and the chart lines alike.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        sf1.Alignment = StringAlignment.Far
        sf2.Alignment = StringAlignment.Center
        sf3.Alignment = StringAlignment.Near

        ' Cover page, holding only the pond name. Unlike the range tests further down, it prints
        ' only when FromPage equals the current page, which is 1 on a fresh job, or when Allprtflg
        ' is True.
        If 表紙印刷済flg = False Then
            If Allprtflg = True Or currentPage = e.PageSettings.PrinterSettings.FromPage Then
                s = 計算条件.調整池名
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top + 30
                font1 = New Font("ＭＳゴシック", 18)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Every section ends its page in this way. At ToPage, HasMorePages False stops
                ' further calls and PrintCrea clears the cursors and flags. Otherwise the page
                ' number moves on and the flag stops the cover from being drawn again on the next
                ' call.
                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage = currentPage + 1
                    表紙印刷済flg = True
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                currentPage = currentPage + 1
                表紙印刷済flg = True
            End If
        End If

        ' Calculation-conditions page, which is always page 2 because both cover paths leave
        ' currentPage at 2. If the catchment table does not fit, the flag stays False and the
        ' block for page 3 takes over on the next call.
        If currentPage = 2 And 条件印刷済flg = False Then ''1ページ目
            ' Page 2 is drawn if it lies between FromPage and ToPage inclusive, or if everything
            ' is being printed.
            If Allprtflg = True Or ((currentPage >= e.PageSettings.PrinterSettings.FromPage) And (currentPage <= e.PageSettings.PrinterSettings.ToPage)) Then
                s = "Ⅰ．計算条件"

                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "１．降雨強度式"

                dtc = 20
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The type name and the formula text come from two separate Select blocks on the
                ' same 種類 value. A value matching none of the four cases leaves s unchanged, so
                ' the previous heading text would be drawn again.
                Select Case 計算条件.降雨強度式.種類
                    Case Class1.君島式
                        s = "君島式"
                    Case Class1.タルボット式
                        s = "タルボット式"
                    Case Class1.シャーマン式
                        s = "シャーマン式"
                    Case Class1.久野石黒式
                        s = "久野・石黒式"
                End Select
                dtc = 80
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Only the formula text differs between the four cases. A and B are printed
                ' through the same format, and the exponent n appears only as a symbol here, with
                ' its value on the line after.
                Select Case 計算条件.降雨強度式.種類
                    Case Class1.君島式
                        s = "Ｒ＝" + Format(計算条件.降雨強度式.A, "#,##0.##0") + "／（ｔ＾ｎ＋"
                        s = s + Format(計算条件.降雨強度式.B, "#,##0.##0") + "）"
                    Case Class1.タルボット式
                        s = "Ｒ＝" + Format(計算条件.降雨強度式.A, "#,##0.##0") + "／（ｔ＋"
                        s = s + Format(計算条件.降雨強度式.B, "#,##0.##0") + "）"
                    Case Class1.シャーマン式
                        s = "Ｒ＝" + Format(計算条件.降雨強度式.A, "#,##0.##0") + "／ｔ＾ｎ"
                    Case Class1.久野石黒式
                        s = "Ｒ＝" + Format(計算条件.降雨強度式.A, "#,##0.##0") + "／（√ｔ＋"
                        s = s + Format(計算条件.降雨強度式.B, "#,##0.##0") + "）"
                End Select
                dtc = 0
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Only the 君島 and シャーマン forms contain t^n, so only they get a line giving n. When
                ' n形式 is True, n is shown as the fraction n1／n2; otherwise only n1 is shown. The
                ' line is indented 30 further than the formula.
                If 計算条件.降雨強度式.種類 = Class1.君島式 Or 計算条件.降雨強度式.種類 = Class1.シャーマン式 Then
                    If 計算条件.降雨強度式.n形式 = True Then
                        s = "※ ｎ＝" & 計算条件.降雨強度式.n1 & "／" & 計算条件.降雨強度式.n2
                    Else
                        s = "※ ｎ＝" & 計算条件.降雨強度式.n1
                    End If
                    dtc = 0
                    Printx = Printx + dtc + 30
                    dtc = 30
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                End If
                s = "補正係数＝" + Format(計算条件.降雨強度式.補正, "0.#0")
                dtc = 0
                Printx = Printx + dtc - 30
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The 短時間降雨 flag selects between just two labels, short-duration and long-duration
                ' intensity formula.
                If 計算条件.降雨強度式.短時間降雨 = True Then
                    s = "降雨強度式：短時間降雨強度式"
                Else
                    s = "降雨強度式：長時間降雨強度式"
                End If
                dtc = 0
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' 前方集中型 is tested before 中央集中型, so if both are True the front-loaded label wins.
                ' Anything else, including both False, is printed as back-loaded.
                If 計算条件.降雨条件.前方集中型 Then
                    s = "降雨波形：前方集中型波形"
                ElseIf 計算条件.降雨条件.中央集中型 Then
                    s = "降雨波形：中央集中型波形"
                Else
                    s = "降雨波形：後方集中型波形"
                End If

                dtc = 0
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "２．降雨時間"

                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 50
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                ' The duration, interval and cutoff values are joined with & without Format, so
                ' they print in their default numeric text.
                s = "降雨継続時間＝" & 計算条件.降雨条件.降雨継続時間 & " 時間"
                dtc = 80
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "計算時間間隔（ｔ）＝" & 計算条件.降雨条件.計算時間間隔 & " 分"
                dtc = 0
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "計算打切り時間＝" & 計算条件.降雨条件.計算打切時間 & " 時間"
                dtc = 0
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "３．許容放流量"

                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 50
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Each numbered item starts 50 below the last line at Left+20, and its values are
                ' indented a further 80, to Left+100. The same spacing is used for items 3 to 5.
                s = "許容放流量＝" + Format(計算条件.許容放流, "0.##0") + " m3/sec"
                dtc = 80
                Printx = Printx + dtc

                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "４．集水面積と流出係数"

                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 50
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The totals in this item come from 平均流出係数 and not from the per-catchment rows
                ' listed in item 5.
                s = "集水面積＝" + Format(平均流出係数.ΣA, "#,##0.##0") + " ｈａ"
                dtc = 80
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "流出係数＝" + Format(平均流出係数.AVG, "0.000")
                dtc = 0
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "５．流域別の集水面積と流出係数"

                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 50
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The column headings sit at Left+100, Left+250 and Left+450. The data below are
                ' right-aligned at nearby edges, so each number ends under or just past its
                ' heading.
                s = "流域Ｎｏ"
                dtc = 80
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "集水面積（ha）"
                dtc = 150
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "流出係数"
                dtc = 200
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Rows that fit below the header: the remaining height divided by a pitch of 1.3
                ' font heights, rounded to the nearest whole number by the Integer assignment.
                ' With a Height of 900, Printy at 400 and 20-unit lines, 500 / 26 ≈ 19.2, giving
                ' 19. On this page row numbers start at 1, so the same value is also the last row
                ' number that the exit test allows.
                Datlinecnt = (e.MarginBounds.Height - Printy) / (font1.GetHeight(e.Graphics) * 1.3)

                PrDatx1 = 125
                ' The bound is 集水table.Rows.Count, but the values are read from the 計算条件.集水面積
                ' array. The array therefore has to hold at least as many entries as the table has
                ' rows.
                While 集水idx <= 集水table.Rows.Count
                    s = 計算条件.集水面積(集水idx - 1).idx
                    ' The three columns are right-aligned with sf1 at Left+135, Left+345 and
                    ' Left+505. These are the right edges of idx, A and F.
                    Printx = e.MarginBounds.Left + PrDatx1 + 10
                    dtc = font1.GetHeight(e.Graphics) * 1.3
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算条件.集水面積(集水idx - 1).A, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 220
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算条件.集水面積(集水idx - 1).F, "0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 380
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    ' A page ends after the table's last row or after row Datlinecnt, whichever
                    ' comes first. On the non-final path the cursor steps past the row just drawn,
                    ' because the Exit Sub below skips the increment at the foot of the loop.
                    If 集水idx >= 集水table.Rows.Count Or 集水idx >= Datlinecnt Then
                        If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                            e.HasMorePages = False
                            PrintCrea()
                        Else
                            currentPage += 1
                            e.HasMorePages = True
                            ' The flag is set only when the whole table has been printed.
                            ' Otherwise it stays False, so the next call takes the continuation
                            ' block on page 3, which starts after the last row drawn here.
                            If 集水idx >= 集水table.Rows.Count Then
                                条件印刷済flg = True
                            End If
                            集水idx += 1
                        End If
                        Exit Sub
                    End If
                    集水idx += 1
                End While
                Exit Sub
            Else
                ' Page 2 is out of range. Marking the flag done here also causes the page-3 block
                ' below to be skipped, since it tests the same flag.
                currentPage += 1
                条件印刷済flg = True
            End If
        End If

        ' Continuation of the catchment table. It is reached only when page 2 left rows undrawn,
        ' which leaves the flag False and currentPage at 3.
        If currentPage = 3 And 条件印刷済flg = False Then ''2ページ目
            If Allprtflg = True Or ((currentPage >= e.PageSettings.PrinterSettings.FromPage) And (currentPage <= e.PageSettings.PrinterSettings.ToPage)) Then
                s = "Ⅰ．計算条件"

                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)


                s = "５．流域別の集水面積と流出係数"

                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "流域Ｎｏ"
                dtc = 80
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "集水面積（ha）"
                dtc = 150
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "流出係数"
                dtc = 200
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' As on page 2, counted on from the rows page 2 has drawn.
                Datlinecnt = 集水idx - 1 + (e.MarginBounds.Height - Printy) / (font1.GetHeight(e.Graphics) * 1.3)
                ' For example, if page 2 stopped after row 19, 集水idx is 20 on arrival. If 25 rows
                ' fit, Datlinecnt = 19 + 25 = 44 and this page draws rows 20 to 44.
                PrDatx1 = 125
                While 集水idx <= 集水table.Rows.Count
                    s = 計算条件.集水面積(集水idx - 1).idx
                    Printx = e.MarginBounds.Left + PrDatx1 + 10
                    dtc = font1.GetHeight(e.Graphics) * 1.3
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算条件.集水面積(集水idx - 1).A, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 220
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算条件.集水面積(集水idx - 1).F, "0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 380
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    ' The test uses the same absolute row number as page 2, which is why
                    ' Datlinecnt above had the rows already printed added to it.
                    If 集水idx >= 集水table.Rows.Count Or 集水idx >= Datlinecnt Then
                        If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                            e.HasMorePages = False
                            PrintCrea()
                        Else
                            ' Unlike page 2, the flag is set here whether or not rows remain, so
                            ' this section never goes past page 3.
                            currentPage += 1
                            e.HasMorePages = True
                            条件印刷済flg = True
                        End If
                        Exit Sub
                    End If
                    集水idx += 1
                End While
                Exit Sub
            Else
                currentPage += 1
                条件印刷済flg = True
            End If
        End If
        ' Pond-specification page: orifice 0 always, orifice 1 only when UperOriflg is True, and
        ' then the spillway. There is no row loop, so the whole section is drawn on one page and
        ' ends there.
        If 諸元印刷済flg = False Then
            If Allprtflg = True Or ((currentPage >= e.PageSettings.PrinterSettings.FromPage) And (currentPage <= e.PageSettings.PrinterSettings.ToPage)) Then
                s = "Ⅱ．調整池諸元"
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)


                s = "１．下段オリフィス形状"

                dtc = 20
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Any Type other than 矩形オリフィス is printed as circular with the φ value. The
                ' rectangular case prints BL and DL instead.
                If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
                    s = "矩形オリフィス"
                Else
                    s = "円形オリフィス"
                End If
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "オリフィス敷き高（ＨＬ）＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Label x is reset to Left+100 on every line. Values are right-aligned at
                ' Left+100+80+250 = Left+430 for lengths, and at Left+410 for C1 and C2, so the
                ' numbers end in a shared column to the right of the labels.
                s = Format(計算条件.オリフィス(0).HL, "#,##0.##0") & " m"
                dtc = 80
                Printx = Printx + dtc + 250
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
                    s = "オリフィス幅（ＢＬ）＝"
                    dtc = 100
                    Printx = e.MarginBounds.Left + dtc
                    dtc = 30
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    s = Format(計算条件.オリフィス(0).BL, "#,##0.##0") & " m"
                    dtc = 80
                    Printx = Printx + dtc + 250
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = "オリフィス高（ＤＬ）＝"
                    dtc = 100
                    Printx = e.MarginBounds.Left + dtc
                    dtc = 30
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    s = Format(計算条件.オリフィス(0).DL, "#,##0.##0") & " m"
                    dtc = 80
                    Printx = Printx + dtc + 250
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                Else
                    s = "オリフィス径（φ）＝"
                    dtc = 100
                    Printx = e.MarginBounds.Left + dtc
                    dtc = 30
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    s = Format(計算条件.オリフィス(0).φ, "#,##0.##0") & " m"
                    dtc = 80
                    Printx = Printx + dtc + 250
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                End If

                s = "流量係数（Ｃ１）＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算条件.オリフィス(0).C1, "0.#0")
                dtc = 80
                Printx = Printx + dtc + 230
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)


                s = "流量係数（Ｃ２）＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算条件.オリフィス(0).C2, "0.#0")
                dtc = 80
                Printx = Printx + dtc + 230
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)


                ' Whether the upper-orifice block is present changes the spillway heading number,
                ' ３ with it and ２ without. The spillway lines always follow straight after.
                If 計算条件.UperOriflg = True Then
                    s = "２．上段オリフィス形状"
                    dtc = 20
                    Printx = e.MarginBounds.Left + dtc
                    dtc = 50
                    Printy = Printy + dtc
                    font1 = New Font("ＭＳゴシック", 11)
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                        s = "矩形オリフィス"
                    Else
                        s = "円形オリフィス"
                    End If
                    dtc = 100
                    Printx = e.MarginBounds.Left + dtc
                    dtc = 30
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    s = "オリフィス敷き高（ＨＬ）＝"
                    dtc = 100
                    Printx = e.MarginBounds.Left + dtc
                    dtc = 30
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    s = Format(計算条件.オリフィス(1).HL, "#,##0.##0") & " m"
                    dtc = 80
                    Printx = Printx + dtc + 250
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                        s = "オリフィス幅（ＢＬ）＝"
                        dtc = 100
                        Printx = e.MarginBounds.Left + dtc
                        dtc = 30
                        Printy = Printy + dtc
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                        s = Format(計算条件.オリフィス(1).BL, "#,##0.##0") & " m"
                        dtc = 80
                        Printx = Printx + dtc + 250
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = "オリフィス高（ＤＬ）＝"
                        dtc = 100
                        Printx = e.MarginBounds.Left + dtc
                        dtc = 30
                        Printy = Printy + dtc
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                        s = Format(計算条件.オリフィス(1).DL, "#,##0.##0") & " m"
                        dtc = 80
                        Printx = Printx + dtc + 250
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                    Else
                        s = "オリフィス径（φ）＝"
                        dtc = 100
                        Printx = e.MarginBounds.Left + dtc
                        dtc = 30
                        Printy = Printy + dtc
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                        s = Format(計算条件.オリフィス(1).φ, "#,##0.##0") & " m"
                        dtc = 80
                        Printx = Printx + dtc + 250
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                    End If
                    s = "流量係数（Ｃ１）＝"
                    dtc = 100
                    Printx = e.MarginBounds.Left + dtc
                    dtc = 30
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    s = Format(計算条件.オリフィス(1).C1, "0.#0")
                    dtc = 80
                    Printx = Printx + dtc + 230
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)


                    s = "流量係数（Ｃ２）＝"
                    dtc = 100
                    Printx = e.MarginBounds.Left + dtc
                    dtc = 30
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    s = Format(計算条件.オリフィス(1).C2, "0.#0")
                    dtc = 80
                    Printx = Printx + dtc + 230
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = "３．洪水吐き形状"
                Else
                    s = "２．洪水吐き形状"
                End If
                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 50
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "洪水吐き敷き高（ＷＨＬ）＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算条件.洪水吐.HWL, "#,##0.##0") & " m"
                dtc = 80
                Printx = Printx + dtc + 250
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "洪水吐き幅（Ｂ）＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算条件.洪水吐.B, "#,##0.##0") & " m"
                dtc = 80
                Printx = Printx + dtc + 250
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "流量係数（Ｃ３）＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算条件.洪水吐.C3, "0.#0")
                dtc = 80
                Printx = Printx + dtc + 230
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                ' One page is enough for this section, so reaching here always finishes it, either
                ' by ending the job at ToPage or by moving on to the capacity page.
                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    諸元印刷済flg = True
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                currentPage += 1
                諸元印刷済flg = True
            End If
        End If

        ' Pond-capacity table built from 池形状table columns 0 to 3. There is no per-page row limit,
        ' so every row goes on this one page however many there are.
        If 容量印刷済flg = False Then
            If Allprtflg = True Or ((currentPage >= e.PageSettings.PrinterSettings.FromPage) And (currentPage <= e.PageSettings.PrinterSettings.ToPage)) Then
                s = "Ⅱ．調整池諸元"
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)


                s = "３．調整池の容量"

                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The headings Ｎｏ, water level, area and volume are placed at Left+50, +150, +300
                ' and +480. The data edges below sit at or just beyond these positions.
                s = "Ｎｏ"
                dtc = 30
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "水位　m"
                dtc = 100
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "面積　m2"
                dtc = 150
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "容量　m3"
                dtc = 180
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                PrDatx1 = 60
                ' The loop runs the cursor right through to Rows.Count + 1. The section never
                ' continues onto another page, so 池形idx is not read again until PrintCrea resets
                ' it.
                While 池形idx <= 池形状table.Rows.Count
                    ' Column 0 is drawn as it stands, while columns 1 to 3 go through Format. All
                    ' four are right-aligned, with edges at Left+70, +185, +340 and +515.
                    s = 池形状table.Rows(池形idx - 1)(0)
                    Printx = e.MarginBounds.Left + PrDatx1 + 10
                    dtc = font1.GetHeight(e.Graphics) * 1.3
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(池形状table.Rows(池形idx - 1)(1), "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 125
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(池形状table.Rows(池形idx - 1)(2), "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 280
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(池形状table.Rows(池形idx - 1)(3), "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 455
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                    池形idx += 1
                End While

                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    容量印刷済flg = True
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                currentPage += 1
                容量印刷済flg = True
            End If
        End If

        ' The calculation-results summary takes its peaks from single rows. Inflow figures come
        ' from 流入量 at MaxIdx.QinMaxidx, and every discharge, level and volume figure comes from
        ' 貯留量 at MaxIdx.QoutMaxidx, so all of them describe that one time step.
        If 結果印刷済flg = False Then

            If Allprtflg = True Or ((currentPage >= e.PageSettings.PrinterSettings.FromPage) And (currentPage <= e.PageSettings.PrinterSettings.ToPage)) Then
                s = "Ⅲ．計算結果"

                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "１．流入量の計算結果"

                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "最大流入の時間＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Numbers are right-aligned at Left+400, and each unit label starts 5 past that
                ' edge at Left+405. The units therefore sit just after their numbers whatever the
                ' width of the number.
                s = 計算結果.流入量(計算結果.MaxIdx.QinMaxidx).RTime
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "分"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "最大流入の時刻＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The clock time is RHour, a full-width colon, and RMine padded to two digits by
                ' "00". Hour 14 and minute 5 print as 14：05.
                s = 計算結果.流入量(計算結果.MaxIdx.QinMaxidx).RHour & "：" & Format(計算結果.流入量(計算結果.MaxIdx.QinMaxidx).RMine, "00")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "最大流入量＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算結果.流入量(計算結果.MaxIdx.QinMaxidx).Qo, "#,##0.##0")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "m3/sec"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "２．放流量の計算結果"

                dtc = 20
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "最大放流の時間＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = 計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).RTime
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "分"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)


                s = "最大放流の時刻＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = 計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).RHour & "：" & Format(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).RMine, "00")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "最大オリフィス放流量＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The orifice total is BotmOrQo plus TopOrQo. The value printed further down under
                ' 最大放流量 is the separate Qo field and is not this sum.
                s = Format(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).BotmOrQo + 計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).TopOrQo, "#,##0.##0")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "m3/sec"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "最大洪水吐き放流量＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' KoQo and the other figures in this block are all read at the same QoutMaxidx
                ' row.
                s = Format(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).KoQo, "#,##0.##0")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "m3/sec"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "最大放流量＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).Qo, "#,##0.##0")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "m3/sec"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "最大貯水位＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).H, "#,##0.##0")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "m"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "最大湛水面積＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).F, "#,##0.##0")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "m2"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "最大貯留量＝"
                dtc = 100
                Printx = e.MarginBounds.Left + dtc
                dtc = 30
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = Format(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).Vol, "#,##0.##0")
                dtc = 80
                Printx = Printx + dtc + 220
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                s = "m3"
                dtc = 5
                Printx = Printx + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Both paths set i to the page on which the inflow table starts. The inflow
                ' section adds its page count to i to test the range.
                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    i = currentPage
                    結果印刷済flg = True
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                currentPage += 1
                i = currentPage
                結果印刷済flg = True
            End If
        End If

        ' Inflow table, one row per time step over the rainfall duration. For 24 hours at a
        ' 10-minute interval, 24 × 60 / 10 + 1 = 145. The loop bound of 流入件数 + 1 draws entries 0
        ' to 145 of 流入量, which is 146 rows.
        If 流入印刷済flg = False Then
            font1 = New Font("ＭＳゴシック", 11)

            ' Rows per page keep 150 units free for the title and two-line headings and use a
            ' pitch of 1.2 font heights at 11 point. The Integer assignment rounds the quotient to
            ' the nearest whole number.
            Datlinecnt = (e.MarginBounds.Height - 150) / (font1.GetHeight(e.Graphics) * 1.2)
            流入件数 = 計算条件.降雨条件.降雨継続時間 * (60 / 計算条件.降雨条件.計算時間間隔) + 1
            ' Datpagecnt is the integer quotient, counting the pages after the first. With 50 rows
            ' per page, 145 \ 50 = 2, so the table is taken to run from page i to page i + 2.
            Datpagecnt = 流入件数 \ Datlinecnt
            ' If FromPage ≤ ToPage, the four alternatives reduce to i + Datpagecnt ≥ FromPage, so
            ' the table is entered unless its last page comes before the first requested page.
            ' ToPage is not tested here; the end-of-page test below stops the job at ToPage.
            If Allprtflg = True Or (((i + Datpagecnt) >= e.PageSettings.PrinterSettings.FromPage) And ((i + Datpagecnt) <= e.PageSettings.PrinterSettings.ToPage) Or (i + Datpagecnt) >= e.PageSettings.PrinterSettings.FromPage Or (i + Datpagecnt) >= e.PageSettings.PrinterSettings.ToPage) Then

                If Allprtflg = False Then
                    ' When the requested range starts partway into the table, the rows of the
                    ' skipped pages are jumped over in one step. Starting on page 7 with FromPage
                    ' 9 and 50 rows per page, 流入idx becomes (9 − 7) × 50 + 1 = 101 and page 9
                    ' begins at row 101. This can only happen on first entry, because later pages
                    ' are already at or past FromPage.
                    If currentPage < e.PageSettings.PrinterSettings.FromPage Then
                        流入idx = (e.PageSettings.PrinterSettings.FromPage - currentPage) * Datlinecnt + 1
                        currentPage = e.PageSettings.PrinterSettings.FromPage
                    End If
                End If
                ' Headings are redrawn on every page of the table, so every continuation page
                ' carries the same column titles.
                s = "Ⅳ．流入量"
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "降雨時間"
                dtc = 30
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 10)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "降雨時刻"
                dtc = 100
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "降雨強度"
                dtc = 120
                Printx = Printx + dtc
                dtc = 0

                Printy = Printy + dtc

                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(mm/hr)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                s = "降雨量"
                dtc = 120
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "(mm)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                s = "流入量"
                dtc = 120
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx - 4, Printy + font1.GetHeight(e.Graphics))

                ' The unit lines sit one font height below their headings. The first data row
                ' starts 20 lower plus one row pitch, which clears both lines.
                Printy = Printy + 20
                PrDatx1 = 80
                ' u counts the rows drawn on this page only. The cursor 流入idx counts rows across
                ' the whole table.
                u = 1
                ' When u reaches Datlinecnt, the cursor still steps past the row just drawn before
                ' the loop exits, so the next call starts with the next undrawn row.
                While 流入idx <= 流入件数 + 1

                    ' Right edges of the columns are Left+80 for RTime, +190 for the clock time,
                    ' +320 for Ri, +425 for R and +550 for Qo.
                    s = 計算結果.流入量(流入idx - 1).RTime
                    Printx = e.MarginBounds.Left + PrDatx1
                    Printy = Printy + font1.GetHeight(e.Graphics) * 1.2
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = 計算結果.流入量(流入idx - 1).RHour & "：" & Format(計算結果.流入量(流入idx - 1).RMine, "00")
                    Printx = e.MarginBounds.Left + PrDatx1 + 110
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.流入量(流入idx - 1).Ri, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 240
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.流入量(流入idx - 1).R, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 345
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.流入量(流入idx - 1).Qo, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 470
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    If u >= Datlinecnt Then
                        流入idx += 1
                        Exit While
                    End If
                    流入idx += 1
                    u += 1
                End While

                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    ' j takes each new page number, so after the last inflow page it holds the
                    ' first page of the discharge-characteristics table.
                    j = currentPage
                    ' The flag is set only once the cursor has passed the last entry. A page that
                    ' ends exactly on the last row sets it straight away, so no empty page
                    ' follows.
                    If 流入idx > 流入件数 + 1 Then
                        流入印刷済flg = True
                    End If
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                ' Out of range. currentPage jumps, counting from i, past all 1 + Datpagecnt pages
                ' the table would have used, so later page numbers match those of a full print.
                currentPage = i + Datpagecnt + 1
                j = currentPage
                流入印刷済flg = True
            End If
        End If

        If 特性印刷済flg = False Then
            font1 = New Font("ＭＳゴシック", 10)

            ' The same 150-unit header allowance and 1.2 pitch as the inflow table, worked out
            ' here with a 10-point font.
            Datlinecnt = (e.MarginBounds.Height - 150) / (font1.GetHeight(e.Graphics) * 1.2)
            Dim Ho As Single
            ' One row per level step, from the lower orifice's HL up to the H of the last 池形状
            ' entry. With HL 100.0, a last H of 105.0 and 水位ピッチ 10, the count is (105 − 100) /
            ' 0.01 = 500, and the loop draws 501 rows, entries 0 to 500 of 放流特性. The array is
            ' indexed by 池形状table.Rows.Count − 1, so the array and the table have to have the same
            ' length.
            Ho = 計算条件.オリフィス(0).HL
            特性件数 = (計算条件.池形状(池形状table.Rows.Count - 1).H - Ho) / (水位ピッチ / 1000)

            Datpagecnt = 特性件数 \ Datlinecnt
            ' This is the same range reduction as the inflow table, using j as the first page.
            ' Given FromPage ≤ ToPage, it amounts to j + Datpagecnt ≥ FromPage.
            If Allprtflg = True Or (((j + Datpagecnt) >= e.PageSettings.PrinterSettings.FromPage) And ((j + Datpagecnt) <= e.PageSettings.PrinterSettings.ToPage) Or (j + Datpagecnt) >= e.PageSettings.PrinterSettings.FromPage Or (j + Datpagecnt) >= e.PageSettings.PrinterSettings.ToPage) Then

                ' This skip-ahead works like the inflow one: whole pages of Datlinecnt rows are
                ' jumped so that page FromPage starts at the right level row.
                If Allprtflg = False Then
                    If currentPage < e.PageSettings.PrinterSettings.FromPage Then
                        特性idx = (e.PageSettings.PrinterSettings.FromPage - currentPage) * Datlinecnt + 1
                        currentPage = e.PageSettings.PrinterSettings.FromPage
                    End If
                End If
                s = "Ⅴ．放流特性"
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "貯水位高"
                dtc = 40
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 9)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 20, Printy + font1.GetHeight(e.Graphics))


                s = "下段ｵﾘﾌｨｽ"
                dtc = 80
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "放流量"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 8, Printy + font1.GetHeight(e.Graphics) * 2)

                ' The upper-orifice column appears only when UperOriflg is True. Later headings
                ' are placed relative to the previous one, so adding or removing a column here
                ' moves all of them, and the fixed data offsets further down have to be kept in
                ' step by hand.
                If 計算条件.UperOriflg = True Then
                    s = "上段ｵﾘﾌｨｽ"
                    dtc = 95
                    Printx = Printx + dtc
                    dtc = 0
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                    s = "放流量"
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                    s = "(m3/sec)"
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 8, Printy + font1.GetHeight(e.Graphics) * 2)
                End If

                s = "洪水吐き"
                dtc = 95
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "放流量"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 5, Printy + font1.GetHeight(e.Graphics))

                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy + font1.GetHeight(e.Graphics) * 2)

                s = "放流量合計"
                dtc = 85
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                s = "湛水面積"
                dtc = 110
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m2)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 20, Printy + font1.GetHeight(e.Graphics))

                s = "貯留量"
                dtc = 120
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m3)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 15, Printy + font1.GetHeight(e.Graphics))

                ' The headings run to three lines (name, a second word and the unit), so the data
                ' start 35 lower instead of the 20 used in the other tables.
                Printy = Printy + 35
                PrDatx1 = 100
                u = 1
                ' The loop reads entries 0 to 特性件数 of 放流特性, following the same per-page count and
                ' carry-over as the inflow table.
                While 特性idx <= 特性件数 + 1

                    s = Format(計算結果.放流特性(特性idx - 1).H, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1
                    Printy = Printy + font1.GetHeight(e.Graphics) * 1.2
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.放流特性(特性idx - 1).BotmOrQo, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 80
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                    ' There are two column layouts, with right edges measured from Left+100. With
                    ' the upper orifice, TopOrQo is at +175 and the rest move right: KoQo +260, Qo
                    ' +355, F +470, Vol +580. Without it, KoQo is at +165, Qo +260, F +375 and Vol
                    ' +490.
                    If 計算条件.UperOriflg = True Then
                        s = Format(計算結果.放流特性(特性idx - 1).TopOrQo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 175
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = Format(計算結果.放流特性(特性idx - 1).KoQo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 260
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = Format(計算結果.放流特性(特性idx - 1).Qo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 355
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = Format(計算結果.放流特性(特性idx - 1).F, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 470
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                        s = Format(計算結果.放流特性(特性idx - 1).Vol, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 580
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                    Else
                        s = Format(計算結果.放流特性(特性idx - 1).KoQo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 165
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = Format(計算結果.放流特性(特性idx - 1).Qo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 260
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = Format(計算結果.放流特性(特性idx - 1).F, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 375
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                        s = Format(計算結果.放流特性(特性idx - 1).Vol, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 490
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                    End If

                    If u >= Datlinecnt Then
                        特性idx += 1
                        Exit While
                    End If
                    特性idx += 1
                    u += 1
                End While

                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    k = currentPage
                    ' The flag is set only after the last level row has been drawn. Until then k
                    ' is simply overwritten with each new page number.
                    If 特性idx > 特性件数 + 1 Then
                        特性印刷済flg = True
                    End If
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                ' Out of range. The skip is counted from j, the table's first page, in the same
                ' way as the inflow table.
                currentPage = j + Datpagecnt + 1
                k = currentPage
                特性印刷済flg = True
            End If
        End If
        ' Storage-analysis table. Rows come from 計算打切時間 rather than the rainfall duration, so this
        ' table covers the whole computation period. For 48 hours at 10 minutes that is 289, and
        ' the loop draws entries 0 to 289.
        If 貯留印刷済flg = False Then
            font1 = New Font("ＭＳゴシック", 9)

            ' 165 units are kept free for the header here instead of 150, using the 9-point font
            ' that the rows are drawn in.
            Datlinecnt = (e.MarginBounds.Height - 165) / (font1.GetHeight(e.Graphics) * 1.2)
            貯留件数 = 計算条件.降雨条件.計算打切時間 * (60 / 計算条件.降雨条件.計算時間間隔) + 1
            Datpagecnt = 貯留件数 \ Datlinecnt
            ' Given FromPage ≤ ToPage, this reduces to k + Datpagecnt ≥ FromPage, where k is the
            ' first page of this table.
            If Allprtflg = True Or (((k + Datpagecnt) >= e.PageSettings.PrinterSettings.FromPage) And ((k + Datpagecnt) <= e.PageSettings.PrinterSettings.ToPage) Or (k + Datpagecnt) >= e.PageSettings.PrinterSettings.FromPage Or (k + Datpagecnt) >= e.PageSettings.PrinterSettings.ToPage) Then
                If Allprtflg = False Then
                    If currentPage < e.PageSettings.PrinterSettings.FromPage Then
                        貯留idx = (e.PageSettings.PrinterSettings.FromPage - currentPage) * Datlinecnt + 1
                        currentPage = e.PageSettings.PrinterSettings.FromPage
                    End If
                End If
                s = "Ⅵ．貯留解析"
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "降雨時間"
                dtc = 50
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 9)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "降雨時刻"
                dtc = 80
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "流入量"
                dtc = 100
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx - 5, Printy + font1.GetHeight(e.Graphics))

                s = "放流量"
                dtc = 80
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx - 5, Printy + font1.GetHeight(e.Graphics))

                s = "貯水位"
                dtc = 80
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                s = "湛水面積"
                dtc = 100
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m2)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 15, Printy + font1.GetHeight(e.Graphics))

                s = "貯留量"
                dtc = 120
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "(m3)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                Printy = Printy + 20
                PrDatx1 = 100
                u = 1
                While 貯留idx <= 貯留件数 + 1

                    ' Right edges are Left+100 for RTime, +180 for the time, +275 for QIn, +355
                    ' for Qo, +435 for H, +550 for F and +660 for Vol.
                    s = 計算結果.貯留量(貯留idx - 1).RTime
                    Printx = e.MarginBounds.Left + PrDatx1
                    Printy = Printy + font1.GetHeight(e.Graphics) * 1.2
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = 計算結果.貯留量(貯留idx - 1).RHour & "：" & Format(計算結果.貯留量(貯留idx - 1).RMine, "00")
                    Printx = e.MarginBounds.Left + PrDatx1 + 80
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.貯留量(貯留idx - 1).QIn, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 175
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.貯留量(貯留idx - 1).Qo, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 255
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.貯留量(貯留idx - 1).H, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 335
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.貯留量(貯留idx - 1).F, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 450
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.貯留量(貯留idx - 1).Vol, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 560
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    ' A page holds at most Datlinecnt rows, and the cursor steps past the last row
                    ' drawn before the loop exits.
                    If u >= Datlinecnt Then
                        貯留idx += 1
                        Exit While
                    End If
                    貯留idx += 1
                    u += 1
                End While

                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    l = currentPage
                    ' l follows each new page, so when this table is finished it holds the first
                    ' page of the discharge-breakdown table.
                    If 貯留idx > 貯留件数 + 1 Then
                        貯留印刷済flg = True
                    End If
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                ' The skip counts from currentPage. On arrival this equals k, because both paths
                ' of the previous section leave k and currentPage the same.
                currentPage = currentPage + Datpagecnt + 1
                l = currentPage
                貯留印刷済flg = True
            End If
        End If

        ' Discharge-breakdown table. It uses the same row count and row pitch as the storage table
        ' and reads the same 貯留量 array through its own cursor, 放流idx, so both tables list the same
        ' time steps.
        If 放流印刷済flg = False Then
            font1 = New Font("ＭＳゴシック", 9)

            Datlinecnt = (e.MarginBounds.Height - 165) / (font1.GetHeight(e.Graphics) * 1.2)
            貯留件数 = 計算条件.降雨条件.計算打切時間 * (60 / 計算条件.降雨条件.計算時間間隔) + 1
            Datpagecnt = 貯留件数 \ Datlinecnt
            ' Given FromPage ≤ ToPage, this reduces to l + Datpagecnt ≥ FromPage, where l is the
            ' first page of this table.
            If Allprtflg = True Or (((l + Datpagecnt) >= e.PageSettings.PrinterSettings.FromPage) And ((l + Datpagecnt) <= e.PageSettings.PrinterSettings.ToPage) Or (l + Datpagecnt) >= e.PageSettings.PrinterSettings.FromPage Or (l + Datpagecnt) >= e.PageSettings.PrinterSettings.ToPage) Then
                If Allprtflg = False Then
                    If currentPage < e.PageSettings.PrinterSettings.FromPage Then
                        放流idx = (e.PageSettings.PrinterSettings.FromPage - currentPage) * Datlinecnt + 1
                        currentPage = e.PageSettings.PrinterSettings.FromPage
                    End If
                End If
                s = "Ⅶ．放流量の内訳"
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "降雨時間"
                dtc = 50
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 9)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "降雨時刻"
                dtc = 80
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "貯水位"
                dtc = 80
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                s = "下段ｵﾘﾌｨｽ"
                dtc = 70
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "放流量"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))
                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 8, Printy + font1.GetHeight(e.Graphics) * 2)
                If 計算条件.UperOriflg = True Then
                    s = "上段ｵﾘﾌｨｽ"
                    dtc = 90
                    Printx = Printx + dtc
                    dtc = 0
                    Printy = Printy + dtc
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                    s = "放流量"
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))
                    s = "(m3/sec)"
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 8, Printy + font1.GetHeight(e.Graphics) * 2)
                End If

                s = "洪水吐き"
                dtc = 90
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "放流量"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 5, Printy + font1.GetHeight(e.Graphics))
                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 2, Printy + font1.GetHeight(e.Graphics) * 2)

                s = "放流量合計"
                dtc = 90
                Printx = Printx + dtc
                dtc = 0
                Printy = Printy + dtc
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)
                s = "(m3/sec)"
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx + 10, Printy + font1.GetHeight(e.Graphics))

                Printy = Printy + 35
                PrDatx1 = 100
                u = 1
                ' The loop bound reuses 貯留件数, worked out again just above from the same cutoff
                ' time and interval.
                While 放流idx <= 貯留件数 + 1

                    s = 計算結果.貯留量(放流idx - 1).RTime
                    Printx = e.MarginBounds.Left + PrDatx1
                    Printy = Printy + font1.GetHeight(e.Graphics) * 1.2
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = 計算結果.貯留量(放流idx - 1).RHour & "：" & Format(計算結果.貯留量(放流idx - 1).RMine, "00")
                    Printx = e.MarginBounds.Left + PrDatx1 + 80
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.貯留量(放流idx - 1).H, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 155
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    s = Format(計算結果.貯留量(放流idx - 1).BotmOrQo, "#,##0.##0")
                    Printx = e.MarginBounds.Left + PrDatx1 + 235
                    e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    ' Right edges are measured from Left+100. With the upper orifice the columns
                    ' are TopOrQo +325, KoQo +410 and Qo +510. Without it they are KoQo +320 and
                    ' Qo +420. The earlier columns are the same in both layouts.
                    If 計算条件.UperOriflg = True Then
                        s = Format(計算結果.貯留量(放流idx - 1).TopOrQo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 325
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = Format(計算結果.貯留量(放流idx - 1).KoQo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 410
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = Format(計算結果.貯留量(放流idx - 1).Qo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 510
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)
                    Else
                        s = Format(計算結果.貯留量(放流idx - 1).KoQo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 320
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                        s = Format(計算結果.貯留量(放流idx - 1).Qo, "#,##0.##0")
                        Printx = e.MarginBounds.Left + PrDatx1 + 420
                        e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy, sf1)

                    End If

                    If u >= Datlinecnt Then
                        放流idx += 1
                        Exit While
                    End If
                    放流idx += 1
                    u += 1
                End While

                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    ' As in the other tables, the flag is set only once the cursor has passed the
                    ' last entry.
                    If 放流idx > 貯留件数 + 1 Then
                        放流印刷済flg = True
                    End If
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                ' Out of range. The skip is counted from currentPage, which equals l on arrival.
                currentPage = currentPage + Datpagecnt + 1
                放流印刷済flg = True
            End If
        End If

        ' First graph page, with two charts, each 550 wide and 350 tall, starting 100 right of the
        ' margin. The rainfall chart hangs from its top edge at Top+100 and its values grow
        ' downward. The flow chart stands on a base line at Top+900 and its values grow upward.
        If グラフ１済flg = False Then
            If Allprtflg = True Or ((currentPage >= e.PageSettings.PrinterSettings.FromPage) And (currentPage <= e.PageSettings.PrinterSettings.ToPage)) Then
                s = "Ⅷ．グラフ"
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "降 雨 波 形"
                dtc = 20
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' Three sides are drawn: the top edge and the two verticals down to Top+450. The
                ' bottom stays open.
                Dim lp1 As New Pen(Color.Black, 1)
                PrDatx1 = e.MarginBounds.Left + 100
                PrDatx2 = e.MarginBounds.Left + 650
                PrDaty1 = e.MarginBounds.Top + 100
                PrDaty2 = e.MarginBounds.Top + 100
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                PrDatx1 = e.MarginBounds.Left + 100
                PrDatx2 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 100
                PrDaty2 = e.MarginBounds.Top + 450
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                PrDatx1 = e.MarginBounds.Left + 650
                PrDatx2 = e.MarginBounds.Left + 650
                PrDaty1 = e.MarginBounds.Top + 100
                PrDaty2 = e.MarginBounds.Top + 450
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                Dim i2 As Short
                Dim k2 As Single
                Dim Max件数 As Integer
                ' One step per time interval over the rainfall duration. Tick spacing uses 550 /
                ' (Max件数 + 1). The curve below switches to 550 / Max件数 so that its last point
                ' lands on the right side at Left+650. For 24 hours at 10 minutes that is 145
                ' steps, or about 3.79 units per step for the curve.
                Max件数 = 計算条件.降雨条件.降雨継続時間 * (60 / 計算条件.降雨条件.計算時間間隔) + 1
                k2 = 550 / (Max件数 + 1)

                Dim ymax As Double
                Dim yline As Double
                ' The axis top and gridline pitch come from the peak R at QinMaxidx. A peak of
                ' 37.2 gives ymax 40 with gridlines every 5.
                Call Yaxisset(計算結果.流入量(計算結果.MaxIdx.QinMaxidx).R, ymax, yline)

                Dim kijun As Double
                Dim 縮尺 As Single
                ' Units per mm of rainfall R. With ymax = 100 this is 350 / 100 = 3.5, so 40 mm plots
                ' 140 units below the top edge.
                縮尺 = 350 / ymax
                ' Gridlines start one pitch from the zero edge. The zero label is drawn separately
                ' just below.
                kijun = yline

                Dim lp2 As New Pen(Color.Black, 0.5)
                lp2.DashStyle = DashStyle.Dash
                lp2.DashOffset = 3

                s = Format(0, "#,##0.##0") & " mm"
                font1 = New Font("ＭＳゴシック", 9)
                PrDatx1 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 100
                ' Labels are right-aligned at the left axis and raised half a font height, so each
                ' one is centred on its gridline.
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics) / 2, sf1)
                ' Gridlines continue while kijun ≤ ymax, so the last one normally falls on ymax
                ' itself, 350 below the top edge.
                Do While kijun <= ymax

                    PrDatx1 = e.MarginBounds.Left + 100
                    PrDatx2 = e.MarginBounds.Left + 650
                    PrDaty1 = e.MarginBounds.Top + 100 + kijun * 縮尺
                    PrDaty2 = e.MarginBounds.Top + 100 + kijun * 縮尺
                    e.Graphics.DrawLine(lp2, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    s = Format(kijun, "#,##0.##0") & " mm"
                    e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics) / 2, sf1)
                    kijun = kijun + yline
                Loop

                i2 = 0
                lp2.DashStyle = DashStyle.Solid

                ' Ticks are placed every 6 hours from 0 up to the duration. The x of hour i2 is
                ' the step number Fix(i2 / duration × Max件数) times the spacing, so for 24 hours
                ' and 145 steps, hour 6 is step Fix(36.25) = 36. A duration that is not a multiple
                ' of 6 gets no tick at its end.
                Do While i2 <= 計算条件.降雨条件.降雨継続時間
                    PrDatx1 = e.MarginBounds.Left + 100 + Fix(i2 / 計算条件.降雨条件.降雨継続時間 * Max件数) * k2
                    PrDaty1 = e.MarginBounds.Top + 90
                    PrDatx2 = e.MarginBounds.Left + 100 + Fix(i2 / 計算条件.降雨条件.降雨継続時間 * Max件数) * k2
                    PrDaty2 = e.MarginBounds.Top + 100
                    e.Graphics.DrawLine(lp2, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    s = i2 & "時間"
                    ' The hour labels sit one font height above the tick tops and are centred with
                    ' sf2.
                    e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics), sf2)
                    i2 += 6
                Loop

                i2 = 1
                Dim lp3 As New Pen(Color.Blue, 1)
                k2 = 550 / Max件数
                ' Segment i2 joins entries i2 − 1 and i2, so the Max件数 segments need Max件数 + 1
                ' entries of 流入量, indexes 0 to Max件数.
                Do While i2 <= Max件数
                    PrDatx1 = e.MarginBounds.Left + 100 + (i2 - 1) * k2
                    PrDaty1 = e.MarginBounds.Top + 100 + 計算結果.流入量(i2 - 1).R * 縮尺
                    PrDatx2 = e.MarginBounds.Left + 100 + i2 * k2
                    PrDaty2 = e.MarginBounds.Top + 100 + 計算結果.流入量(i2).R * 縮尺
                    e.Graphics.DrawLine(lp3, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    i2 += 1
                Loop
                ' The legend sample is drawn in the same blue pen as the curve, 20 below the
                ' chart's vertical sides, with its label starting where the sample ends.
                PrDatx1 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 470
                PrDatx2 = e.MarginBounds.Left + 150
                PrDaty2 = e.MarginBounds.Top + 470
                e.Graphics.DrawLine(lp3, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                s = "雨量"
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx2, PrDaty2 - font1.GetHeight(e.Graphics) / 2)

                ' Printx and Printy still hold the position of the first chart's title, so this
                ' title lands at Left+40, Top+500, fifty units above the second box.
                s = "流入量と放流量"
                dtc = 20
                Printx = Printx + dtc
                dtc = 470
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The three drawn sides are the base line at Top+900 and the two verticals up to
                ' Top+550. The top stays open.
                Dim lp4 As New Pen(Color.Black, 1)
                PrDatx1 = e.MarginBounds.Left + 100
                PrDatx2 = e.MarginBounds.Left + 650
                PrDaty1 = e.MarginBounds.Top + 900
                PrDaty2 = e.MarginBounds.Top + 900
                e.Graphics.DrawLine(lp4, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                PrDatx1 = e.MarginBounds.Left + 100
                PrDatx2 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 550
                PrDaty2 = e.MarginBounds.Top + 900
                e.Graphics.DrawLine(lp4, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                PrDatx1 = e.MarginBounds.Left + 650
                PrDatx2 = e.MarginBounds.Left + 650
                PrDaty1 = e.MarginBounds.Top + 550
                PrDaty2 = e.MarginBounds.Top + 900
                e.Graphics.DrawLine(lp4, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                ' The flow chart's time axis spans the cutoff period, not the rainfall duration,
                ' so for the same interval its steps are narrower than those of the rainfall
                ' chart.
                Max件数 = 計算条件.降雨条件.計算打切時間 * (60 / 計算条件.降雨条件.計算時間間隔) + 1
                k2 = 550 / (Max件数 + 1)

                ' The axis has to cover both curves, so it is scaled to the larger of QIn at
                ' QinMaxidx and Qo at QoutMaxidx, both read from 貯留量.
                If 計算結果.貯留量(計算結果.MaxIdx.QinMaxidx).QIn >= 計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).Qo Then
                    Call Yaxisset(計算結果.貯留量(計算結果.MaxIdx.QinMaxidx).QIn, ymax, yline)
                Else
                    Call Yaxisset(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).Qo, ymax, yline)
                End If

                縮尺 = 350 / ymax
                kijun = yline

                lp2 = New Pen(Color.Black, 0.5)
                lp2.DashStyle = DashStyle.Dash
                lp2.DashOffset = 3

                s = Format(0, "#,##0.##0") & "m3/sec"
                font1 = New Font("ＭＳゴシック", 9)
                PrDatx1 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 900
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics) / 2, sf1)
                Do While kijun <= ymax

                    PrDatx1 = e.MarginBounds.Left + 100
                    PrDatx2 = e.MarginBounds.Left + 650
                    ' Values rise from the base line: with ymax 2 and 縮尺 175, a gridline at 0.5
                    ' sits 87.5 above Top+900.
                    PrDaty1 = e.MarginBounds.Top + 900 - kijun * 縮尺
                    PrDaty2 = e.MarginBounds.Top + 900 - kijun * 縮尺
                    e.Graphics.DrawLine(lp2, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    s = Format(kijun, "#,##0.##0") & "m3/sec"
                    e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics) / 2, sf1)
                    kijun = kijun + yline
                Loop

                i2 = 0
                lp2.DashStyle = DashStyle.Solid

                ' Tick x here multiplies the unrounded fraction of the cutoff time by the step
                ' count, so ticks can fall between steps. The labels go one font height below the
                ' base line.
                Do While i2 <= 計算条件.降雨条件.計算打切時間
                    PrDatx1 = e.MarginBounds.Left + 100 + (i2 / 計算条件.降雨条件.計算打切時間) * Max件数 * k2
                    PrDaty1 = e.MarginBounds.Top + 900
                    PrDatx2 = e.MarginBounds.Left + 100 + (i2 / 計算条件.降雨条件.計算打切時間) * Max件数 * k2
                    PrDaty2 = e.MarginBounds.Top + 910
                    e.Graphics.DrawLine(lp2, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    s = i2 & "時間"
                    e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 + font1.GetHeight(e.Graphics), sf2)
                    i2 += 6
                Loop

                i2 = 1
                Dim lp5 As New Pen(Color.Blue, 1)
                k2 = 550 / Max件数
                ' The inflow curve uses 貯留量.QIn over the cutoff period, not 流入量, so it shares the
                ' outflow curve's x range. It reads Max件数 + 1 entries.
                Do While i2 <= Max件数
                    PrDatx1 = e.MarginBounds.Left + 100 + (i2 - 1) * k2
                    PrDaty1 = e.MarginBounds.Top + 900 - 計算結果.貯留量(i2 - 1).QIn * 縮尺
                    PrDatx2 = e.MarginBounds.Left + 100 + i2 * k2
                    PrDaty2 = e.MarginBounds.Top + 900 - 計算結果.貯留量(i2).QIn * 縮尺
                    e.Graphics.DrawLine(lp5, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    i2 += 1
                Loop
                PrDatx1 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 940
                PrDatx2 = e.MarginBounds.Left + 150
                PrDaty2 = e.MarginBounds.Top + 940
                e.Graphics.DrawLine(lp5, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                s = "流入量"
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx2, PrDaty2 - font1.GetHeight(e.Graphics) / 2)

                ' The outflow curve shares the inflow curve's scale 縮尺 and x spacing, so the
                ' two can be compared directly.
                i2 = 1
                Dim lp6 As New Pen(Color.Magenta, 1)
                Do While i2 <= Max件数
                    PrDatx1 = e.MarginBounds.Left + 100 + (i2 - 1) * k2
                    PrDaty1 = e.MarginBounds.Top + 900 - 計算結果.貯留量(i2 - 1).Qo * 縮尺
                    PrDatx2 = e.MarginBounds.Left + 100 + i2 * k2
                    PrDaty2 = e.MarginBounds.Top + 900 - 計算結果.貯留量(i2).Qo * 縮尺
                    e.Graphics.DrawLine(lp6, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    i2 += 1
                Loop
                ' Both legends sit 40 below the base line: inflow at Left+100 and outflow at
                ' Left+200, each followed by its label.
                PrDatx1 = e.MarginBounds.Left + 200
                PrDaty1 = e.MarginBounds.Top + 940
                PrDatx2 = e.MarginBounds.Left + 250
                PrDaty2 = e.MarginBounds.Top + 940
                e.Graphics.DrawLine(lp6, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                s = "放流量"
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx2, PrDaty2 - font1.GetHeight(e.Graphics) / 2)


                ' This page finishes the first graph section whether the job ends here or
                ' continues to the second graph page.
                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    グラフ１済flg = True
                    e.HasMorePages = True
                End If
                Exit Sub
            Else
                currentPage += 1
                グラフ１済flg = True
            End If
        End If
        ' Second graph page: a water-level chart on a base line at Top+430 and a storage-volume
        ' chart on a base line at Top+900, both over the cutoff period.
        If グラフ２済flg = False Then
            If Allprtflg = True Or ((currentPage >= e.PageSettings.PrinterSettings.FromPage) And (currentPage <= e.PageSettings.PrinterSettings.ToPage)) Then
                s = "Ⅷ．グラフ"
                Printx = e.MarginBounds.Left
                Printy = e.MarginBounds.Top
                font1 = New Font("ＭＳゴシック", 12)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                s = "貯 水 位"
                dtc = 20
                Printx = Printx + dtc
                dtc = 30
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                ' The level box is open at the top. Its base is at Top+430 and its sides rise to
                ' Top+80.
                Dim lp1 As New Pen(Color.Black, 1)
                PrDatx1 = e.MarginBounds.Left + 100
                PrDatx2 = e.MarginBounds.Left + 650
                PrDaty1 = e.MarginBounds.Top + 430
                PrDaty2 = e.MarginBounds.Top + 430
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                PrDatx1 = e.MarginBounds.Left + 100
                PrDatx2 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 80
                PrDaty2 = e.MarginBounds.Top + 430
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                PrDatx1 = e.MarginBounds.Left + 650
                PrDatx2 = e.MarginBounds.Left + 650
                PrDaty1 = e.MarginBounds.Top + 80
                PrDaty2 = e.MarginBounds.Top + 430
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                Dim i2 As Short
                Dim k2 As Single
                Dim Max件数 As Integer
                Max件数 = 計算条件.降雨条件.計算打切時間 * (60 / 計算条件.降雨条件.計算時間間隔) + 1
                k2 = 550 / (Max件数 + 1)

                Dim ymax As Double
                Dim yline As Double
                ' Passing the first 池形状 H as Mindata makes the band follow the level range rather
                ' than the absolute level, but ymax is still stepped up from the band unit to just
                ' above the absolute peak. With H from 100.0 to a peak of 105.3, the range 5.3
                ' gives unit 1, so ymax = 106 and yline = 1.
                Call Yaxisset(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).H, ymax, yline, 計算条件.池形状(0).H)

                Dim kijun As Double
                Dim 縮尺 As Single
                縮尺 = 350 / (ymax - 計算条件.オリフィス(0).HL)
                ' The scale spans HL to ymax, so the base line stands for the lower orifice's HL
                ' rather than zero. With HL 100 and ymax 106 that is 350 / 6 ≈ 58.3 units per unit
                ' of level. kijun climbs from one pitch through every value up to ymax.
                kijun = yline

                Dim lp2 As New Pen(Color.Black, 0.5)
                lp2.DashStyle = DashStyle.Dash
                lp2.DashOffset = 3

                s = Format(計算条件.オリフィス(0).HL, "#,##0.##0") & " m"
                font1 = New Font("ＭＳゴシック", 9)
                PrDatx1 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 430
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics) / 2, sf1)
                Do While kijun <= ymax
                    ' Only gridlines above HL are drawn, so in the example only 101 to 106 appear.
                    ' The base line itself carries the HL label drawn just above.
                    If kijun > 計算条件.オリフィス(0).HL Then
                        PrDatx1 = e.MarginBounds.Left + 100
                        PrDatx2 = e.MarginBounds.Left + 650
                        PrDaty1 = e.MarginBounds.Top + 430 - (kijun - 計算条件.オリフィス(0).HL) * 縮尺
                        PrDaty2 = e.MarginBounds.Top + 430 - (kijun - 計算条件.オリフィス(0).HL) * 縮尺
                        e.Graphics.DrawLine(lp2, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                        s = Format(kijun, "#,##0.##0") & " m"
                        e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics) / 2, sf1)
                    End If
                    kijun = kijun + yline
                Loop

                i2 = 0
                lp2.DashStyle = DashStyle.Solid

                Do While i2 <= 計算条件.降雨条件.計算打切時間
                    PrDatx1 = e.MarginBounds.Left + 100 + Fix(i2 / 計算条件.降雨条件.計算打切時間 * Max件数) * k2
                    PrDaty1 = e.MarginBounds.Top + 430
                    PrDatx2 = e.MarginBounds.Left + 100 + Fix(i2 / 計算条件.降雨条件.計算打切時間 * Max件数) * k2
                    PrDaty2 = e.MarginBounds.Top + 440
                    e.Graphics.DrawLine(lp2, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    s = i2 & "時間"
                    ' The hour labels start at the bottom of their 10-unit ticks and are centred
                    ' with sf2.
                    e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty2, sf2)
                    i2 += 6
                Loop

                i2 = 1
                Dim lp3 As New Pen(Color.Blue, 1)
                k2 = 550 / Max件数
                ' Each point is plotted by its height above HL. An H below HL would fall under the
                ' base line.
                Do While i2 <= Max件数
                    PrDatx1 = e.MarginBounds.Left + 100 + (i2 - 1) * k2
                    PrDaty1 = e.MarginBounds.Top + 430 - (計算結果.貯留量(i2 - 1).H - 計算条件.オリフィス(0).HL) * 縮尺
                    PrDatx2 = e.MarginBounds.Left + 100 + i2 * k2
                    PrDaty2 = e.MarginBounds.Top + 430 - (計算結果.貯留量(i2).H - 計算条件.オリフィス(0).HL) * 縮尺
                    e.Graphics.DrawLine(lp3, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    i2 += 1
                Loop
                PrDatx1 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 470
                PrDatx2 = e.MarginBounds.Left + 150
                PrDaty2 = e.MarginBounds.Top + 470
                e.Graphics.DrawLine(lp3, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                s = "貯水位"
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx2, PrDaty2 - font1.GetHeight(e.Graphics) / 2)


                ' Printx and Printy still hold the position of the level chart's title, so this
                ' title lands at Left+40, Top+500, as on the first graph page.
                s = "貯 留 量"
                dtc = 20
                Printx = Printx + dtc
                dtc = 470
                Printy = Printy + dtc
                font1 = New Font("ＭＳゴシック", 11)
                e.Graphics.DrawString(s, font1, Brushes.Black, Printx, Printy)

                lp1 = New Pen(Color.Black, 1)
                PrDatx1 = e.MarginBounds.Left + 100
                PrDatx2 = e.MarginBounds.Left + 650
                PrDaty1 = e.MarginBounds.Top + 900
                PrDaty2 = e.MarginBounds.Top + 900
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                PrDatx1 = e.MarginBounds.Left + 100
                PrDatx2 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 550
                PrDaty2 = e.MarginBounds.Top + 900
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                PrDatx1 = e.MarginBounds.Left + 650
                PrDatx2 = e.MarginBounds.Left + 650
                PrDaty1 = e.MarginBounds.Top + 550
                PrDaty2 = e.MarginBounds.Top + 900
                e.Graphics.DrawLine(lp1, PrDatx1, PrDaty1, PrDatx2, PrDaty2)

                Max件数 = 計算条件.降雨条件.計算打切時間 * (60 / 計算条件.降雨条件.計算時間間隔) + 1
                k2 = 550 / (Max件数 + 1)

                ' The volume axis comes from Vol at QoutMaxidx with the default Mindata of 0, so
                ' the base line stands for zero volume.
                Call Yaxisset(計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx).Vol, ymax, yline)

                縮尺 = 350 / ymax
                kijun = yline

                lp2 = New Pen(Color.Black, 0.5)
                lp2.DashStyle = DashStyle.Dash
                lp2.DashOffset = 3

                s = Format(0, "#,##0.##0") & "m3"
                font1 = New Font("ＭＳゴシック", 9)
                PrDatx1 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 900
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics) / 2, sf1)

                Do While kijun <= ymax
                    PrDatx1 = e.MarginBounds.Left + 100
                    PrDatx2 = e.MarginBounds.Left + 650
                    PrDaty1 = e.MarginBounds.Top + 900 - kijun * 縮尺
                    PrDaty2 = e.MarginBounds.Top + 900 - kijun * 縮尺
                    e.Graphics.DrawLine(lp2, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    s = Format(kijun, "#,##0.##0") & "m3"
                    e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 - font1.GetHeight(e.Graphics) / 2, sf1)
                    kijun = kijun + yline
                Loop

                i2 = 0
                lp2.DashStyle = DashStyle.Solid

                Do While i2 <= 計算条件.降雨条件.計算打切時間
                    PrDatx1 = e.MarginBounds.Left + 100 + Fix(i2 / 計算条件.降雨条件.計算打切時間 * Max件数) * k2
                    PrDaty1 = e.MarginBounds.Top + 900
                    PrDatx2 = e.MarginBounds.Left + 100 + Fix(i2 / 計算条件.降雨条件.計算打切時間 * Max件数) * k2
                    PrDaty2 = e.MarginBounds.Top + 910
                    e.Graphics.DrawLine(lp2, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    s = i2 & "時間"
                    e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx1, PrDaty1 + font1.GetHeight(e.Graphics), sf2)
                    i2 += 6
                Loop

                i2 = 1
                lp3 = New Pen(Color.Magenta, 1)
                k2 = 550 / Max件数
                ' The volume curve reads Max件数 + 1 entries of 貯留量 in magenta, reusing the lp3
                ' variable with a new pen.
                Do While i2 <= Max件数
                    PrDatx1 = e.MarginBounds.Left + 100 + (i2 - 1) * k2
                    PrDaty1 = e.MarginBounds.Top + 900 - 計算結果.貯留量(i2 - 1).Vol * 縮尺
                    PrDatx2 = e.MarginBounds.Left + 100 + i2 * k2
                    PrDaty2 = e.MarginBounds.Top + 900 - 計算結果.貯留量(i2).Vol * 縮尺
                    e.Graphics.DrawLine(lp3, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                    i2 += 1
                Loop
                PrDatx1 = e.MarginBounds.Left + 100
                PrDaty1 = e.MarginBounds.Top + 940
                PrDatx2 = e.MarginBounds.Left + 150
                PrDaty2 = e.MarginBounds.Top + 940
                e.Graphics.DrawLine(lp3, PrDatx1, PrDaty1, PrDatx2, PrDaty2)
                s = "貯留量"
                e.Graphics.DrawString(s, font1, Brushes.Black, PrDatx2, PrDaty2 - font1.GetHeight(e.Graphics) / 2)

                ' No Exit Sub follows. The code falls through to the end, where HasMorePages is
                ' set False and PrintCrea runs, so this page is always the last one, even on the
                ' path that sets HasMorePages True here.
                If currentPage = e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = False
                    PrintCrea()
                Else
                    currentPage += 1
                    グラフ２済flg = True
                    e.HasMorePages = True
                End If
            Else
                グラフ２済flg = True
            End If
        End If
        ' Reached once the second graph page has been drawn or skipped, or when every section is
        ' already done. It ends the job and resets the shared state.
        e.HasMorePages = False
        PrintCrea()
    End Sub

    ''' <summary>
    ''' Chooses an axis maximum and gridline pitch for a peak value. The band is picked from Maxdata
    ''' − Mindata by powers of ten. Within the band, Ymaxdata starts at the band unit and goes up by
    ''' that unit while still ≤ Maxdata, ending at the first multiple above the peak. linepit is
    ''' half a unit while Ymaxdata ≤ 5 units and a full unit beyond that. With a peak of 37.2 and
    ''' Mindata 0, the steps are 10, 20, 30, 40, giving 40 with pitch 5; a peak of 72 gives 80 with
    ''' pitch 10.
    ''' </summary>
    Public Sub Yaxisset(ByVal Maxdata As Double, ByRef Ymaxdata As Double, ByRef linepit As Double, Optional ByVal Mindata As Double = 0)
        Dim x As Double
        x = Maxdata - Mindata
        ' Mindata only affects which band is chosen. The loops compare against Maxdata itself. In
        ' bands after the first, if a loop never runs, linepit keeps whatever value the caller
        ' passed in, and a range of 100000000 or more changes neither output.
        If x < 0.01 Then
            Ymaxdata = 0.001
            ' If Maxdata is already below the starting unit, as a zero peak is, the loop does not
            ' run: Ymaxdata keeps the starting unit and linepit this half unit.
            linepit = 0.0005
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 0.001
                If Ymaxdata <= 0.005 Then
                    linepit = 0.0005
                Else
                    linepit = 0.001
                End If
            End While
        ElseIf x < 0.1 Then
            Ymaxdata = 0.01
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 0.01
                If Ymaxdata <= 0.05 Then
                    linepit = 0.005
                Else
                    linepit = 0.01
                End If
            End While
        ElseIf x < 1 Then
            Ymaxdata = 0.1
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 0.1
                If Ymaxdata <= 0.5 Then
                    linepit = 0.05
                Else
                    linepit = 0.1
                End If
            End While
        ElseIf x < 10 Then
            ' When Mindata shifts the band choice, Maxdata can be far above the unit. A level of
            ' 105.3 with a range of 5.3 walks from 1 to 106 in 105 passes.
            Ymaxdata = 1
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 1
                If Ymaxdata <= 5 Then
                    linepit = 0.5
                Else
                    linepit = 1
                End If
            End While

        ElseIf x < 100 Then
            Ymaxdata = 10
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 10
                If Ymaxdata <= 50 Then
                    linepit = 5
                Else
                    linepit = 10
                End If
            End While
        ElseIf x < 1000 Then
            Ymaxdata = 100
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 100
                If Ymaxdata <= 500 Then
                    linepit = 50
                Else
                    linepit = 100
                End If
            End While
        ElseIf x < 10000 Then
            Ymaxdata = 1000
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 1000
                If Ymaxdata <= 5000 Then
                    linepit = 500
                Else
                    linepit = 1000
                End If
            End While
        ElseIf x < 100000 Then
            Ymaxdata = 10000
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 10000
                If Ymaxdata <= 50000 Then
                    linepit = 5000
                Else
                    linepit = 10000
                End If
            End While
        ElseIf x < 1000000 Then
            Ymaxdata = 100000
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 100000
                If Ymaxdata <= 500000 Then
                    linepit = 50000
                Else
                    linepit = 100000
                End If
            End While
        ElseIf x < 10000000 Then
            Ymaxdata = 1000000
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 1000000
                If Ymaxdata <= 5000000 Then
                    linepit = 500000
                Else
                    linepit = 1000000
                End If
            End While
        ElseIf x < 100000000 Then
            Ymaxdata = 10000000
            While Ymaxdata <= Maxdata
                Ymaxdata = Ymaxdata + 10000000
                If Ymaxdata <= 50000000 Then
                    linepit = 5000000
                Else
                    linepit = 10000000
                End If
            End While
        End If
    End Sub


    ''' <summary>
    ''' Sets every cursor back to row 1, currentPage to 1 and every section flag to False, so the
    ''' next job starts at the cover. i, j, k and l are left as they are, because in each job they
    ''' are assigned before the section that reads them.
    ''' </summary>
    Sub PrintCrea()
        集水idx = 1
        池形idx = 1
        流入idx = 1
        特性idx = 1
        貯留idx = 1
        放流idx = 1
        currentPage = 1
        表紙印刷済flg = False
        条件印刷済flg = False
        諸元印刷済flg = False
        容量印刷済flg = False
        結果印刷済flg = False
        流入印刷済flg = False
        特性印刷済flg = False
        貯留印刷済flg = False
        放流印刷済flg = False
        グラフ１済flg = False
        グラフ２済flg = False
    End Sub

End Module
