' Draws the fourth page of a printed form onto a Graphics surface in millimetres: a ruled table of
' up to fifteen work records, each record a row of HoWorkData. A heading block, the as-of date and
' a note come first. Then a 12 mm header row and fifteen 12 mm rows follow, starting at record
' PejiNO times 15. The outer border and column rules are drawn last, once the table's bottom is
' known. Layout rests on shared members: the printer offsets set PLeft and PTop, and InjiTop is
' the running vertical cursor. Long cells are split by calling TextHenkan after setting
' TextHenkanMoji and text_moji, then reading SyokenPrint and SyokenPrintCount.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    Private Sub 閲覧書4面(ByVal g As System.Drawing.Graphics)
        ' Any runtime error jumps straight to the cleanup at 0090. The rest of the page is then
        ' left undrawn and no error reaches the caller.
        On Error GoTo 0090
        ' One pen serves every rule. Its width switches between 0.3 mm for the outer frame and 0.1
        ' mm for inner lines.
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒ペン
        Dim GyoNo1, GyoNo2, GyoNo3, GyoNo4 As String
        Dim FontN As Font
        Dim MojiSize As Single = 9
        ' FontN is disposed and recreated whenever a cell needs 9, 8 or 6 pt. Each cell therefore
        ' sets its own size before drawing, and the font still alive at the end is disposed at
        ' 0090.
        FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
        '印刷処理
        Dim PRX As Single, PRY As Single, i As Integer, ix As Integer
        Dim MyStringFormat As New StringFormat()
        Dim MySize As SizeF
        Dim PrintText As String = ""
        ' Holds the y of the table's top edge, so the vertical rules drawn after the loop can
        ' start there.
        Dim InjiHairetu As Object
        GyoNo1 = ""
        GyoNo2 = ""
        GyoNo3 = ""
        GyoNo4 = ""
        ' All coordinates below are millimetres. The table spans 170 mm to the right of PLeft.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ' The left margin compensates the printer offset only when it is 5 mm or less: an offset
        ' of 3 gives PLeft 22. Larger offsets fall back to a fixed 20.
        If PrOffsetX <= 5 Then
            PLeft = 25 - PrOffsetX
        Else
            PLeft = 20
        End If
        ' The top margin follows the same rule: an offset of 3 gives PTop 12, and anything above 5
        ' gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' InjiTop is the vertical centre of the line being drawn. Each text is placed at InjiTop
        ' minus half its measured height, so it sits centred on that line.
        InjiTop = PTop + 5
        PrintText = "(第四面)"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        ' Centred across the 170 mm table width: a string 20 mm wide starts at PLeft + 75.
        PRX = PLeft + (170 - MySize.Width) / 2 : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

        InjiTop = InjiTop + 10
        PrintText = "所属建築士の業務の実績"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + (170 - MySize.Width) / 2 : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

        InjiTop = InjiTop + 10
        ' A blank date field prints a fill-in template. Otherwise the field text is used as typed
        ' with 現在 appended.
        If Text作成年月日.Text = "" Then
            PrintText = "令和　　年　　月　　日現在"
        Else
            PrintText = Text作成年月日.Text + "現在"
        End If
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        ' Right-aligned, so the text ends at PLeft + 160.
        PRX = PLeft + 160 - MySize.Width : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

        InjiTop = InjiTop + 5
        PrintText = "［記入注意］"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

        InjiTop = InjiTop + 5
        PrintText = "１　所属建築士の実績を、直近のものから順次記入して下さい。"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

        InjiTop = InjiTop + 5
        ' Saved before the header so the side borders and column rules also cover the header row.
        InjiHairetu = InjiTop
        ' The thick 0.3 mm pen draws the outer frame: this top line here, and the bottom and sides
        ' after the loop.
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 170, InjiTop)

        ' The header row is 12 mm tall: its centre is 6 mm down and its bottom rule 6 mm further.
        ' Two-line captions sit 2 mm above and below the centre.
        InjiTop = InjiTop + 6
        PrintText = "所属建築士"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        ' Captions are centred in their columns, whose rules lie at 23, 48, 78, 103, 134 and 152
        ' mm. So 11.5 is the middle of 0–23 and 35.5 the middle of 23–48, up to 161 for 152–170.
        PRX = PLeft + 11.5 - MySize.Width / 2 : PRY = InjiTop - 2 - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

        PrintText = "の　氏　名"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 11.5 - MySize.Width / 2 : PRY = InjiTop + 2 - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

        ' The checkbox picks the second column's caption: checked gives 注文者, unchecked gives 委託者.
        If Me.Check委託注文.Checked = True Then
            PrintText = "注 文 者"
        Else
            PrintText = "委 託 者"
        End If
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 35.5 - MySize.Width / 2 : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
        PrintText = "建築物"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 63 - MySize.Width / 2 : PRY = InjiTop - 2 - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
        PrintText = "所在地"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 63 - MySize.Width / 2 : PRY = InjiTop + 2 - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
        PrintText = "建築物の名称"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 90.5 - MySize.Width / 2 : PRY = InjiTop - 2 - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
        PrintText = "及 び 用 途"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 90.5 - MySize.Width / 2 : PRY = InjiTop + 2 - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
        PrintText = "構造及び規模"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 118.5 - MySize.Width / 2 : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
        PrintText = "業務内容"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 143 - MySize.Width / 2 : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
        PrintText = "期　間"
        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
        PRX = PLeft + 161 - MySize.Width / 2 : PRY = InjiTop - MySize.Height / 2
        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

        InjiTop = InjiTop + 6
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 170, InjiTop)
        ' Fifteen rows per page: PejiNO 0 draws records 0–14 and PejiNO 1 draws records 15–29.
        ' Rows past the data are left blank but still ruled, so the table always has the same
        ' height.
        For i = PejiNO * 15 To 14 + PejiNO * 15
            MojiSize = 9
            ' Reset to 9 pt at the start of each row, since the previous row may have left 6 or 8
            ' pt.
            FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)

            ' Moves to the row centre. Rows are 12 mm like the header: 6 mm to the centre here,
            ' and 6 mm more to the rule at the end of the iteration.
            InjiTop = InjiTop + 6
            ' i is 0-based, so record i exists only when i is at most HoWorkDataCount − 1.
            If HoWorkDataCount - 1 >= i Then
                GyoNo1 = ""
                GyoNo2 = ""
                GyoNo3 = ""
                GyoNo4 = ""
                'LEFT,RIGHT,MID,MSG関数で、TEXTをわけてみる。
                PrintText = Trim(HoWorkData(i, 11))
                If PrintText = "" Then GoTo 0030

                ' The name is split at up to three separators into GyoNo1 to GyoNo4. At each level
                ' a half-width space is tried first, then a full-width one, so the two may be
                ' mixed. Everything after the third separator stays together in GyoNo4. Example:
                ' 山田 太郎 gives GyoNo1 山田 and GyoNo2 太郎.
                If InStr(PrintText, " ") > 0 Then
                    GyoNo1 = Strings.Left(PrintText, InStr(PrintText, " ") - 1)
                    PrintText = Mid(PrintText, InStr(PrintText, " ") + 1)
                    If InStr(PrintText, " ") > 0 Then
                        GyoNo2 = Strings.Left(PrintText, InStr(PrintText, " ") - 1)
                        PrintText = Mid(PrintText, InStr(PrintText, " ") + 1)
                        If InStr(PrintText, " ") > 0 Then
                            GyoNo3 = Strings.Left(PrintText, InStr(PrintText, " ") - 1)
                            GyoNo4 = Mid(PrintText, InStr(PrintText, " ") + 1)
                        ElseIf InStr(PrintText, "　") > 0 Then
                            GyoNo3 = Strings.Left(PrintText, InStr(PrintText, "　") - 1)
                            GyoNo4 = Mid(PrintText, InStr(PrintText, "　") + 1)
                        Else
                            GyoNo3 = PrintText
                        End If
                    ElseIf InStr(PrintText, "　") > 0 Then
                        GyoNo2 = Strings.Left(PrintText, InStr(PrintText, "　") - 1)
                        PrintText = Mid(PrintText, InStr(PrintText, "　") + 1)
                        If InStr(PrintText, " ") > 0 Then
                            GyoNo3 = Strings.Left(PrintText, InStr(PrintText, " ") - 1)
                            GyoNo4 = Mid(PrintText, InStr(PrintText, " ") + 1)
                        ElseIf InStr(PrintText, "　") > 0 Then
                            GyoNo3 = Strings.Left(PrintText, InStr(PrintText, "　") - 1)
                            GyoNo4 = Mid(PrintText, InStr(PrintText, "　") + 1)
                        Else
                            GyoNo3 = PrintText
                        End If
                    Else
                        GyoNo2 = PrintText
                    End If
                ElseIf InStr(PrintText, "　") > 0 Then
                    GyoNo1 = Strings.Left(PrintText, InStr(PrintText, "　") - 1)
                    PrintText = Mid(PrintText, InStr(PrintText, "　") + 1)
                    If InStr(PrintText, " ") > 0 Then
                        GyoNo2 = Strings.Left(PrintText, InStr(PrintText, " ") - 1)
                        PrintText = Mid(PrintText, InStr(PrintText, " ") + 1)
                        If InStr(PrintText, " ") > 0 Then
                            GyoNo3 = Strings.Left(PrintText, InStr(PrintText, " ") - 1)
                            GyoNo4 = Mid(PrintText, InStr(PrintText, " ") + 1)
                        ElseIf InStr(PrintText, "　") > 0 Then
                            GyoNo3 = Strings.Left(PrintText, InStr(PrintText, "　") - 1)
                            GyoNo4 = Mid(PrintText, InStr(PrintText, "　") + 1)
                        Else
                            GyoNo3 = PrintText
                        End If
                    ElseIf InStr(PrintText, "　") > 0 Then
                        GyoNo2 = Strings.Left(PrintText, InStr(PrintText, "　") - 1)
                        PrintText = Mid(PrintText, InStr(PrintText, "　") + 1)
                        If InStr(PrintText, " ") > 0 Then
                            GyoNo3 = Strings.Left(PrintText, InStr(PrintText, " ") - 1)
                            GyoNo4 = Mid(PrintText, InStr(PrintText, " ") + 1)
                        ElseIf InStr(PrintText, "　") > 0 Then
                            GyoNo3 = Strings.Left(PrintText, InStr(PrintText, "　") - 1)
                            GyoNo4 = Mid(PrintText, InStr(PrintText, "　") + 1)
                        Else
                            GyoNo3 = PrintText
                        End If
                    Else
                        GyoNo2 = PrintText
                    End If
                Else
                    ' With no separator, a name of up to six characters goes on one line at PLeft
                    ' + 2. Longer names are handed to TextHenkan.
                    If Len(PrintText) <= 6 Then
                        MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                        PRX = PLeft + 2 : PRY = InjiTop - MySize.Height / 2
                        g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                        GoTo 0030
                    End If
                    ' TextHenkan reads TextHenkanMoji and text_moji and leaves lines in
                    ' SyokenPrint, with their number in SyokenPrintCount. That count is a shared
                    ' member, so the cap below changes it in place.
                    TextHenkanMoji = PrintText
                    text_moji = 12
                    Call TextHenkan()
                    'ここで、SyokenPrintCount = 0はないはず。0の場合のテストはしていない
                    If SyokenPrintCount > 3 Then SyokenPrintCount = 3
                    ' Lines are spaced 3 mm and centred on the row: one line sits at the centre,
                    ' two at −1.5 and +1.5, and three at −3, 0 and +3.
                    If SyokenPrintCount = 1 Then
                        MySize = g.MeasureString(SyokenPrint(0), FontN, 3000, MyStringFormat)
                        PRX = PLeft + 2 : PRY = InjiTop - MySize.Height / 2
                        g.DrawString(SyokenPrint(0), FontN, Brushes.Black, PRX, PRY)
                    ElseIf SyokenPrintCount = 2 Then
                        For ix = 1 To SyokenPrintCount
                            MySize = g.MeasureString(SyokenPrint(ix - 1), FontN, 3000, MyStringFormat)
                            PRX = PLeft + 2 : PRY = InjiTop - 1.5 + 3 * (ix - 1) - MySize.Height / 2
                            g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                        Next
                    ElseIf SyokenPrintCount = 3 Then
                        For ix = 1 To SyokenPrintCount
                            MySize = g.MeasureString(SyokenPrint(ix - 1), FontN, 3000, MyStringFormat)
                            PRX = PLeft + 2 : PRY = InjiTop - 3 + 3 * (ix - 1) - MySize.Height / 2
                            g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                        Next
                    Else
                        MojiSize = 8
                        FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                        For ix = 1 To SyokenPrintCount
                            MySize = g.MeasureString(SyokenPrint(ix - 1), FontN, 3000, MyStringFormat)
                            PRX = PLeft + 2 : PRY = InjiTop - 3.9 + 2.6 * (ix - 1) - MySize.Height / 2
                            g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                        Next
                    End If
                    ' Skips the split-name printing below, which applies only when a separator was
                    ' found.
                    GoTo 0030
                End If

                '作成した用語を印刷
                MojiSize = 9
                FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                ' The piece count picks the layout. Two pieces print at ±1.5 mm and three at −3, 0
                ' and +3, both at 9 pt. Any other combination, four pieces included, prints as
                ' four 8 pt lines.
                If GyoNo1 <> "" And GyoNo2 <> "" And GyoNo3 = "" And GyoNo4 = "" Then
                    PrintText = GyoNo1
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop - 1.5 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    PrintText = GyoNo2
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop + 1.5 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                ElseIf GyoNo1 <> "" And GyoNo2 <> "" And GyoNo3 <> "" And GyoNo4 = "" Then
                    PrintText = GyoNo1
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop - 3 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    PrintText = GyoNo2
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    PrintText = GyoNo3
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop + 3 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                Else
                    ' Four lines at −3.9, −1.3, +1.3 and +3.9 are 2.6 mm apart, keeping the 7.8 mm
                    ' block centred within the 12 mm row.
                    MojiSize = 8
                    FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                    PrintText = GyoNo1
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop - 3.9 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    PrintText = GyoNo2
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop - 1.3 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    PrintText = GyoNo3
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop + 1.3 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    PrintText = GyoNo4
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 2 : PRY = InjiTop + 3.9 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                End If
0030:
                ' The client column is at PLeft + 24 and reads field 2. An empty value jumps to
                ' the location column.
                MojiSize = 9
                FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)

                PrintText = HoWorkData(i, 2)
                If PrintText = "" Then GoTo 0036
                ' Up to 7 characters print on one line. From 8 to 14 characters, the first 7 go on
                ' the upper line and the rest on the lower, 2.5 mm either side of centre: 10
                ' characters become 7 + 3. Longer text is set in 6 pt through TextHenkan with
                ' width 20.
                If Len(PrintText) <= 7 Then
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 24 : PRY = InjiTop - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                ElseIf Len(PrintText) <= 14 Then
                    GyoNo1 = Strings.Left(PrintText, 7)
                    GyoNo2 = Mid(PrintText, 8)
                    PrintText = GyoNo1
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 24 : PRY = InjiTop - 2.5 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    PrintText = GyoNo2
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 24 : PRY = InjiTop + 2.5 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                Else
                    MojiSize = 6
                    FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                    ' Only the 6 pt height of ＊ is measured. The split lines are placed by that
                    ' height rather than their own, at −3.5, −1 and +1.5 mm.
                    PrintText = "＊"
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    TextHenkanMoji = HoWorkData(i, 2)
                    text_moji = 20
                    Call TextHenkan()
                    'ここで、SyokenPrintCount = 0はないはず。0の場合のテストはしていない
                    If SyokenPrintCount > 3 Then SyokenPrintCount = 3
                    For ix = 1 To SyokenPrintCount
                        PRX = PLeft + 24 : PRY = InjiTop - 3.5 + 2.5 * (ix - 1) - MySize.Height / 2
                        g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                    Next
                End If

