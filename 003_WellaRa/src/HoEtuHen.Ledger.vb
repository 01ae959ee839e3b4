' Draws one page of a ruled ledger table, 265 mm wide, onto a Graphics surface measured in
' millimetres. The page has a centred title, a note line, a two-tier header and fifteen numbered
' rows taken from HoWorkData for the page chosen by PejiNO. PLeft and PTop come from PrOffsetX and
' PrOffsetY, and InjiTop then moves down the page as the vertical centre line of each text line.
' Long cell text is split on spaces or at fixed character counts, or it is passed to TextHenkan
' through TextHenkanMoji and text_moji, after which SyokenPrintCount entries of SyokenPrint are
' stacked as separate lines. Horizontal rules are drawn while the rows are laid out, and the
' vertical column rules are drawn once at the end, from the remembered top of the table.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller must set PejiNO, HoWorkDataCount and HoWorkData before the call, and each data
    ''' row is read at indexes 0 through 15. Each call draws rows PejiNO*15 through PejiNO*15+14, so
    ''' a PejiNO of 0 gives the first page. PLeft, PTop and InjiTop are not declared here, so the
    ''' values this method writes to them outlive the call.
    ''' </summary>
    Private Sub 業務記録台帳(ByVal g As System.Drawing.Graphics)
        ' Any runtime error jumps to the handler at the end, which only releases the drawing
        ' objects, so the page keeps whatever was drawn so far and no error reaches the caller.
        On Error GoTo Err_Renamed
        ' The split parts hold up to four pieces of one field: str1h is the first piece, str1m the
        ' second, str1r the third, and str2 is everything after the third separator. They are
        ' cleared before each field is parsed, so pieces from a previous field or row cannot show
        ' up in the next one.
        Dim str1 As String, str1h As String, str1m As String, str1r As String, str2 As String
        ' linep keeps the y of the table's top rule, and lineX keeps the y of the rule that splits
        ' the grouped header. Both are read only when the vertical rules are drawn after the last
        ' row.
        Dim i As Integer, linep As Object, lineX As Object, Fsize As Single
        Dim pen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim k As Integer, myFont As System.Drawing.Font, moziLeft As Single, moziTop As Single, stringFormat1 As System.Drawing.StringFormat, myXSize As System.Drawing.SizeF
        ' Only the title uses 9 point. The font is replaced with a 6 point one before anything
        ' else is drawn.
        Fsize = 9
        myFont = New System.Drawing.Font(InsatuFont, Fsize, System.Drawing.FontStyle.Regular)
        stringFormat1 = New System.Drawing.StringFormat
        str1 = "" : str1h = "" : str1m = "" : str1r = "" : str2 = ""
        ' From here on, every coordinate, offset, measured size and pen width is a distance on
        ' paper in millimetres. The table runs from PLeft to PLeft + 265.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        '印字位置

        If PrOffsetX <= 5 Then
            PLeft = 17 - PrOffsetX
        Else
            PLeft = 12
        End If
        ' This follows the same rule as PLeft, using 15 and 10. An offset of 0 gives 15, an offset
        ' of 5 gives 10, and anything above 5 stays at 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' InjiTop is the vertical centre for the next text. Each draw subtracts half the measured
        ' height, so the text sits centred on that line. The title's centre is 5 mm below PTop.
        InjiTop = PTop + 5
        str1 = "業務記録台帳"
        ' The 3000 mm layout width is far wider than the table, so the title is measured
        ' unwrapped. The next line centres it over the 265 mm table: a title 40 mm wide starts at
        ' PLeft + (265 - 40) / 2 = PLeft + 112.5.
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + (265 - myXSize.Width) / 2
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        InjiTop = InjiTop + 5
        Fsize = 6

        ' The 9 point font is released before the variable is reused. Otherwise it would be
        ' dropped undisposed, because the error handler and the final cleanup only see the current
        ' font.
        myFont.Dispose()
        myFont = New System.Drawing.Font(InsatuFont, Fsize, System.Drawing.FontStyle.Regular)

        str1 = "［記入注意］"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        ' The note lines start at PLeft + 6, the same x as the first inner column rule drawn at
        ' the end.
        moziLeft = PLeft + 6
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        InjiTop = InjiTop + 3
        str1 = "１　○印の数字は、建築士法施行規則第21条第1項の各号に該当する法定事項を示しています。"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 6
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        InjiTop = InjiTop + 5
        ' The top rule's y is saved here because the vertical rules can only be drawn after the
        ' last row, when InjiTop has moved to the bottom of the table.
        linep = InjiTop

        ' The outer frame uses a 0.3 mm pen and the inner rules use 0.1 mm.
        pen.Width = 0.3
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 265, InjiTop)

        ' The header row is 10 mm tall: its centre is 5 mm below the top rule and its bottom rule
        ' is 5 mm below that. Every header label is centred vertically on this centre line.
        InjiTop = InjiTop + 5
        str1 = "番号"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        ' Each header label is centred on the midpoint between its two vertical rules. The number
        ' column runs from PLeft to PLeft + 6, so its centre is 3.
        moziLeft = PLeft + 3 - myXSize.Width / 2
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "契約"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 12.5 - myXSize.Width / 2
        ' Two-line labels sit 1.5 mm above and below the header centre. The three-line label
        ' further down uses 2.5 mm steps instead.
        moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "年月日①"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 12.5 - myXSize.Width / 2
        moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "契約の相手方の"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 29 - myXSize.Width / 2
        moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "氏名又は名称②"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 29 - myXSize.Width / 2
        moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "建築物の"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 45.5 - myXSize.Width / 2
        moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "存在する県"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 45.5 - myXSize.Width / 2
        moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "建築物の住所"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 64 - myXSize.Width / 2
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "建築物の名称"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 86 - myXSize.Width / 2
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "業務の概要③"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        ' 129.5 is the midpoint of the grouped span between the rules at 96 and 163. This group
        ' label sits 2.5 mm above the header centre, in the upper half, while its four sub-labels
        ' sit 2.5 mm below it, in the lower half.
        moziLeft = PLeft + 129.5 - myXSize.Width / 2

        moziTop = InjiTop - 2.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        ' lineX is the header centre. The rules at 109, 124 and 139 start here rather than at
        ' linep, so they divide the lower half of the header and the data rows but leave the group
        ' label's upper half open.
        lineX = InjiTop
        pen.Width = 0.1

        ' This thin rule spans only the grouped columns, from 96 to 163, and separates the group
        ' label from its sub-labels.
        g.DrawLine(pen, PLeft + 96, InjiTop, PLeft + 163, InjiTop)

        str1 = "種　類"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        ' Each sub-label is centred in its own sub-column: 102.5 is (96 + 109) / 2, 116.5 is (109
        ' + 124) / 2, 131.5 is (124 + 139) / 2 and 151 is (139 + 163) / 2.
        moziLeft = PLeft + 102.5 - myXSize.Width / 2
        moziTop = InjiTop + 2.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "工事種別"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 116.5 - myXSize.Width / 2
        moziTop = InjiTop + 2.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "用　途"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 131.5 - myXSize.Width / 2
        moziTop = InjiTop + 2.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "構造・規模"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 151 - myXSize.Width / 2
        moziTop = InjiTop + 2.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "業務終了"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 169.5 - myXSize.Width / 2
        moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "年月日④"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 169.5 - myXSize.Width / 2
        moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "受領"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 182.5 - myXSize.Width / 2
        moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "報酬額⑤"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 182.5 - myXSize.Width / 2
        moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "業務に従事した"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 197 - myXSize.Width / 2
        ' This header label takes three lines at -2.5, 0 and +2.5 mm around the centre, which fill
        ' the 10 mm header row.
        moziTop = InjiTop - 2.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "建築士及び建築"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 197 - myXSize.Width / 2
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "設備士の氏名⑥"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 197 - myXSize.Width / 2
        moziTop = InjiTop + 2.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "業務委託先⑦"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 216.5 - myXSize.Width / 2
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "管理建築士"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 239.5 - myXSize.Width / 2
        moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
        str1 = "の意見⑧"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 239.5 - myXSize.Width / 2
        moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        str1 = "備　考"
        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
        moziLeft = PLeft + 258 - myXSize.Width / 2
        moziTop = InjiTop - (myXSize.Height / 2)
        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

        ' This is the bottom of the header. The first data row's centre is 5 mm below it.
        InjiTop = InjiTop + 5
        pen.Width = 0.1
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 265, InjiTop)

        ' There are always fifteen rows per page, whether or not data exists for them. For
        ' example, PejiNO 2 covers i from 30 to 44.
        For i = PejiNO * 15 To 14 + PejiNO * 15
            ' Each row is 10 mm tall: 5 mm down to the row centre, where its text is centred, then
            ' 5 mm more to its separator rule.
            InjiTop = InjiTop + 5

            ' Row numbers are one-based and continue across pages, so the first row of page index
            ' 2 is numbered 31.
            str1 = CStr(i + 1)
            myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
            moziLeft = PLeft + 3 - myXSize.Width / 2
            moziTop = InjiTop - (myXSize.Height / 2)
            g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

            ' Rows at or past HoWorkDataCount get only their number, and they still get their
            ' rules, so a partly filled page keeps the full fifteen-row grid.
            If HoWorkDataCount - 1 >= i Then
                str1 = HoWorkData(i, 0)
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                ' Field 0 is left-aligned 1 mm inside the column that runs from 6 to 19.
                moziLeft = PLeft + 7
                moziTop = InjiTop - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                str1 = HoWorkData(i, 2)
                ' Field 2 is split by character count, not by measured width. Up to 8 characters
                ' print on one centred line. Up to 16 print as the first 8 above and the rest
                ' below, so a 12-character value prints characters 1 to 8 on the upper line and 9
                ' to 12 on the lower one. Anything longer goes through TextHenkan.
                If Len(str1) <= 8 Then
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 20
                    moziTop = InjiTop - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                ElseIf Len(str1) <= 16 Then
                    str1h = Microsoft.VisualBasic.Left(str1, 8)
                    str1r = Mid(str1, 9)
                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 20
                    moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1r
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 20
                    moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                Else
                    ' The asterisk is only measured, to get a line height for the offsets below.
                    ' It is never drawn.
                    str1 = "＊"
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    TextHenkanMoji = HoWorkData(i, 2)
                    ' For this column TextHenkan is given 16 in text_moji. At most three of the
                    ' SyokenPrint entries are printed, and any beyond the third are dropped.
                    text_moji = 16
                    TextHenkan()
                    If SyokenPrintCount > 3 Then
                        SyokenPrintCount = 3
                    End If
                    For k = 1 To SyokenPrintCount

                        moziLeft = PLeft + 20
                        ' Lines are 3 mm apart starting 3 mm above the row centre, so three lines
                        ' land at -3, 0 and +3. One or two lines also start at -3 here, not
                        ' centred.
                        moziTop = InjiTop - 3 + (3 * (k - 1)) - (myXSize.Height / 2)
                        g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    Next

                End If

                str1 = HoWorkData(i, 4)
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                ' Field 4 is centred at 45.5, the midpoint of the 39 to 52 column.
                moziLeft = PLeft + 45.5 - myXSize.Width / 2
                moziTop = InjiTop - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                数字HenkanMoji = HoWorkData(i, 5)
                数字Henkan()
                ' Field 5 goes first through 数字Henkan via 数字HenkanMoji. Whatever 数字Henkan leaves
                ' in 数字HenkanMoji is then handed to TextHenkan with text_moji 20, and this column
                ' can show up to four lines.
                TextHenkanMoji = 数字HenkanMoji
                text_moji = 20
                TextHenkan()
                If SyokenPrintCount > 4 Then
                    SyokenPrintCount = 4
                End If
                ' The vertical placement is chosen by line count: one line on the centre, two at
                ' -1.5 and +1.5, three at -3, 0 and +3, and four in the final branch. A count of 0
                ' also reaches the final branch, where the loop does not run and nothing is drawn.
                If SyokenPrintCount = 1 Then

                    myXSize = g.MeasureString(CStr(SyokenPrint(0)), myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 53
                    moziTop = InjiTop - (myXSize.Height / 2)
                    g.DrawString(CStr(SyokenPrint(0)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                ElseIf SyokenPrintCount = 2 Then

                    For k = 1 To SyokenPrintCount

                        myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 53
                        moziTop = InjiTop - 1.5 + (3 * (k - 1)) - (myXSize.Height / 2)
                        g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    Next

                ElseIf SyokenPrintCount = 3 Then

                    For k = 1 To SyokenPrintCount

                        myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 53
                        moziTop = InjiTop - 3 + (3 * (k - 1)) - (myXSize.Height / 2)
                        g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    Next

                Else

                    For k = 1 To SyokenPrintCount

                        myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 53
                        ' Four lines use a tighter 2.4 mm step from -3.6, giving -3.6, -1.2, +1.2
                        ' and +3.6. This keeps all four inside the 10 mm row.
                        moziTop = InjiTop - 3.6 + (2.4 * (k - 1)) - (myXSize.Height / 2)
                        g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    Next

                End If

                str1 = HoWorkData(i, 3)
                ' Field 3 follows the same 8 and 16 character rules and the same three-line limit
                ' as field 2, but in the column starting at PLeft + 77.
                If Len(str1) <= 8 Then
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 77
                    moziTop = InjiTop - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                ElseIf Len(str1) <= 16 Then
                    str1h = Microsoft.VisualBasic.Left(str1, 8)
                    str1r = Mid(str1, 9)
                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 77
                    moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1r
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 77
                    moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                Else
                    str1 = "＊"
                    ' Here too the asterisk only provides a line height and is not printed.
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    TextHenkanMoji = HoWorkData(i, 3)
                    text_moji = 16
                    TextHenkan()
                    If SyokenPrintCount > 3 Then
                        SyokenPrintCount = 3
                    End If
                    For k = 1 To SyokenPrintCount

                        moziLeft = PLeft + 77
                        moziTop = InjiTop - 3 + (3 * (k - 1)) - (myXSize.Height / 2)
                        g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    Next

                End If

                ' Field 6 is split at its first half-width space, or failing that its first
                ' full-width space. The part before it goes on the upper line and everything after
                ' it on the lower line, so any later spaces stay in the lower part.
                If InStr(HoWorkData(i, 6), " ") > 0 Then
                    str1h = Microsoft.VisualBasic.Left(HoWorkData(i, 6), InStr(HoWorkData(i, 6), " ") - 1)
                    str1r = Mid(HoWorkData(i, 6), InStr(HoWorkData(i, 6), " ") + 1)
                ElseIf InStr(HoWorkData(i, 6), "　") > 0 Then
                    str1h = Microsoft.VisualBasic.Left(HoWorkData(i, 6), InStr(HoWorkData(i, 6), "　") - 1)
                    str1r = Mid(HoWorkData(i, 6), InStr(HoWorkData(i, 6), "　") + 1)

                Else
                    ' When there is no space, up to 5 characters print on one centred line, and
                    ' longer values break after the fifth character. An empty value also takes the
                    ' single-line path and draws nothing.
                    str1 = HoWorkData(i, 6)
                    If Len(str1) <= 5 Then
                        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 97
                        moziTop = InjiTop - (myXSize.Height / 2)
                        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                        ' Jumping to MJHOJI skips the shared two-line drawing after this If block,
                        ' which is meant only for the space-split case.
                        GoTo MJHOJI
                    Else
                        str1h = Microsoft.VisualBasic.Left(str1, 5)
                        str1r = Mid(str1, 6)
                    End If

                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 97
                    moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1r
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 97
                    moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                    ' The two pieces were already drawn just above, so the jump stops the shared
                    ' code below from printing them a second time.
                    GoTo MJHOJI
                End If

                ' This part is reached only when field 6 was split at a space.
                str1 = str1h
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                moziLeft = PLeft + 97
                moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                str1 = str1r
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                moziLeft = PLeft + 97
                moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

MJHOJI:

                str1 = HoWorkData(i, 7)
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                ' Field 7 is always a single line, left-aligned 1 mm inside the column that starts
                ' at 109.
                moziLeft = PLeft + 110
                moziTop = InjiTop - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                str1 = HoWorkData(i, 8)
                ' Field 8 uses limits of 6 and 12 characters. Up to 6 fit on one line, up to 12
                ' are split after the sixth character, and longer values go through TextHenkan
                ' with text_moji 12.
                If Len(str1) <= 6 Then
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 125
                    moziTop = InjiTop - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                ElseIf Len(str1) <= 12 Then
                    str1h = Microsoft.VisualBasic.Left(str1, 6)
                    str1r = Mid(str1, 7)
                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 125
                    moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1r
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 125
                    moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                Else
                    str1 = "＊"
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    TextHenkanMoji = HoWorkData(i, 8)
                    text_moji = 12
                    TextHenkan()
                    ' Up to three lines are printed at 3 mm steps from -3 mm. With more than
                    ' three, the count is forced to exactly four and the 2.4 mm spacing is used,
                    ' so any entries after the fourth are not printed.
                    If SyokenPrintCount <= 3 Then
                        For k = 1 To SyokenPrintCount

                            moziLeft = PLeft + 125
                            moziTop = InjiTop - 3 + (3 * (k - 1)) - (myXSize.Height / 2)
                            g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                        Next
                    Else
                        SyokenPrintCount = 4
                        For k = 1 To SyokenPrintCount

                            moziLeft = PLeft + 125
                            moziTop = InjiTop - 3.6 + (2.4 * (k - 1)) - (myXSize.Height / 2)
                            g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                        Next

                    End If

                End If

                ' Field 9 goes on the upper line and field 10 on the lower line of the column from
                ' 139 to 163. Neither is checked for length.
                str1 = HoWorkData(i, 9)
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                moziLeft = PLeft + 140
                moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                str1 = HoWorkData(i, 10)
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                moziLeft = PLeft + 140
                moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                str1 = HoWorkData(i, 1)
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                ' Field 1 is printed in the column from 163 to 176.
                moziLeft = PLeft + 164
                moziTop = InjiTop - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                str1 = HoWorkData(i, 12)
                myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                ' Field 12 is right-aligned so that it ends at 188, 1 mm before the rule at 189.
                ' For example, a value 10 mm wide starts at PLeft + 178.
                moziLeft = PLeft + 188 - myXSize.Width
                moziTop = InjiTop - (myXSize.Height / 2)
                g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                ' The pieces are cleared so that a field with fewer separators does not inherit
                ' pieces from field 8 or from the previous row.
                str1h = "" : str1m = "" : str1r = "" : str2 = ""
                str1 = Trim(HoWorkData(i, 11))
                ' A blank field 11 jumps to NOTMOJI. That label sits directly above MJJIGYO, so
                ' the column stays empty and processing continues with field 13.
                If str1 = "" Then GoTo NOTMOJI
                ' The value is cut into up to four pieces. At each of the three cut points, a
                ' half-width space is tried before a full-width one, so the two kinds can be
                ' mixed. For example, "A B C D E" gives str1h = A, str1m = B, str1r = C and str2 =
                ' "D E".
                If InStr(str1, " ") > 0 Then 'スペースの確認
                    str1h = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                    str1 = Mid(str1, InStr(str1, " ") + 1)
                    If InStr(str1, " ") > 0 Then 'スペースの確認
                        str1m = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                        str1 = Mid(str1, InStr(str1, " ") + 1)

                        If InStr(str1, " ") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                            str2 = Mid(str1, InStr(str1, " ") + 1)
                        ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                            str2 = Mid(str1, InStr(str1, "　") + 1)
                        Else

                            ' After two separators with no third one, the remaining text becomes
                            ' the third piece and str2 stays empty.
                            str1r = str1
                        End If
                    ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                        str1m = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                        str1 = Mid(str1, InStr(str1, "　") + 1)

                        If InStr(str1, " ") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                            str2 = Mid(str1, InStr(str1, " ") + 1)
                        ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                            str2 = Mid(str1, InStr(str1, "　") + 1)
                        Else
                            str1r = str1
                        End If
                    Else
                        ' After only one separator, the remainder becomes the second piece.
                        str1m = str1
                    End If

                ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                    str1h = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                    str1 = Mid(str1, InStr(str1, "　") + 1)

                    If InStr(str1, " ") > 0 Then 'スペースの確認
                        str1m = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                        str1 = Mid(str1, InStr(str1, " ") + 1)

                        If InStr(str1, " ") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                            str2 = Mid(str1, InStr(str1, " ") + 1)
                        ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                            str2 = Mid(str1, InStr(str1, "　") + 1)
                        Else
                            str1r = str1
                        End If
                    ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                        str1m = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                        str1 = Mid(str1, InStr(str1, "　") + 1)

                        If InStr(str1, " ") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                            str2 = Mid(str1, InStr(str1, " ") + 1)
                        ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                            str2 = Mid(str1, InStr(str1, "　") + 1)
                        Else
                            str1r = str1
                        End If
                    Else
                        str1m = str1
                    End If
                Else
                    ' With no separator, up to 6 characters print on one centred line, and longer
                    ' values go through TextHenkan with text_moji 12, limited to three lines.
                    If Len(str1) <= 6 Then
                        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 190
                        moziTop = InjiTop - (myXSize.Height / 2)
                        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                        GoTo MJJIGYO
                    Else

                        TextHenkanMoji = str1
                        text_moji = 12
                        TextHenkan()
                        If SyokenPrintCount > 3 Then
                            SyokenPrintCount = 3
                        End If
                        ' Unlike fields 2 and 3, these lines are centred on the row by count: one
                        ' line at 0, two at -1.5 and +1.5, three at -3, 0 and +3.
                        If SyokenPrintCount = 1 Then

                            myXSize = g.MeasureString(CStr(SyokenPrint(0)), myFont, 3000, stringFormat1)
                            moziLeft = PLeft + 190
                            moziTop = InjiTop - (myXSize.Height / 2)
                            g.DrawString(CStr(SyokenPrint(0)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                        ElseIf SyokenPrintCount = 2 Then

                            For k = 1 To SyokenPrintCount

                                myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                                moziLeft = PLeft + 190
                                moziTop = InjiTop - 1.5 + (3 * (k - 1)) - (myXSize.Height / 2)
                                g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                            Next

                        Else

                            For k = 1 To SyokenPrintCount

                                myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                                moziLeft = PLeft + 190
                                moziTop = InjiTop - 3 + (3 * (k - 1)) - (myXSize.Height / 2)
                                g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                            Next

                        End If
                        ' Jumping here skips the piece layout below, because this value had no
                        ' separator and its pieces are all empty.
                        GoTo MJJIGYO

                    End If
                End If

                ' The layout is chosen by which pieces are filled. Two pieces print at -1.5 and
                ' +1.5, three print at -3, 0 and +3, and every other combination uses the
                ' four-line layout. Adjacent separators leave an empty middle piece, which sends
                ' the value to the four-line layout with a blank line in its place.
                If str1h <> "" And str1m <> "" And str1r = "" And str2 = "" Then
                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1m
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                ElseIf str1h <> "" And str1m <> "" And str1r <> "" And str2 = "" Then
                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = (InjiTop - 3) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1m
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = InjiTop - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1r
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = (InjiTop + 3) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                Else

                    ' The four-line layout uses -3.6, -1.2, +1.2 and +3.6, the same spacing as the
                    ' other four-line cells.
                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = (InjiTop - 3.6) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1m
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = (InjiTop - 1.2) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1r
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = (InjiTop + 1.2) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str2
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 190
                    moziTop = (InjiTop + 3.6) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                End If
' NOTMOJI is kept directly above MJJIGYO, so a blank field 11 continues with field 13 without
' drawing anything.
NOTMOJI:

MJJIGYO:
                str1h = "" : str1m = "" : str1r = "" : str2 = ""
                ' Field 13 is parsed the same way as field 11, but it has no blank check. An empty
                ' value has length 0, passes the 9-character test below and draws nothing.
                str1 = Trim(HoWorkData(i, 13))
                If InStr(str1, " ") > 0 Then 'スペースの確認
                    str1h = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                    str1 = Mid(str1, InStr(str1, " ") + 1)
                    If InStr(str1, " ") > 0 Then 'スペースの確認
                        str1m = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                        str1 = Mid(str1, InStr(str1, " ") + 1)

                        If InStr(str1, " ") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                            str2 = Mid(str1, InStr(str1, " ") + 1)
                        ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                            str2 = Mid(str1, InStr(str1, "　") + 1)
                        Else
                            str1r = str1
                        End If
                    ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                        str1m = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                        str1 = Mid(str1, InStr(str1, "　") + 1)

                        If InStr(str1, " ") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                            str2 = Mid(str1, InStr(str1, " ") + 1)
                        ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                            str2 = Mid(str1, InStr(str1, "　") + 1)
                        Else
                            str1r = str1
                        End If
                    Else
                        str1m = str1
                    End If

                ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                    str1h = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                    str1 = Mid(str1, InStr(str1, "　") + 1)

                    If InStr(str1, " ") > 0 Then 'スペースの確認
                        str1m = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                        str1 = Mid(str1, InStr(str1, " ") + 1)

                        If InStr(str1, " ") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                            str2 = Mid(str1, InStr(str1, " ") + 1)
                        ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                            str2 = Mid(str1, InStr(str1, "　") + 1)
                        Else
                            str1r = str1
                        End If
                    ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                        str1m = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                        str1 = Mid(str1, InStr(str1, "　") + 1)

                        If InStr(str1, " ") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, " ") - 1)
                            str2 = Mid(str1, InStr(str1, " ") + 1)
                        ElseIf InStr(str1, "　") > 0 Then 'スペースの確認
                            str1r = Microsoft.VisualBasic.Left(str1, InStr(str1, "　") - 1)
                            str2 = Mid(str1, InStr(str1, "　") + 1)
                        Else
                            str1r = str1
                        End If
                    Else
                        str1m = str1
                    End If
                Else
                    ' With no separator, up to 9 characters print on one line, and longer values
                    ' go through TextHenkan with text_moji 18, limited to three lines and centred
                    ' by count.
                    If Len(str1) <= 9 Then
                        myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 206
                        moziTop = InjiTop - (myXSize.Height / 2)
                        g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                        GoTo MJHENKO
                    Else

                        TextHenkanMoji = str1
                        text_moji = 18
                        TextHenkan()
                        If SyokenPrintCount > 3 Then
                            SyokenPrintCount = 3
                        End If
                        If SyokenPrintCount = 1 Then

                            myXSize = g.MeasureString(CStr(SyokenPrint(0)), myFont, 3000, stringFormat1)
                            moziLeft = PLeft + 206
                            moziTop = InjiTop - (myXSize.Height / 2)
                            g.DrawString(CStr(SyokenPrint(0)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                        ElseIf SyokenPrintCount = 2 Then

                            For k = 1 To SyokenPrintCount

                                myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                                moziLeft = PLeft + 206
                                moziTop = InjiTop - 1.5 + (3 * (k - 1)) - (myXSize.Height / 2)
                                g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                            Next

                        Else

                            For k = 1 To SyokenPrintCount

                                myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                                moziLeft = PLeft + 206
                                moziTop = InjiTop - 3 + (3 * (k - 1)) - (myXSize.Height / 2)
                                g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                            Next

                        End If
                        GoTo MJHENKO
                    End If

                End If

                ' The piece layout is the same as for field 11, moved to the column that starts at
                ' PLeft + 206.
                If str1h <> "" And str1m <> "" And str1r = "" And str2 = "" Then
                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = InjiTop - 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1m
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = InjiTop + 1.5 - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                ElseIf str1h <> "" And str1m <> "" And str1r <> "" And str2 = "" Then
                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = (InjiTop - 3) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1m
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = InjiTop - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1r
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = (InjiTop + 3) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)
                Else

                    str1 = str1h
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = (InjiTop - 3.6) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1m
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = (InjiTop - 1.2) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str1r
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = (InjiTop + 1.2) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    str1 = str2
                    myXSize = g.MeasureString(str1, myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 206
                    moziTop = (InjiTop + 3.6) - (myXSize.Height / 2)
                    g.DrawString(str1, myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                End If

MJHENKO:

                ' Field 14 always goes through TextHenkan, with text_moji 18, whatever its length.
                ' Only the first three entries are shown, in the column that starts at 229.
                TextHenkanMoji = HoWorkData(i, 14) : text_moji = 18
                TextHenkan()
                If SyokenPrintCount > 3 Then
                    SyokenPrintCount = 3
                End If
                If SyokenPrintCount = 1 Then

                    myXSize = g.MeasureString(CStr(SyokenPrint(0)), myFont, 3000, stringFormat1)
                    moziLeft = PLeft + 229
                    moziTop = InjiTop - (myXSize.Height / 2)
                    g.DrawString(CStr(SyokenPrint(0)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                ElseIf SyokenPrintCount = 2 Then

                    For k = 1 To SyokenPrintCount

                        myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 229
                        moziTop = InjiTop - 1.5 + (3 * (k - 1)) - (myXSize.Height / 2)
                        g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    Next

                Else

                    ' Three lines use -3, 0 and +3. With a count of 0, this loop does not run.
                    For k = 1 To SyokenPrintCount

                        myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 229
                        moziTop = InjiTop - 3 + (3 * (k - 1)) - (myXSize.Height / 2)
                        g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    Next
                End If

                ' Field 15 is processed only when it is non-empty. It is given text_moji 10 and at
                ' most three lines, in the last column, from 251 to 265.
                If HoWorkData(i, 15) <> "" Then

                    TextHenkanMoji = HoWorkData(i, 15) : text_moji = 10
                    TextHenkan()
                    If SyokenPrintCount > 3 Then
                        SyokenPrintCount = 3
                    End If
                    If SyokenPrintCount = 1 Then

                        myXSize = g.MeasureString(CStr(SyokenPrint(0)), myFont, 3000, stringFormat1)
                        moziLeft = PLeft + 252
                        moziTop = InjiTop - (myXSize.Height / 2)
                        g.DrawString(CStr(SyokenPrint(0)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                    ElseIf SyokenPrintCount = 2 Then

                        For k = 1 To SyokenPrintCount

                            myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                            moziLeft = PLeft + 252
                            moziTop = InjiTop - 1.5 + (3 * (k - 1)) - (myXSize.Height / 2)
                            g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                        Next

                    Else

                        For k = 1 To SyokenPrintCount

                            myXSize = g.MeasureString(CStr(SyokenPrint(k - 1)), myFont, 3000, stringFormat1)
                            moziLeft = PLeft + 252
                            moziTop = InjiTop - 3 + (3 * (k - 1)) - (myXSize.Height / 2)
                            g.DrawString(CStr(SyokenPrint(k - 1)), myFont, System.Drawing.Brushes.Black, moziLeft, moziTop)

                        Next
                    End If

                End If
            End If


            ' A thin separator follows each row except the last. The last row's bottom edge is
            ' drawn after the loop as part of the heavy frame.
            If i < 14 + PejiNO * 15 Then
                InjiTop = InjiTop + 5

                g.DrawLine(pen, PLeft, InjiTop, PLeft + 265, InjiTop)
            End If


        Next i
        ' The last row is 10.5 mm tall rather than 10 mm, so the heavy bottom rule ends up 5.5 mm
        ' below that row's centre.
        InjiTop = InjiTop + 5.5

        pen.Width = 0.3
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 265, InjiTop)


        ' The outer left and right edges run from the saved top rule to the bottom rule with the
        ' 0.3 mm pen.
        g.DrawLine(pen, PLeft, linep, PLeft, InjiTop)
        g.DrawLine(pen, PLeft + 265, linep, PLeft + 265, InjiTop)

        pen.Width = 0.1
        ' The inner rules are at fixed offsets that match the header midpoints, for example 6 and
        ' 19 around the 12.5 label. Moving one of them means moving the labels and data x
        ' positions that depend on it.
        g.DrawLine(pen, PLeft + 6, linep, PLeft + 6, InjiTop)
        g.DrawLine(pen, PLeft + 19, linep, PLeft + 19, InjiTop)
        g.DrawLine(pen, PLeft + 39, linep, PLeft + 39, InjiTop)

        g.DrawLine(pen, PLeft + 52, linep, PLeft + 52, InjiTop)
        g.DrawLine(pen, PLeft + 76, linep, PLeft + 76, InjiTop)
        g.DrawLine(pen, PLeft + 96, linep, PLeft + 96, InjiTop)
        ' These three rules start at lineX, the middle of the header, so they do not cut through
        ' the grouped header label.
        g.DrawLine(pen, PLeft + 109, lineX, PLeft + 109, InjiTop)
        g.DrawLine(pen, PLeft + 124, lineX, PLeft + 124, InjiTop)
        g.DrawLine(pen, PLeft + 139, lineX, PLeft + 139, InjiTop)
        g.DrawLine(pen, PLeft + 163, linep, PLeft + 163, InjiTop)
        g.DrawLine(pen, PLeft + 176, linep, PLeft + 176, InjiTop)
        g.DrawLine(pen, PLeft + 189, linep, PLeft + 189, InjiTop)
        g.DrawLine(pen, PLeft + 205, linep, PLeft + 205, InjiTop)
        g.DrawLine(pen, PLeft + 228, linep, PLeft + 228, InjiTop)
        g.DrawLine(pen, PLeft + 251, linep, PLeft + 251, InjiTop)

        ' The pen, font and string format are released on the normal path. The handler below
        ' releases them on the error path, so both exits free all three.
        pen.Dispose()
        myFont.Dispose()
        stringFormat1.Dispose()
        Exit Sub
' The vertical rules are drawn only after the last row. An error in any row therefore leaves the
' page with no column rules and without the rows that follow.
Err_Renamed:
        If Not pen Is Nothing Then pen.Dispose()
        If Not myFont Is Nothing Then myFont.Dispose()
        If Not stringFormat1 Is Nothing Then stringFormat1.Dispose()
    End Sub
End Class
