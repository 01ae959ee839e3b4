' Draws the second page of a printed work-record form ("建築士事務所の業務の実績") onto a Graphics surface,
' measuring everything in millimetres. The page has a title, a date line, an instruction note and
' a seven-column table header, followed by fifteen 12 mm rows filled from HoWorkData starting at
' entry 15 * PejiNO. It shares page state with the rest of the form class through the PLeft, PTop
' and InjiTop fields. Long cells are wrapped by setting TextHenkanMoji and text_moji, calling
' TextHenkan, and then reading back the lines left in SyokenPrint, counted by SyokenPrintCount.
' Both the normal path and any runtime error end at L1, which disposes the font, the string format
' and the pen.
Imports System.Data.SqlClient


Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Renders one page. The caller chooses which block of fifteen work records appears by setting
    ''' PejiNO before the call; page 0 shows entries 0 to 14 and page 1 shows entries 15 to 29.
    ''' </summary>
    Private Sub 閲覧書2面(ByVal g As Graphics)
        Dim J As Object
        Dim k As Object

        ' Any runtime error jumps straight to the cleanup at L1. Whatever was already drawn stays
        ' on the page, and the remaining rows and vertical rules are skipped.
        On Error GoTo L1

        Dim x As String
        Dim y As String

        Dim Faa As Font
        Dim FAAsize As Single
        Dim p_Black As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        FAAsize = 9
        Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
        Dim MojiX As Single
        Dim MojiY As Single
        Dim Keisuu As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        Dim Size As SizeF
        Dim Mozi As String = ""

        x = ""
        y = ""

        ' Every coordinate and size below is in millimetres, including pen widths and the 3000
        ' layout width passed to MeasureString.
        g.PageUnit = GraphicsUnit.Millimeter
        '
        If PrOffsetX <= 5 Then PLeft = 25 - PrOffsetX Else PLeft = 20
        ' The margins absorb the printer's hard offset. A PrOffsetX of 3 gives PLeft 22, while any
        ' offset above 5 leaves a fixed 20; a PrOffsetY of 2 gives PTop 13.
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10

        ' InjiTop is a running vertical centre line. Each string is centred on it by subtracting
        ' half its measured height, and each section moves it down.
        InjiTop = PTop + 5

        Mozi = "(第二面)"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        ' Centres the text across the 170 mm table width. For example, a 30 mm wide string is
        ' drawn at PLeft + 70.
        MojiX = (PLeft + (170 - Size.Width) / 2)
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

        InjiTop = InjiTop + 10
        Mozi = "建築士事務所の業務の実績"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = (PLeft + (170 - Size.Width) / 2)
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

        InjiTop = InjiTop + 10
        ' With no date entered, a blank Reiwa-era date template is printed for handwriting.
        If Text作成年月日.Text = "" Then
            Mozi = "令和　　年　　月　　日現在"
        Else
            Mozi = Text作成年月日.Text & "現在"
        End If
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        ' Right-aligns the date so it ends at PLeft + 160, which is 10 mm inside the table's right
        ' edge.
        MojiX = (PLeft + 160 - Size.Width)
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

        InjiTop = InjiTop + 5
        Mozi = "［記入注意］"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = (PLeft)
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
        InjiTop = InjiTop + 5
        Mozi = "１　当該事業年度における直近のものから順次記入して下さい。"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = (PLeft)
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

        InjiTop = InjiTop + 5
        ' k keeps the table's top edge so the vertical rules drawn after the loop start there.
        k = InjiTop
        p_Black.Width = 0.3
        Call g.DrawLine(p_Black, PLeft, InjiTop, PLeft + 170, InjiTop)
        InjiTop = InjiTop + 6

        ' The first column's heading switches between orderer and consignor depending on the
        ' checkbox.
        If Check委託注文.Checked = True Then
            Mozi = "注　文　者"
        Else
            Mozi = "委　託　者"
        End If
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        ' Header centres are the midpoints between the vertical rules drawn at the end (0, 26, 60,
        ' 94, 129, 150, 170). For example, (0+26)/2 = 13 and (94+129)/2 = 111.5.
        MojiX = PLeft + 13 - Size.Width / 2
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

        Mozi = "建築物所在地"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = PLeft + 43 - Size.Width / 2
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

        Mozi = "建築物の名称"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = PLeft + 77 - Size.Width / 2
        MojiY = (InjiTop - 2) - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
        Mozi = "及 び 用 途"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = PLeft + 77 - Size.Width / 2
        MojiY = (InjiTop + 2) - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

        Mozi = "構造及び規模"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = PLeft + 111.5 - Size.Width / 2
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
        Mozi = "業務内容"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = PLeft + 139.5 - Size.Width / 2
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
        Mozi = "期　間"
        Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
        MojiX = PLeft + 160 - Size.Width / 2
        MojiY = InjiTop - Size.Height / 2
        g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
        InjiTop = InjiTop + 6
        p_Black.Width = 0.1
        Call g.DrawLine(p_Black, PLeft, InjiTop, PLeft + 170, InjiTop)

        ' Always runs fifteen rows, so the table keeps the same height. Rows past HoWorkDataCount
        ' - 1 stay blank but still get their separator lines. Each row adds 6 mm to reach its
        ' centre and 6 mm more to reach its lower rule.
        For PenC = 15 * PejiNO To 14 + 15 * PejiNO
            FAAsize = 9
            ' Restores 9 pt at the start of every row, because the previous row's branches leave a
            ' smaller font in Faa.
            Faa.Dispose()
            Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
            InjiTop = InjiTop + 6
            If HoWorkDataCount - 1 >= PenC Then
                If Len(HoWorkData(PenC, 2)) <= 7 Then
                    Mozi = HoWorkData(PenC, 2)
                    Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                    MojiX = PLeft + 1
                    MojiY = InjiTop - Size.Height / 2
                    g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
                ElseIf Len(HoWorkData(PenC, 2)) <= 14 Then
                    x = Strings.Left(HoWorkData(PenC, 2), 7)
                    y = Mid(HoWorkData(PenC, 2), 8)
                    Mozi = x
                    Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                    MojiX = PLeft + 1
                    MojiY = (InjiTop - 2) - Size.Height / 2
                    g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
                    Mozi = y
                    Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                    MojiX = PLeft + 1
                    MojiY = (InjiTop + 2) - Size.Height / 2
                    g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
                Else
                    FAAsize = 6
                    Faa.Dispose()
                    Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)

                    ' "＊" is measured only to get the 6 pt line height used to place the wrapped
                    ' lines.
                    Mozi = "＊"
                    Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                    TextHenkanMoji = HoWorkData(PenC, 2)
                    text_moji = 20
                    Call TextHenkan()
                    ' At most three 6 pt lines, spaced 3 mm apart at -3, 0 and +3 mm, fit inside
                    ' the 12 mm row.
                    If SyokenPrintCount > 3 Then SyokenPrintCount = 3
                    For J = 1 To SyokenPrintCount
                        MojiX = PLeft + 1
                        MojiY = (InjiTop - 3 + 3 * (J - 1)) - Size.Height / 2
                        g.DrawString(SyokenPrint(J - 1), Faa, Brushes.Black, MojiX, MojiY)
                    Next J
                End If
                FAAsize = 6
                Faa.Dispose()
                Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                ' This 6 pt Size is reused to position the location lines and, in the small-font
                ' branch, the name and use lines as well.
                Size = g.MeasureString("＊", Faa, 3000, Keisuu)
                '【10進数変換ユニット】
                数字HenkanMoji = HoWorkData(PenC, 5)
                数字Henkan()
                ' The location text is column 4 followed by the value that 数字Henkan leaves in
                ' 数字HenkanMoji after it receives column 5. It is wrapped at a width of 28.
                TextHenkanMoji = HoWorkData(PenC, 4) & 数字HenkanMoji
                text_moji = 28
                Call TextHenkan()
                If SyokenPrintCount > 4 Then SyokenPrintCount = 4

                ' Vertical placement depends on the line count. One line sits on the centre. Two
                ' lines sit at -1.5 and +1.5 mm. Three lines sit at -3, 0 and +3 mm. Four lines
                ' tighten to 2.4 mm spacing at -3.6, -1.2, +1.2 and +3.6 mm so they stay within
                ' the row.
                If SyokenPrintCount = 1 Then
                    MojiX = PLeft + 27
                    MojiY = InjiTop - Size.Height / 2
                    g.DrawString(SyokenPrint(0), Faa, Brushes.Black, MojiX, MojiY)
                ElseIf SyokenPrintCount = 2 Then
                    For J = 1 To SyokenPrintCount
                        MojiX = PLeft + 27
                        MojiY = (InjiTop - 1.5 + 3 * (J - 1)) - Size.Height / 2
                        g.DrawString(SyokenPrint(J - 1), Faa, Brushes.Black, MojiX, MojiY)
                    Next J
                ElseIf SyokenPrintCount = 3 Then
                    For J = 1 To SyokenPrintCount
                        MojiX = PLeft + 27
                        MojiY = (InjiTop - 3 + 3 * (J - 1)) - Size.Height / 2
                        g.DrawString(SyokenPrint(J - 1), Faa, Brushes.Black, MojiX, MojiY)
                    Next J
                Else
                    For J = 1 To SyokenPrintCount
                        MojiX = PLeft + 27
                        MojiY = (InjiTop - 3.6 + 2.4 * (J - 1)) - Size.Height / 2
                        g.DrawString(SyokenPrint(J - 1), Faa, Brushes.Black, MojiX, MojiY)
                    Next J
                End If

                ' The font is disposed here, and each branch below must create a new Faa before
                ' drawing.
                Faa.Dispose()
                ' Name (column 3) and use (column 8) share one cell. If both are 9 characters or
                ' fewer, each gets one 9 pt line at ±2 mm. Otherwise both are wrapped at 6 pt to
                ' at most two lines each: the name goes in the upper half at -3.5 and -1 mm, and
                ' the use goes in the lower half at +2 mm for one line or +1.5 and +4 mm for two.
                If Len(HoWorkData(PenC, 3)) <= 9 And Len(HoWorkData(PenC, 8)) <= 9 Then
                    FAAsize = 9
                    Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                    Mozi = HoWorkData(PenC, 3)
                    Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                    MojiX = PLeft + 61
                    MojiY = (InjiTop - 2) - Size.Height / 2
                    g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
                    Mozi = HoWorkData(PenC, 8)
                    Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                    MojiX = PLeft + 61
                    MojiY = (InjiTop + 2) - Size.Height / 2
                    g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
                Else
                    FAAsize = 6
                    Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                    TextHenkanMoji = HoWorkData(PenC, 3)
                    text_moji = 28
                    Call TextHenkan()
                    If SyokenPrintCount > 2 Then SyokenPrintCount = 2
                    For J = 1 To SyokenPrintCount
                        MojiX = PLeft + 61
                        MojiY = (InjiTop - 3.5 + 2.5 * (J - 1)) - Size.Height / 2
                        g.DrawString(SyokenPrint(J - 1), Faa, Brushes.Black, MojiX, MojiY)
                    Next J

                    TextHenkanMoji = HoWorkData(PenC, 8)
                    text_moji = 28
                    Call TextHenkan()
                    If SyokenPrintCount > 2 Then SyokenPrintCount = 2
                    If SyokenPrintCount = 1 Then
                        MojiX = PLeft + 61
                        MojiY = (InjiTop + 2) - Size.Height / 2
                        g.DrawString(SyokenPrint(0), Faa, Brushes.Black, MojiX, MojiY)
                    Else
                        For J = 1 To SyokenPrintCount
                            MojiX = PLeft + 61
                            MojiY = (InjiTop + 1.5 + 2.5 * (J - 1)) - Size.Height / 2
                            g.DrawString(SyokenPrint(J - 1), Faa, Brushes.Black, MojiX, MojiY)
                        Next J
                    End If
                End If

                Faa.Dispose()
                ' Structure and scale (columns 9 and 10) are measured in bytes under the system
                ' default ANSI encoding. On a double-byte code page, 18 bytes equals nine
                ' full-width characters. Both lines switch to 6 pt together if either one exceeds
                ' the limit.
                If System.Text.Encoding.Default.GetByteCount(HoWorkData(PenC, 9)) <= 18 And System.Text.Encoding.Default.GetByteCount(HoWorkData(PenC, 10)) <= 18 Then
                    FAAsize = 9
                    Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                Else
                    FAAsize = 6
                    Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                End If
                Mozi = HoWorkData(PenC, 9)
                Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                MojiX = PLeft + 95
                MojiY = (InjiTop - 2) - Size.Height / 2
                g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

                Mozi = HoWorkData(PenC, 10)
                Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                MojiX = PLeft + 95
                MojiY = (InjiTop + 2) - Size.Height / 2
                g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

                ' Business content (column 6) is split at the first half-width space, or failing
                ' that the first full-width space, into an upper part x and a lower part y. For
                ' example, "設計 監理" becomes "設計" and "監理".
                If InStr(HoWorkData(PenC, 6), " ") > 0 Then
                    x = Strings.Left(HoWorkData(PenC, 6), InStr(HoWorkData(PenC, 6), " ") - 1)
                    y = Mid(HoWorkData(PenC, 6), InStr(HoWorkData(PenC, 6), " ") + 1)
                ElseIf InStr(HoWorkData(PenC, 6), "　") > 0 Then
                    x = Strings.Left(HoWorkData(PenC, 6), InStr(HoWorkData(PenC, 6), "　") - 1)
                    y = Mid(HoWorkData(PenC, 6), InStr(HoWorkData(PenC, 6), "　") + 1)
                Else
                    ' With no space to split on, the text is drawn as a single centred line. GoTo
                    ' NEXTGYO then skips the two-line drawing below.
                    Faa.Dispose()
                    If System.Text.Encoding.Default.GetByteCount(HoWorkData(PenC, 6)) <= 10 Then
                        FAAsize = 9
                        Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                    Else
                        FAAsize = 6
                        Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                    End If
                    Mozi = HoWorkData(PenC, 6)
                    Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                    MojiX = PLeft + 130
                    MojiY = InjiTop - Size.Height / 2
                    g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
                    GoTo NEXTGYO
                End If
                Faa.Dispose()
                ' 9 pt is kept only when both parts are 10 bytes or fewer.
                If System.Text.Encoding.Default.GetByteCount(x) <= 10 And System.Text.Encoding.Default.GetByteCount(y) <= 10 Then
                    FAAsize = 9
                    Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                Else
                    FAAsize = 6
                    Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                End If
                Mozi = x
                Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                MojiX = PLeft + 130
                MojiY = (InjiTop - 2) - Size.Height / 2
                g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
                Mozi = y
                Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                MojiX = PLeft + 130
                MojiY = (InjiTop + 2) - Size.Height / 2
                g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