0036:           '数字の漢字変換
                ' The location column is at PLeft + 49. The 6 pt ＊ height measured here positions
                ' every line of this column. It also positions the split name and use lines
                ' further down.
                MojiSize = 6
                FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                MySize = g.MeasureString("＊", FontN, 3000, MyStringFormat)
                数字HenkanMoji = HoWorkData(i, 5)
                数字Henkan()
                ' Field 4 followed by the converted field 5 form the text. When both are empty the
                ' code jumps straight to 0060.
                TextHenkanMoji = HoWorkData(i, 4) & 数字HenkanMoji
                If TextHenkanMoji = "" Then GoTo 0060
                text_moji = 24
                Call TextHenkan()
                'ここで、SyokenPrintCount = 0はないはず。0の場合のテストはしていない
                If SyokenPrintCount > 4 Then SyokenPrintCount = 4
                ' Up to four 6 pt lines are drawn. One sits at the centre and two at ±1.5. Three
                ' go at −2.5, +0.5 and +3.5, and four at −3.6, −1.2, +1.2 and +3.6.
                If SyokenPrintCount = 1 Then
                    PRX = PLeft + 49 : PRY = InjiTop - MySize.Height / 2
                    g.DrawString(SyokenPrint(0), FontN, Brushes.Black, PRX, PRY)
                ElseIf SyokenPrintCount = 2 Then
                    For ix = 1 To SyokenPrintCount
                        PRX = PLeft + 49 : PRY = InjiTop - 1.5 + 3 * (ix - 1) - MySize.Height / 2
                        g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                    Next
                ElseIf SyokenPrintCount = 3 Then
                    For ix = 1 To SyokenPrintCount
                        PRX = PLeft + 49 : PRY = InjiTop - 2.5 + 3 * (ix - 1) - MySize.Height / 2
                        g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                    Next
                Else
                    For ix = 1 To SyokenPrintCount
                        PRX = PLeft + 49 : PRY = InjiTop - 3.6 + 2.4 * (ix - 1) - MySize.Height / 2
                        g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                    Next
                End If
                '文字長さを確認
                If Len(HoWorkData(i, 3)) <= 7 And Len(HoWorkData(i, 8)) <= 7 Then
                    ' Building name (field 3) and use (field 8) share the column at PLeft + 79. If
                    ' both fit in 7 characters, each is one 9 pt line, at −2.5 and +2.5 mm.
                    MojiSize = 9
                    FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                    PrintText = HoWorkData(i, 3)
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 79 : PRY = InjiTop - 2.5 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    PrintText = HoWorkData(i, 8)
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 79 : PRY = InjiTop + 2.5 - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                Else
                    ' Otherwise both are split at 6 pt with width 20. The name keeps at most two
                    ' lines, at −3.5 and −1.0 mm in the upper half. MySize here still holds the 6
                    ' pt ＊ height from 0036.
                    MojiSize = 6
                    FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                    TextHenkanMoji = HoWorkData(i, 3)
                    text_moji = 20
                    Call TextHenkan()
                    '3行を超える時は2行に制限する。他とは異なる
                    If SyokenPrintCount > 2 Then SyokenPrintCount = 2
                    For ix = 1 To SyokenPrintCount
                        PRX = PLeft + 79 : PRY = InjiTop - 3.5 + 2.5 * (ix - 1) - MySize.Height / 2
                        g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                    Next
                    TextHenkanMoji = HoWorkData(i, 8)
                    text_moji = 20
                    Call TextHenkan()
                    'ここで、SyokenPrintCount = 0はないはず。0の場合のテストはしていない
                    If SyokenPrintCount > 2 Then SyokenPrintCount = 2
                    ' The use text fills the lower half: a single line at +2 mm, or two lines at
                    ' +1.5 and +4.0.
                    If SyokenPrintCount = 1 Then
                        PRX = PLeft + 79 : PRY = InjiTop + 2 - MySize.Height / 2
                        g.DrawString(SyokenPrint(0), FontN, Brushes.Black, PRX, PRY)
                    Else
                        For ix = 1 To SyokenPrintCount
                            PRX = PLeft + 79 : PRY = InjiTop + 1.5 + 2.5 * (ix - 1) - MySize.Height / 2
                            g.DrawString(SyokenPrint(ix - 1), FontN, Brushes.Black, PRX, PRY)
                        Next
                    End If
                End If

