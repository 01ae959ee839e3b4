' Draws one report page onto a Graphics in millimetre units: a centred page heading and title, a
' block of instruction lines, then a table of fifteen 12 mm rows in six columns, filled from the
' HoWorkData records chosen by the page number PejiNO. Vertical position is carried in the shared
' InjiTop, which each step moves down from a top margin derived from the printer offsets, so the
' drawing steps must run in order. Long cell text is split on spaces or wrapped by TextHenkan,
' whose result is read back from SyokenPrint and SyokenPrintCount, and the font shrinks to 8 or 6
' points when more lines must fit. The column borders are drawn last, once the table's bottom is
' known, and the pen, font and format are disposed both after normal drawing and on error.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets g.PageUnit to millimetres, so every coordinate below is in mm. PejiNO decides which 15
    ''' records are printed, so the caller must set it for each page: 0 gives records 0 to 14, 1
    ''' gives 15 to 29.
    ''' </summary>
    Private Sub 報告書4面(ByVal g As Drawing.Graphics)
        ' Any runtime error jumps straight to the cleanup at Free1, leaving the rest of the page
        ' undrawn but still disposing the drawing objects.
        On Error GoTo Free1

        'ペン作成
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))   '黒ペン作成
        'フォント
        Dim FontSize As Single
        Dim myFont As Drawing.Font
        FontSize = 9
        ' myFont is replaced many times below, and each replacement disposes the previous instance
        ' first, so only one font is alive at a time and Free1 disposes whichever one is current.
        myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
        'フォーマットクラスの作成
        Dim sf As New System.Drawing.StringFormat()
        Dim strPrint As String = ""
        ' Hold the pieces of a split cell value and are shared by the name, use and work-content
        ' columns.
        Dim work_hoka1 As String = ""
        Dim work_hoka2 As String = ""
        Dim work_hoka3 As String = ""
        Dim work_hoka4 As String = ""
        Dim syo_i As Integer
        Dim ziko As Integer
        ' Keeps the Y of the table's top border so the vertical column rules can be drawn from it
        ' after the last row.
        Dim intary As Object
        Dim sx As Single
        Dim sy As Single
        Dim strSize1 As SizeF
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ' The left margin makes up for the printer's hard offset: an offset of 3 mm gives PLeft
        ' 22, an offset of 5 gives 20, and any offset above 5 gives a fixed 20. The content is 170
        ' mm wide from PLeft.
        If PrOffsetX <= 5 Then
            PLeft = 25 - PrOffsetX
        Else
            PLeft = 20
        End If
        ' The top margin follows the same rule: an offset of 2 gives PTop 13, and any offset above
        ' 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        '頁数を印刷
        InjiTop = PTop + 5
        strPrint = "(第四面)"
        ' A layout width of 3000 keeps short strings on one line when they are measured.
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        ' Centring pattern used throughout: PLeft + (170 − width)/2 centres text across the
        ' content width, and InjiTop − height/2 centres it vertically, so InjiTop marks the middle
        ' of a line, not its top.
        sx = PLeft + (170 - strSize1.Width) / 2
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
        '「所属建築士の業務の実績」の印字
        InjiTop = InjiTop + 10
        strPrint = "所属建築士の業務の実績"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + (170 - strSize1.Width) / 2
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

        InjiTop = InjiTop + 10
        strPrint = "［記入注意］"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        ' Instruction lines are left-aligned at PLeft and spaced 5 mm apart.
        sx = PLeft
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

        InjiTop = InjiTop + 5
        strPrint = "１　当該事業年度における直近のものから順次記入して下さい。"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

        InjiTop = InjiTop + 5
        strPrint = "２　年度をまたぐ物件は、期間の期末を「継続中」として下さい。"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

        InjiTop = InjiTop + 5
        strPrint = "３　昨年度から継続して行った物件も報告が必要です。"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

        InjiTop = InjiTop + 5
        strPrint = "４　報告実績がない場合は「実績なし」と記入して下さい。"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

        InjiTop = InjiTop + 5
        strPrint = "　　ただし、所属建築士が一名の場合、第四面は提出不要です。"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

        InjiTop = InjiTop + 5

        intary = InjiTop
        ' Outer borders use a 0.3 mm pen and inner rules a 0.1 mm pen.
        myPen.Width = 0.3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170, InjiTop)

        'ヘッダー

        InjiTop = InjiTop + 6

        '所属建築士
        strPrint = "所属建築士"
        ' The header row is 12 mm tall: InjiTop has moved 6 mm to its middle and moves another 6
        ' mm to its bottom rule. Two-line labels sit 2 mm above and below the middle, and
        ' single-line labels sit on it. Each label is centred on its column's midpoint at 15,
        ' 42.5, 72.5, 105, 132.5 or 157.5 mm, between the rules at 0, 30, 55, 90, 120, 145 and 170
        ' mm.
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + 15 - strSize1.Width / 2
        sy = InjiTop - 2 - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
        '氏名
        strPrint = "の　氏　名"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + 15 - strSize1.Width / 2
        sy = InjiTop + 2 - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
        '建築物所在地
        strPrint = "建築物所在地"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + 42.5 - strSize1.Width / 2
        sy = InjiTop - 2 - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
        '都道府県
        strPrint = "都 道 府 県"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + 42.5 - strSize1.Width / 2
        sy = InjiTop + 2 - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
        '建築物の用途
        strPrint = "建築物の用途"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + 72.5 - strSize1.Width / 2
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
        '構造及び規模
        strPrint = "構造及び規模"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + 105 - strSize1.Width / 2
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
        '業務内容
        strPrint = "業務内容"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + 132.5 - strSize1.Width / 2
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
        '期間
        strPrint = "期　　間"
        strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
        sx = PLeft + 157.5 - strSize1.Width / 2
        sy = InjiTop - strSize1.Height / 2
        g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

        InjiTop = InjiTop + 6
        ' The thin pen set here is also used for the row rules inside the loop.
        myPen.Width = 0.1
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170, InjiTop)

        '実績行
        For ziko = PejiNO * 15 To 14 + PejiNO * 15
            ' Resets the font to 9 points, because the previous row may have left it at 8 or 6.
            FontSize = 9
            myFont.Dispose()
            myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            InjiTop = InjiTop + 6
            ' HoWorkData is indexed from zero and HoWorkDataCount is a count, so slot ziko holds a
            ' record only while ziko+1 ≤ count. Beyond that the row is left blank but its rule is
            ' still drawn, so the grid always has 15 rows.
            If ziko + 1 > HoWorkDataCount Then
                GoTo WorkDataflg
            End If
            '所属建築士氏名
            work_hoka1 = ""
            work_hoka2 = ""
            work_hoka3 = ""
            work_hoka4 = ""
            ' Column 11 of the record feeds the name column. An empty value draws nothing there
            ' and goes on to the location column.
            strPrint = Trim(HoWorkData(ziko, 11))
            If strPrint = "" Then GoTo SyozokuSyokenEnd
            '２行以上も考慮する
            If InStr(strPrint, " ") > 0 Then
                work_hoka1 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, " ") - 1)
                strPrint = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, " ") + 1)
                If InStr(strPrint, " ") > 0 Then
                    work_hoka2 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, " ") - 1)
                    strPrint = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, " ") + 1)
                    If InStr(strPrint, " ") > 0 Then
                        work_hoka3 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, " ") - 1)
                        work_hoka4 = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, " ") + 1)
                    ElseIf InStr(strPrint, "　") > 0 Then
                        work_hoka3 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, "　") - 1)
                        work_hoka4 = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, "　") + 1)
                    Else
                        work_hoka3 = strPrint
                    End If

                ElseIf InStr(strPrint, "　") > 0 Then
                    work_hoka2 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, "　") - 1)
                    strPrint = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, "　") + 1)
                    If InStr(strPrint, " ") > 0 Then
                        work_hoka3 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, " ") - 1)
                        work_hoka4 = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, " ") + 1)
                    ElseIf InStr(strPrint, "　") > 0 Then
                        work_hoka3 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, "　") - 1)
                        work_hoka4 = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, "　") + 1)
                    Else
                        work_hoka3 = strPrint
                    End If
                Else
                    work_hoka2 = strPrint
                End If

            ElseIf InStr(strPrint, "　") > 0 Then
                work_hoka1 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, "　") - 1)
                strPrint = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, "　") + 1)
                If InStr(strPrint, " ") > 0 Then
                    work_hoka2 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, " ") - 1)
                    strPrint = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, " ") + 1)
                    If InStr(strPrint, " ") > 0 Then
                        work_hoka3 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, " ") - 1)
                        work_hoka4 = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, " ") + 1)
                    ElseIf InStr(strPrint, "　") > 0 Then
                        work_hoka3 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, "　") - 1)
                        work_hoka4 = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, "　") + 1)
                    Else
                        work_hoka3 = strPrint
                    End If
                ElseIf InStr(strPrint, "　") > 0 Then
                    work_hoka2 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, "　") - 1)
                    strPrint = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, "　") + 1)
                    If InStr(strPrint, " ") > 0 Then
                        work_hoka3 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, " ") - 1)
                        work_hoka4 = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, " ") + 1)
                    ElseIf InStr(strPrint, "　") > 0 Then
                        work_hoka3 = Microsoft.VisualBasic.Left(strPrint, InStr(strPrint, "　") - 1)
                        work_hoka4 = Microsoft.VisualBasic.Mid(strPrint, InStr(strPrint, "　") + 1)
                    Else
                        work_hoka3 = strPrint
                    End If
                Else
                    work_hoka2 = strPrint
                End If
            Else
                ' A name with no separator prints on one line at the row middle if it has 6
                ' characters or fewer; a longer one is wrapped by TextHenkan.
                If Len(strPrint) <= 6 Then
                    strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                    sx = PLeft + 2
                    sy = InjiTop - strSize1.Height / 2
                    g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
                    GoTo SyozokuSyokenEnd
                End If
                ' TextHenkan takes its input from TextHenkanMoji and text_moji, and its lines are
                ' then read from SyokenPrint and SyokenPrintCount. They are used at once, before
                ' the use column reuses the same fields with 28 in text_moji.
                TextHenkanMoji = strPrint
                text_moji = 12
                TextHenkan()
                ' Only the first four lines returned in SyokenPrint are drawn.
                If SyokenPrintCount > 4 Then SyokenPrintCount = 4
                ' Line layouts within the 12 mm row: one line sits on the middle, two sit at −1.5
                ' and +1.5 mm, and three at −3, 0 and +3 mm. Four lines switch to 8 points and sit
                ' at −3.9, −1.3, +1.3 and +3.9 mm, 2.6 mm apart.
                If SyokenPrintCount = 1 Then
                    strSize1 = g.MeasureString(SyokenPrint(0), myFont, 3000, sf)
                    sx = PLeft + 2
                    sy = InjiTop - strSize1.Height / 2
                    g.DrawString(SyokenPrint(0), myFont, Brushes.Black, sx, sy)
                ElseIf SyokenPrintCount = 2 Then
                    For syo_i = 1 To SyokenPrintCount
                        strSize1 = g.MeasureString(SyokenPrint(syo_i - 1), myFont, 3000, sf)
                        sx = PLeft + 2
                        sy = InjiTop - 1.5 + 3 * (syo_i - 1) - strSize1.Height / 2
                        g.DrawString(SyokenPrint(syo_i - 1), myFont, Brushes.Black, sx, sy)
                    Next
                ElseIf SyokenPrintCount = 3 Then
                    For syo_i = 1 To SyokenPrintCount
                        strSize1 = g.MeasureString(SyokenPrint(syo_i - 1), myFont, 3000, sf)
                        sx = PLeft + 2
                        sy = InjiTop - 3 + (3 * (syo_i - 1)) - strSize1.Height / 2
                        g.DrawString(SyokenPrint(syo_i - 1), myFont, Brushes.Black, sx, sy)
                    Next
                Else
                    FontSize = 8
                    myFont.Dispose()
                    myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
                    For syo_i = 1 To SyokenPrintCount
                        strSize1 = g.MeasureString(SyokenPrint(syo_i - 1), myFont, 3000, sf)
                        sx = PLeft + 2
                        sy = InjiTop - 3.9 + 2.6 * (syo_i - 1) - strSize1.Height / 2
                        g.DrawString(SyokenPrint(syo_i - 1), myFont, Brushes.Black, sx, sy)
                    Next
                End If

                ' Skips the split-name drawing below, which applies only to values that contained
                ' a separator.
                GoTo SyozokuSyokenEnd
            End If
            FontSize = 9
            myFont.Dispose()
            myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            ' Chooses the layout from the pieces found. Two pieces print at ±1.5 mm and three at
            ' −3, 0 and +3 mm, both at 9 points. Every other combination, including four pieces or
            ' an empty piece left by two adjacent separators, prints all four slots at 8 points,
            ' 2.6 mm apart.
            If work_hoka1 <> "" And work_hoka2 <> "" And work_hoka3 = "" And work_hoka4 = "" Then
                strPrint = work_hoka1
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop - 1.5 - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
                strPrint = work_hoka2
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop + 1.5 - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

            ElseIf work_hoka1 <> "" And work_hoka2 <> "" And work_hoka3 <> "" And work_hoka4 = "" Then
                strPrint = work_hoka1
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop - 3 - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
                strPrint = work_hoka2
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
                strPrint = work_hoka3
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop + 3 - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
            Else
                FontSize = 8
                myFont.Dispose()
                myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
                strPrint = work_hoka1
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop - 3.9 - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
                strPrint = work_hoka2
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop - 1.3 - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
                strPrint = work_hoka3
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop + 1.3 - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
                strPrint = work_hoka4
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 2
                sy = InjiTop + 3.9 - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
            End If
SyozokuSyokenEnd:
            '建築物所在地
            FontSize = 9
            myFont.Dispose()
            myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            ' Location (column 4) is drawn once, centred at 42.5 mm at 9 points, on the row
            ' middle.
            strPrint = HoWorkData(ziko, 4)
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            sx = PLeft + 42.5 - strSize1.Width / 2
            sy = InjiTop - strSize1.Height / 2
            g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
            '２行以上の場合
            strPrint = HoWorkData(ziko, 8)
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            If Len(strPrint) <= 9 Then
                sx = PLeft + 57
                sy = InjiTop - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
            ElseIf Len(strPrint) <= 18 Then
                work_hoka1 = Microsoft.VisualBasic.Left(strPrint, 9)
                work_hoka2 = Microsoft.VisualBasic.Mid(strPrint, 10)
                sx = PLeft + 57
                sy = InjiTop - 2 - strSize1.Height / 2
                g.DrawString(work_hoka1, myFont, Brushes.Black, sx, sy)
                sx = PLeft + 57
                sy = InjiTop + 2 - strSize1.Height / 2
                g.DrawString(work_hoka2, myFont, Brushes.Black, sx, sy)
            Else
                FontSize = 6
                myFont.Dispose()
                myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
                TextHenkanMoji = HoWorkData(ziko, 8)
                text_moji = 28
                TextHenkan()
                If SyokenPrintCount > 2 Then SyokenPrintCount = 2
                If SyokenPrintCount = 1 Then
                    sx = PLeft + 57
                    sy = InjiTop - strSize1.Height / 2
                    g.DrawString(SyokenPrint(0), myFont, Brushes.Black, sx, sy)
                Else
                    For syo_i = 1 To SyokenPrintCount
                        sx = PLeft + 57
                        sy = InjiTop - 2 + (4 * (syo_i - 1)) - strSize1.Height / 2
                        g.DrawString(SyokenPrint(syo_i - 1), myFont, Brushes.Black, sx, sy)
                    Next
                End If
            End If

            ' Structure and scale (columns 9 and 10) always print as two lines at ±2 mm from 92 mm
            ' and share one size: 9 points only if both are 12 bytes or fewer under
            ' Encoding.Default, otherwise 6. The limit counts bytes, so characters that take
            ' several bytes reach it with fewer characters.
            If System.Text.Encoding.Default.GetByteCount(HoWorkData(ziko, 9)) <= 12 And _
                      System.Text.Encoding.Default.GetByteCount(HoWorkData(ziko, 10)) <= 12 Then
                FontSize = 9
                myFont.Dispose()
                myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            Else
                FontSize = 6
                myFont.Dispose()
                myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            End If

            strPrint = HoWorkData(ziko, 9)
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            sx = PLeft + 92
            sy = InjiTop - 2 - strSize1.Height / 2
            g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
            strPrint = HoWorkData(ziko, 10)
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            sx = PLeft + 92
            sy = InjiTop + 2 - strSize1.Height / 2
            g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)


            ' Work content (column 6) is split at its first half-width space, or failing that its
            ' first full-width space, into two lines at ±2 mm from 122 mm. Everything after that
            ' separator stays together on the second line.
            If InStr(HoWorkData(ziko, 6), " ") > 0 Then
                work_hoka1 = Microsoft.VisualBasic.Left(HoWorkData(ziko, 6), InStr(HoWorkData(ziko, 6), " ") - 1)
                work_hoka2 = Microsoft.VisualBasic.Mid(HoWorkData(ziko, 6), InStr(HoWorkData(ziko, 6), " ") + 1)
            ElseIf InStr(HoWorkData(ziko, 6), "　") > 0 Then
                work_hoka1 = Microsoft.VisualBasic.Left(HoWorkData(ziko, 6), InStr(HoWorkData(ziko, 6), "　") - 1)
                work_hoka2 = Microsoft.VisualBasic.Mid(HoWorkData(ziko, 6), InStr(HoWorkData(ziko, 6), "　") + 1)
            Else
                ' Without a separator the value prints as one line on the row middle, at 9 points
                ' up to 12 bytes and 6 points beyond, then jumps past the two-line drawing.
                If System.Text.Encoding.Default.GetByteCount(HoWorkData(ziko, 6)) <= 12 Then
                    FontSize = 9
                    myFont.Dispose()
                    myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
                Else
                    FontSize = 6
                    myFont.Dispose()
                    myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
                End If
                strPrint = HoWorkData(ziko, 6)
                strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
                sx = PLeft + 122
                sy = InjiTop - strSize1.Height / 2
                g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
                GoTo END1
            End If
            ' Both halves share one size: 9 points only if each is 12 bytes or fewer.
            If System.Text.Encoding.Default.GetByteCount(work_hoka1) <= 12 And _
                       System.Text.Encoding.Default.GetByteCount(work_hoka2) <= 12 Then
                FontSize = 9
                myFont.Dispose()
                myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            Else
                FontSize = 6
                myFont.Dispose()
                myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            End If
            strPrint = work_hoka1
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            sx = PLeft + 122
            sy = InjiTop - 2 - strSize1.Height / 2
            g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
            strPrint = work_hoka2
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            sx = PLeft + 122
            sy = InjiTop + 2 - strSize1.Height / 2
            g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

END1:
            ' Resets the font to 9 points, because the columns before may have left it at 6.
            FontSize = 9
            myFont.Dispose()
            myFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            ' Period: the start (column 0) goes on the upper line and the end (column 1) on the
            ' lower line, both from 147 mm. The tilde is right-aligned at 168 mm on the upper
            ' line, 2 mm inside the right border.
            strPrint = HoWorkData(ziko, 0)
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            sx = PLeft + 147
            sy = InjiTop - 2 - strSize1.Height / 2
            g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
            strPrint = "～"
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            sx = PLeft + 168 - strSize1.Width
            sy = InjiTop - 2 - strSize1.Height / 2
            g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)
            strPrint = HoWorkData(ziko, 1)
            strSize1 = g.MeasureString(strPrint, myFont, 3000, sf)
            sx = PLeft + 147
            sy = InjiTop + 2 - strSize1.Height / 2
            g.DrawString(strPrint, myFont, Brushes.Black, sx, sy)

WorkDataflg:
            ' The last slot's bottom rule is not drawn here; the thicker closing border after the
            ' loop replaces it.
            If ziko < 14 + PejiNO * 15 Then
                InjiTop = InjiTop + 6
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170, InjiTop)
            End If
        Next ziko

        ' Moves to the bottom of the last row and closes the table with a 0.3 mm rule. The table
        ' spans 12 mm of header plus 15 × 12 mm of rows, which is 192 mm below intary.
        InjiTop = InjiTop + 6
        myPen.Width = 0.3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170, InjiTop)

        ' Vertical rules run from the saved top to this bottom: the outer edges at 0.3 mm and the
        ' inner column rules at 0.1 mm.
        g.DrawLine(myPen, PLeft, intary, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 170, intary, PLeft + 170, InjiTop)
        myPen.Width = 0.1
        g.DrawLine(myPen, PLeft + 30, intary, PLeft + 30, InjiTop)
        g.DrawLine(myPen, PLeft + 55, intary, PLeft + 55, InjiTop)
        g.DrawLine(myPen, PLeft + 90, intary, PLeft + 90, InjiTop)
        g.DrawLine(myPen, PLeft + 120, intary, PLeft + 120, InjiTop)
        g.DrawLine(myPen, PLeft + 145, intary, PLeft + 145, InjiTop)


' Normal completion falls through into this cleanup as well, so the font, format and pen are
' disposed on both paths.
Free1:
        If myFont IsNot Nothing Then myFont.Dispose()
        If sf IsNot Nothing Then sf.Dispose()
        If myPen IsNot Nothing Then myPen.Dispose()
        Exit Sub
    End Sub
End Class