NEXTGYO:
                ' The period column uses 8 pt. The start value (column 0) goes on the upper line
                ' with "～" right-aligned 1 mm inside the table border, and the end value (column
                ' 1) goes on the lower line.
                FAAsize = 8
                Faa.Dispose()
                Faa = New Font(InsatuFont, FAAsize, FontStyle.Regular)
                Mozi = HoWorkData(PenC, 0)
                Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                MojiX = PLeft + 151
                MojiY = (InjiTop - 2) - Size.Height / 2
                g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
                Mozi = "～"
                Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                MojiX = PLeft + 169 - Size.Width
                MojiY = (InjiTop - 2) - Size.Height / 2
                g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)

                Mozi = HoWorkData(PenC, 1)
                Size = g.MeasureString(Mozi, Faa, 3000, Keisuu)
                MojiX = PLeft + 151
                MojiY = (InjiTop + 2) - Size.Height / 2
                g.DrawString(Mozi, Faa, Brushes.Black, MojiX, MojiY)
            End If
            ' A thin separator is drawn after every row except the last. The last row is closed by
            ' the thicker bottom border after the loop, so fifteen rows get fourteen thin rules.
            If PenC < 14 + 15 * PejiNO Then
                InjiTop = InjiTop + 6
                Call g.DrawLine(p_Black, PLeft, InjiTop, PLeft + 170, InjiTop)
            End If

        Next PenC
        InjiTop = InjiTop + 6
        p_Black.Width = 0.3
        Call g.DrawLine(p_Black, PLeft, InjiTop, PLeft + 170, InjiTop)
        ' The vertical rules run from the saved top k to the final bottom. The outer edges use 0.3
        ' mm and the inner column boundaries use 0.1 mm.
        Call g.DrawLine(p_Black, PLeft, k, PLeft, InjiTop)
        Call g.DrawLine(p_Black, PLeft + 170, k, PLeft + 170, InjiTop)
        p_Black.Width = 0.1
        Call g.DrawLine(p_Black, PLeft + 26, k, PLeft + 26, InjiTop)
        Call g.DrawLine(p_Black, PLeft + 60, k, PLeft + 60, InjiTop)
        Call g.DrawLine(p_Black, PLeft + 94, k, PLeft + 94, InjiTop)
        Call g.DrawLine(p_Black, PLeft + 129, k, PLeft + 129, InjiTop)
        Call g.DrawLine(p_Black, PLeft + 150, k, PLeft + 150, InjiTop)
' Reached both after normal completion and from any error. It releases the font, string format and
' pen created in this method.
L1:    'エラー処理ルーチン
        If Faa IsNot Nothing Then Faa.Dispose()
        If Keisuu IsNot Nothing Then Keisuu.Dispose()
        p_Black.Dispose()
    End Sub

End Class