0060:
                '文字サイズ設定
                If System.Text.Encoding.Default.GetByteCount(HoWorkData(i, 9)) <= 18 And System.Text.Encoding.Default.GetByteCount(HoWorkData(i, 10)) <= 18 Then
                    ' The structure column (fields 9 and 10, at PLeft + 104) uses one size for
                    ' both lines. It is 9 pt unless either value exceeds 18 bytes in
                    ' Encoding.Default, then 6 pt. A wide character counts as more than one byte
                    ' there.
                    MojiSize = 9
                    FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                Else
                    MojiSize = 6
                    FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                End If
                '数値だけの引数
                PrintText = HoWorkData(i, 9)
                ' Both values are drawn without an empty check, 2.5 mm above and below the centre.
                MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                PRX = PLeft + 104 : PRY = InjiTop - 2.5 - MySize.Height / 2
                g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                PrintText = HoWorkData(i, 10)
                MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                PRX = PLeft + 104 : PRY = InjiTop + 2.5 - MySize.Height / 2
                g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

                ' The work-content column (field 6) is at PLeft + 135. An empty value jumps to the
                ' period column.
                If HoWorkData(i, 6) = "" Then GoTo 0070
                ' Splits once, at the first half-width space or else the first full-width space.
                ' The remainder, spaces included, becomes the second line.
                If InStr(HoWorkData(i, 6), " ") > 0 Then
                    GyoNo1 = Strings.Left(HoWorkData(i, 6), InStr(HoWorkData(i, 6), " ") - 1)
                    GyoNo2 = Mid(HoWorkData(i, 6), InStr(HoWorkData(i, 6), " ") + 1)
                ElseIf InStr(HoWorkData(i, 6), "　") > 0 Then
                    GyoNo1 = Strings.Left(HoWorkData(i, 6), InStr(HoWorkData(i, 6), "　") - 1)
                    GyoNo2 = Mid(HoWorkData(i, 6), InStr(HoWorkData(i, 6), "　") + 1)
                Else
                    '台帳名１行だけの処理
                    If System.Text.Encoding.Default.GetByteCount(HoWorkData(i, 6)) <= 8 Then
                        ' Text with no separator stays 9 pt up to 8 bytes, otherwise 6 pt, and is
                        ' drawn as one centred line.
                        MojiSize = 9
                        FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                    Else
                        MojiSize = 6
                        FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                    End If
                    PrintText = HoWorkData(i, 6)
                    MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                    PRX = PLeft + 135 : PRY = InjiTop - MySize.Height / 2
                    g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                    GoTo 0070
                End If
                '行数が多い場合はフォントサイズと行間を変える
                If System.Text.Encoding.Default.GetByteCount(GyoNo1) <= 8 And System.Text.Encoding.Default.GetByteCount(GyoNo2) <= 8 Then
                    ' Two lines keep 9 pt only if both pieces are 8 bytes or less. They shrink to 6 pt
                    ' when either piece exceeds 8 bytes.
                    MojiSize = 9
                    FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                Else
                    MojiSize = 6
                    FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                End If
                ' The two pieces go 2.5 mm above and below the centre, at the size chosen above.
                PrintText = GyoNo1
                MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                PRX = PLeft + 135 : PRY = InjiTop - 2.5 - MySize.Height / 2
                g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                PrintText = GyoNo2
                MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                PRX = PLeft + 135 : PRY = InjiTop + 2.5 - MySize.Height / 2
                g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)

