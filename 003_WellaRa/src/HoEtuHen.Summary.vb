' Draws one page of a business summary table onto a Graphics surface in millimetres. The page gets
' a centred title, an entry note, a two-line header of column captions and fifteen ruled rows
' filled from HoWorkData for the page chosen by PejiNO, then the outer border and column dividers.
' Position comes from the shared fields PLeft, PTop and InjiTop, and InjiTop works as a vertical
' cursor that only moves down. Long cell text is split onto two lines, shrunk from 9 to 6 points,
' or wrapped by TextHenkan, whose lines come back in SyokenPrint and SyokenPrintCount. Every path
' ends in the cleanup block at the bottom, which disposes the font, string format and pen.
Option Strict Off
Option Explicit On

Imports System.Text


Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Before the call, PejiNO must hold the page index and HoWorkData and HoWorkDataCount the
    ''' rows. Page 0 shows records 0 to 14, page 1 shows records 15 to 29, and so on.
    ''' </summary>
    Private Sub 業務概要書(ByVal g As Graphics)
        ' 業務概要書について
        On Error GoTo ErrorHandle

        Dim textstr2, textstr3 As String
        Dim HoFont8 As Font
        Dim i As Integer
        'Rev1.3 2009/01/27 テキスト変換関数化対応
        Dim col_wk As Object
        Dim fontsize As Single
        ' One black pen serves all the ruling: width 0.3 for the header top and outer frame, 0.1
        ' for row separators and column dividers.
        Dim HoPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        '******** Add 2003/09/06
        Dim TenY_wk
        '********

        fontsize = 9
        HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)

        ' Len_Max is the layout width given to MeasureString. At 3000 mm it lets every text be
        ' measured as a single unwrapped line.
        Const Len_Max As Integer = 3000
        Dim PrintTextX, PrintTextY As Single
        Dim StrForm_S As New StringFormat
        Dim strSize As SizeF
        Dim textstr As String = ""
        textstr2 = ""
        textstr3 = ""

        ' From here on, every coordinate and MeasureString result is in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter
        'Rev1.9 2011/08/16
        If PrOffsetX <= 5 Then
            PLeft = 25 - PrOffsetX
        Else
            PLeft = 20
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' InjiTop is the vertical centre of the line being drawn; the title sits 15 mm below PTop.
        InjiTop = PTop + 5

        InjiTop += 10

        fontsize = 16
        HoFont8.Dispose()
        HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
        textstr = "業　務　概　要　書"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        ' The title is centred across the 170 mm table width; a 60 mm wide string gives X = PLeft
        ' + 55. Subtracting half the height makes InjiTop the text's vertical centre, and every
        ' later DrawString does the same.
        PrintTextX = PLeft + ((170 - strSize.Width) / 2)
        PrintTextY = InjiTop - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        fontsize = 9
        HoFont8.Dispose()
        HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)


        InjiTop += 10

        InjiTop += 5
        textstr = "［記入注意］"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft
        PrintTextY = InjiTop - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        InjiTop += 5
        textstr = "１　最近のものから順次記入して下さい。"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft
        PrintTextY = InjiTop - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        InjiTop += 10

        ' The header starts here: top border, a 6 mm step to the caption centre line, then a 6 mm
        ' step to the line under the header.
        TenY_wk = InjiTop
        HoPen.Width = 0.3

        g.DrawLine(HoPen, PLeft, InjiTop, PLeft + 170, InjiTop)
        InjiTop += 6

        textstr = "注　文　者"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        ' Captions are centred on column midpoints: 15, 42.5, 72.5, 105, 132.5 and 157.5. These
        ' are the middles of the spans between the dividers drawn after the loop at 0, 30, 55, 90,
        ' 120, 145 and 170.
        PrintTextX = PLeft + 15 - (strSize.Width / 2)
        PrintTextY = InjiTop - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        textstr = "建築物所在地"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft + 42.5 - (strSize.Width / 2)
        ' Two-line captions sit 2 mm above and below the row's centre line, the same offset used
        ' for two-line cell values.
        PrintTextY = InjiTop - 2 - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        textstr = "都道府県名"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft + 42.5 - (strSize.Width / 2)
        PrintTextY = InjiTop + 2 - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        textstr = "建築物の名称"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft + 72.5 - (strSize.Width / 2)
        PrintTextY = InjiTop - 2 - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)
        textstr = "及 び 用 途"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft + 72.5 - (strSize.Width / 2)
        PrintTextY = InjiTop + 2 - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        textstr = "構造及び規模"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft + 105 - (strSize.Width / 2)
        PrintTextY = InjiTop - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        textstr = "業務内容"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft + 132.5 - (strSize.Width / 2)
        PrintTextY = InjiTop - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

        textstr = "期　　間"
        strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
        PrintTextX = PLeft + 157.5 - (strSize.Width / 2)
        PrintTextY = InjiTop - (strSize.Height / 2)
        g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)


        InjiTop += 6
        HoPen.Width = 0.1
        g.DrawLine(HoPen, PLeft, InjiTop, PLeft + 170, InjiTop)


        ' The loop always runs fifteen times, so a page is ruled with fifteen 12 mm rows even when
        ' fewer records remain. Each pass moves 6 mm to the row centre and then 6 mm to the row's
        ' bottom line.
        For i = PejiNO * 15 To PejiNO * 15 + 14 Step 1
            fontsize = 9
            HoFont8.Dispose()
            HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
            InjiTop += 6

            ' Indexes past HoWorkDataCount - 1 leave the row blank but still ruled.
            If i <= HoWorkDataCount - 1 Then
                ' The orderer (column 2) gets three treatments. Up to 8 characters is one 9-point
                ' line. From 9 to 14 characters it splits after the 8th character onto two lines;
                ' a 12-character value prints 8 characters at InjiTop - 2 and 4 at InjiTop + 2.
                ' Anything longer is wrapped at 6 points.
                If Len(HoWorkData(i, 2)) <= 8 Then
                    textstr = HoWorkData(i, 2)
                    strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                    PrintTextX = PLeft + 1
                    PrintTextY = InjiTop - (strSize.Height / 2)
                    g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                ElseIf Len(HoWorkData(i, 2)) <= 14 Then
                    textstr2 = Strings.Left(HoWorkData(i, 2), 8)
                    textstr3 = Mid(HoWorkData(i, 2), 9)

                    textstr = textstr2
                    strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                    PrintTextX = PLeft + 1
                    PrintTextY = InjiTop - 2 - (strSize.Height / 2)
                    g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                    textstr = textstr3
                    strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                    PrintTextX = PLeft + 1
                    PrintTextY = InjiTop + 2 - (strSize.Height / 2)
                    g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                Else
                    fontsize = 6
                    HoFont8.Dispose()
                    HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                    ' The "＊" is measured but never drawn. Its height at 6 points is what centres
                    ' the wrapped lines that follow.
                    textstr = "＊"
                    strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)

                    'Rev1.3 2009/01/27
                    TextHenkanMoji = HoWorkData(i, 2)
                    ' text_moji and TextHenkanMoji are set before TextHenkan runs, and its output
                    ' lines are read back from SyokenPrint(0) to SyokenPrint(SyokenPrintCount -
                    ' 1).
                    text_moji = CInt(16)
                    Call TextHenkan()

                    ' Capping the count at 3 keeps the wrapped text inside the row: the lines land
                    ' 3 mm above, on, and 3 mm below the row centre, and any further lines are
                    ' dropped.
                    If SyokenPrintCount > 3 Then
                        SyokenPrintCount = 3
                    End If

                    For col_wk = 1 To SyokenPrintCount Step 1
                        PrintTextX = PLeft + 1
                        PrintTextY = InjiTop - 3 + (3 * (col_wk - 1)) - (strSize.Height / 2)
                        g.DrawString(SyokenPrint(col_wk - 1), HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                    Next
                End If

                ' The address (column 4) always returns to 9 points and is centred on the 42.5 mm
                ' column midpoint whatever its length.
                fontsize = 9
                HoFont8.Dispose()
                HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                textstr = HoWorkData(i, 4)
                strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                PrintTextX = PLeft + 42.5 - (strSize.Width / 2)
                PrintTextY = InjiTop - (strSize.Height / 2)
                g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)


                ' The name (column 3) and use (column 8) share one decision. If both are 9
                ' characters or fewer they print at 9 points, left-aligned at 57 mm, name above
                ' and use below. Otherwise both are wrapped at 6 points with text_moji 28.
                If Len(HoWorkData(i, 3)) <= 9 And Len(HoWorkData(i, 8)) <= 9 Then
                    fontsize = 9
                    HoFont8.Dispose()
                    HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                    textstr = HoWorkData(i, 3)  '名称
                    strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                    PrintTextX = PLeft + 57
                    PrintTextY = InjiTop - 2 - (strSize.Height / 2)
                    g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                    textstr = HoWorkData(i, 8)  '用途
                    strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                    PrintTextX = PLeft + 57
                    PrintTextY = InjiTop + 2 - (strSize.Height / 2)
                    g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                Else



                    ' In this branch strSize is not measured again; it still holds the 9-point
                    ' address measurement from above, so that height sets the vertical offsets of
                    ' the wrapped lines.
                    fontsize = 6
                    'Rev1.3 2009/01/27
                    HoFont8.Dispose()
                    HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                    TextHenkanMoji = HoWorkData(i, 3)
                    text_moji = 28
                    Call TextHenkan()

                    ' Name and use get at most two lines each. Two name lines sit at -3.5 and -1.0
                    ' mm from the centre and two use lines at +1.5 and +4.0 mm, so the four lines
                    ' stack without overlap.
                    If SyokenPrintCount > 2 Then
                        SyokenPrintCount = 2
                    End If
                    If SyokenPrintCount = 1 Then
                        PrintTextX = PLeft + 57
                        PrintTextY = InjiTop - 2 - (strSize.Height / 2)
                        g.DrawString(SyokenPrint(0), HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                    Else
                        For col_wk = 1 To SyokenPrintCount Step 1
                            PrintTextX = PLeft + 57
                            PrintTextY = InjiTop - 3.5 + (2.5 * (col_wk - 1)) - (strSize.Height / 2)
                            g.DrawString(SyokenPrint(col_wk - 1), HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                        Next
                    End If

                    'Rev1.3 2009/01/27
                    TextHenkanMoji = HoWorkData(i, 8)
                    text_moji = 28
                    Call TextHenkan()

                    If SyokenPrintCount > 2 Then
                        SyokenPrintCount = 2
                    End If
                    If SyokenPrintCount = 1 Then
                        PrintTextX = PLeft + 57
                        PrintTextY = InjiTop + 2 - (strSize.Height / 2)
                        g.DrawString(SyokenPrint(0), HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                    Else
                        For col_wk = 1 To SyokenPrintCount Step 1
                            PrintTextX = PLeft + 57
                            PrintTextY = InjiTop + 1.5 + (2.5 * (col_wk - 1)) - (strSize.Height / 2)
                            g.DrawString(SyokenPrint(col_wk - 1), HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                        Next
                    End If
                End If


                ' Structure and scale (columns 9 and 10) are limited by byte count in the system
                ' default encoding, where a double-byte code page counts each full-width character
                ' as 2 bytes. If either value exceeds 18 bytes, both lines drop to 6 points so
                ' they stay the same size.
                If System.Text.Encoding.Default.GetByteCount(HoWorkData(i, 9)) <= 18 And System.Text.Encoding.Default.GetByteCount(HoWorkData(i, 10)) <= 18 Then
                    fontsize = 9
                    HoFont8.Dispose()
                    HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                Else
                    fontsize = 6
                    HoFont8.Dispose()
                    HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                End If

                ' The structure value goes on the upper line and the scale value on the lower
                ' line, both left-aligned at 92 mm.
                textstr = HoWorkData(i, 9)
                strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                PrintTextX = PLeft + 92
                PrintTextY = InjiTop - 2 - (strSize.Height / 2)
                g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

                textstr = HoWorkData(i, 10)
                strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                PrintTextX = PLeft + 92
                PrintTextY = InjiTop + 2 - (strSize.Height / 2)
                g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)


                ' Business content (column 6) is split at its first half-width space, or failing
                ' that its first full-width space, into an upper and a lower line; "設計 監理" becomes
                ' "設計" over "監理". The separating space itself is dropped.
                If InStr(HoWorkData(i, 6), " ") > 0 Then
                    textstr2 = Strings.Left(HoWorkData(i, 6), InStr(HoWorkData(i, 6), " ") - 1)
                    textstr3 = Mid(HoWorkData(i, 6), InStr(HoWorkData(i, 6), " ") + 1)
                ElseIf InStr(HoWorkData(i, 6), "　") > 0 Then
                    textstr2 = Strings.Left(HoWorkData(i, 6), InStr(HoWorkData(i, 6), "　") - 1)
                    textstr3 = Mid(HoWorkData(i, 6), InStr(HoWorkData(i, 6), "　") + 1)
                Else
                    '分割不可能の場合

                    If System.Text.Encoding.Default.GetByteCount(HoWorkData(i, 6)) <= 12 Then
                        fontsize = 9
                        HoFont8.Dispose()
                        HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                    Else
                        fontsize = 6
                        HoFont8.Dispose()
                        HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                    End If
                    textstr = HoWorkData(i, 6)
                    strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                    PrintTextX = PLeft + 122
                    PrintTextY = InjiTop - (strSize.Height / 2)
                    g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)
                    GoTo tsuika_line

                End If

                ' Both halves must fit in 12 bytes for 9 points; if either is longer, both use 6
                ' points.
                If System.Text.Encoding.Default.GetByteCount(textstr2) <= 12 And System.Text.Encoding.Default.GetByteCount(textstr3) <= 12 Then
                    fontsize = 9
                    HoFont8.Dispose()
                    HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                Else
                    fontsize = 6
                    HoFont8.Dispose()
                    HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)
                End If

                textstr = textstr2
                strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                PrintTextX = PLeft + 122
                PrintTextY = InjiTop - 2 - (strSize.Height / 2)
                g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

                textstr = textstr3
                strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                PrintTextX = PLeft + 122
                PrintTextY = InjiTop + 2 - (strSize.Height / 2)
                g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)