0070:           '期間
                ' The period column starts at PLeft + 152.5 in 8 pt. The start (field 0) goes on
                ' the upper line and the end (field 1) on the lower.
                MojiSize = 8
                FontN.Dispose() : FontN = New Font(InsatuFont, MojiSize, FontStyle.Regular)
                '西暦開始・終了年月の一般処理
                PrintText = HoWorkData(i, 0)
                MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                PRX = PLeft + 152.5 : PRY = InjiTop - 2.5 - MySize.Height / 2
                g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                PrintText = "～"
                MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                ' The ～ is right-aligned to end at PLeft + 170.5, half a millimetre past the right
                ' border, on the start line.
                PRX = PLeft + 170.5 - MySize.Width : PRY = InjiTop - 2.5 - MySize.Height / 2
                g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
                PrintText = HoWorkData(i, 1)
                MySize = g.MeasureString(PrintText, FontN, 3000, MyStringFormat)
                PRX = PLeft + 152.5 : PRY = InjiTop + 2.5 - MySize.Height / 2
                g.DrawString(PrintText, FontN, Brushes.Black, PRX, PRY)
            End If
            '下線を引く処理
            If i < 14 + PejiNO * 15 Then
                InjiTop = InjiTop + 6
                g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 170, InjiTop)
            End If