tsuika_line:

                ' Every row's period column starts again at 9 points, whatever size the content
                ' column ended with.
                fontsize = 9
                HoFont8.Dispose()
                HoFont8 = New Font(InsatuFont, fontsize, FontStyle.Regular)

                ' The period shows the start (column 0) on the upper line and the end (column 1)
                ' on the lower line. The "～" is right-aligned to 168 mm on the upper line.
                textstr = HoWorkData(i, 0)
                strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                PrintTextX = PLeft + 147
                PrintTextY = InjiTop - 2 - (strSize.Height / 2)
                g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

                textstr = "～"
                strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                PrintTextX = PLeft + 168 - (strSize.Width)
                PrintTextY = InjiTop - 2 - (strSize.Height / 2)
                g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

                textstr = HoWorkData(i, 1)
                strSize = g.MeasureString(textstr, HoFont8, Len_Max, StrForm_S)
                PrintTextX = PLeft + 147
                PrintTextY = InjiTop + 2 - (strSize.Height / 2)
                g.DrawString(textstr, HoFont8, Brushes.Black, PrintTextX, PrintTextY)

            End If
            ' Thin separators go under every row except the last. The last row's bottom edge is
            ' drawn thick after the loop as part of the frame.
            If i < PejiNO * 15 + 14 Then
                InjiTop += 6
                g.DrawLine(HoPen, PLeft, InjiTop, PLeft + 170, InjiTop)
            End If
        Next

        ' This closes the table: the thick bottom edge, then the left and right edges from TenY_wk
        ' down to the final InjiTop.
        InjiTop += 6
        HoPen.Width = 0.3
        g.DrawLine(HoPen, PLeft, InjiTop, PLeft + 170, InjiTop)
        g.DrawLine(HoPen, PLeft, TenY_wk, PLeft, InjiTop)

        g.DrawLine(HoPen, PLeft + 170, TenY_wk, PLeft + 170, InjiTop)

        HoPen.Width = 0.1
        ' The thin column dividers run the full height, header included, at the offsets that the
        ' caption midpoints were derived from.
        g.DrawLine(HoPen, PLeft + 30, TenY_wk, PLeft + 30, InjiTop)
        g.DrawLine(HoPen, PLeft + 55, TenY_wk, PLeft + 55, InjiTop)
        g.DrawLine(HoPen, PLeft + 90, TenY_wk, PLeft + 90, InjiTop)
        g.DrawLine(HoPen, PLeft + 120, TenY_wk, PLeft + 120, InjiTop)
        g.DrawLine(HoPen, PLeft + 145, TenY_wk, PLeft + 145, InjiTop)

        '**********************************************************************
ErrorHandle:
        ' Both normal completion and any error reach this cleanup, since nothing exits before the
        ' label.
        If Not HoFont8 Is Nothing Then HoFont8.Dispose()
        If Not StrForm_S Is Nothing Then StrForm_S.Dispose()
        If Not HoPen Is Nothing Then HoPen.Dispose()

    End Sub


End Class