0080:
        Next i

        ' This is the bottom of the last row. With PTop 10, the table runs from 50 to 242 mm: a 12
        ' mm header plus 15 rows of 12 mm.
        InjiTop = InjiTop + 6

        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 170, InjiTop)
        ' The side borders run from the saved table top down to here, so they cover the header and
        ' all fifteen rows however many records were filled.
        g.DrawLine(Pen1, PLeft, InjiHairetu, PLeft, InjiTop)
        g.DrawLine(Pen1, PLeft + 170, InjiHairetu, PLeft + 170, InjiTop)
        Pen1.Width = 0.1
        ' The inner rules at 23, 48, 78, 103, 134 and 152 mm give column widths of 23, 25, 30, 25,
        ' 31, 18 and 18 mm. Each cell's text starts just right of its rule.
        g.DrawLine(Pen1, PLeft + 23, InjiHairetu, PLeft + 23, InjiTop)
        g.DrawLine(Pen1, PLeft + 48, InjiHairetu, PLeft + 48, InjiTop)
        g.DrawLine(Pen1, PLeft + 78, InjiHairetu, PLeft + 78, InjiTop)
        g.DrawLine(Pen1, PLeft + 103, InjiHairetu, PLeft + 103, InjiTop)
        g.DrawLine(Pen1, PLeft + 134, InjiHairetu, PLeft + 134, InjiTop)
        g.DrawLine(Pen1, PLeft + 152, InjiHairetu, PLeft + 152, InjiTop)
0090:
        ' 0090 is reached both after normal drawing and after any error. Disposing here releases
        ' whichever font is current, the string format and the pen.
        If FontN IsNot Nothing Then FontN.Dispose()
        If MyStringFormat IsNot Nothing Then MyStringFormat.Dispose()
        If Pen1 IsNot Nothing Then Pen1.Dispose()
    End Sub

End Class
