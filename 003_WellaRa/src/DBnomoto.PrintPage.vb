' Draws one printed page of the 業務記録台帳 ledger for the grid row chosen by PeNo, onto the Graphics
' the caller passes in. ＤＢ印刷 switches the page unit to millimetres and picks a left and top origin
' from PrOffsetX and PrOffsetY. It then walks down the page with a single running Y value, drawing
' each 5 mm row as a label, a value read by position from the row's cells, and a rule underneath.
' The tops of sections are kept in S1, S2 and S3, so that vertical rules can be drawn once each
' section's height is known. The notes block relies on TextHenkanMoji, text_moji, TextHenkan,
' SyokenPrint and SyokenPrintCount, which it shares with the rest of the form, and the font name
' comes from ComboFont.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb

Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

#Region "印刷" '_____________________________________________________________________________  
    ''' <summary>
    ''' Renders the whole sheet for DataGrid印刷.Rows(PeNo) in one pass, using whatever Graphics the
    ''' print or preview caller supplies. Cells are read by position, 1 through 80, so the grid's
    ''' column order is part of the layout: inserting or reordering a column shifts every printed
    ''' field. A cell whose Value is Nothing makes .ToString throw, so every cell read here needs a
    ''' value; DBNull prints as an empty string.
    ''' </summary>
    Private Sub ＤＢ印刷(ByVal g As Graphics) '   印刷(g as  graphics)=======================
        Dim Font As Font
        Dim i As Integer
        ' Yw1 is the running Y position in millimetres. S1, S2 and S3 remember the Y of section
        ' tops, so vertical rules can later be drawn from there down to the current Yw1.
        Dim Yw1, S1, S2, S3 As Single : Yw1 = 0 : S1 = 0 : S2 = 0 : S3 = 0
        ' The font family is whatever text the combo box shows at print time. Every Font created
        ' below reuses it and changes only the size.
        InsatuFont = ComboFont.Text
        ' RGB(0,0,0) passed through FromOle gives black. Pen1's Width is switched between 0.3 for
        ' section borders and 0.1 for inner rules, so any new DrawLine uses whichever width was
        ' set last before it.
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim B01 As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Starts at 9 pt; the title switches to 14 pt and everything after it to 8 pt before
        ' anything else is drawn.
        Dim Fontsize As Single : Fontsize = 9.0#
        Font = New Font(InsatuFont, Fontsize, FontStyle.Regular)
        ' A default StringFormat is passed to every MeasureString, so all sizes come back in page
        ' units and are measured the same way.
        Dim sf As New System.Drawing.StringFormat
        ' Captured once at the start, so the timestamp printed under the table reflects when
        ' drawing began.
        Dim DayB As Date : DayB = DateTime.Now
        ' X01 and Y01 have no As clause, so they are Object and arithmetic on them is late-bound.
        ' Xo2 and Yo2 are the top-left point handed to each DrawString.
        Dim X01, Y01 : Dim Xo2, Yo2 As Single
        ' From here on every coordinate, pen width and MeasureString result is in millimetres.
        ' Font sizes stay in points because the Fonts are created with the default unit.
        g.PageUnit = GraphicsUnit.Millimeter

        ' For PrOffsetX up to 5 the left edge is 20 minus the offset; for example 3 gives 17 mm.
        ' Any larger offset uses a fixed 15. The table is 180 mm wide from X01.
        If PrOffsetX <= 5 Then
            X01 = 20 - PrOffsetX
        Else : X01 = 15 : End If
        ' The same rule applies vertically: a PrOffsetY of 2 gives a 13 mm top, and anything above
        ' 5 gives 10.
        If PrOffsetY <= 5 Then
            Y01 = 15 - PrOffsetY
        Else : Y01 = 10 : End If

        ' Reset to False on every call; this method does not read it again.
        KanryoUmuChk = False

        ' Every .Cells reference below belongs to this one row. PeNo must be a valid row index or
        ' Rows throws.
        With DataGrid印刷.Rows(PeNo)
            'タイトル
            Fontsize = 14.0#
            ' The old Font is disposed before each replacement, so only one Font is live at a
            ' time. The Dispose after End With releases the last one.
            Font.Dispose()
            Font = New Font(InsatuFont, Fontsize, FontStyle.Regular)
            Dim Mojiretu = "業 務 記 録 台 帳"
            ' A 5000 mm layout width means the title never wraps, so the measured width is its
            ' natural width.
            Dim TitleSize As SizeF : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            ' Centres the title across the 180 mm table; a 50 mm-wide title starts at X01 + 65.
            ' Yo2 puts the title's bottom 9 mm below Y01, which is 1 mm above the top rule drawn
            ' at Y01 + 10.
            Xo2 = X01 + (180 - TitleSize.Width) / 2
            Yo2 = Y01 + 9 - TitleSize.Height
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Fontsize = 8.0#
            Font.Dispose()
            Font = New Font(InsatuFont, Fontsize, FontStyle.Regular)
            ' Cell 80 supplies the number printed at the top right.
            Mojiretu = "NO. " & .Cells(80).Value.ToString
            TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            ' Right-aligned so the number ends at X01 + 175, 5 mm inside the table edge, with its
            ' bottom level with the title's.
            Xo2 = X01 + 175 - TitleSize.Width
            Yo2 = Y01 + 9 - TitleSize.Height
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            ' S1 marks the table's top rule. The outer side borders and the vertical at X01 + 35
            ' are drawn from here near the end.
            Yw1 = Y01 + 10
            S1 = Yw1
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            ' Each row is 5 mm tall. Yw1 steps 2.5 to the row's centre, text is drawn centred on
            ' it, then Yw1 steps another 2.5 to the row's bottom, where the rule goes.
            Yw1 = Yw1 + 2.5

            ' Measuring one character gives the 8 pt line height. Rows that don't measure again
            ' reuse TitleSize.Height for vertical centring, which holds only while the font size
            ' stays the same.
            Mojiretu = "*"
            TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            ' Left labels start 3 mm inside the border, and left values start at X01 + 38.
            Mojiretu = "設　計　番　号" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(1).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            '() 中断年月日 
            Mojiretu = "中断年月日" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            ' Right-hand labels are centred on X01 + 107.5, the middle of the cell between the
            ' verticals at 96 and 119. Right-hand values start at 122.
            Xo2 = X01 + 107.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(5).Value.ToString
            ' A value with a time part after a space keeps only the text before the first space,
            ' so a stored date and time prints as just the date.
            If InStr(Mojiretu, " ") > 0 Then
                Mojiretu = Microsoft.VisualBasic.Left(Mojiretu, InStr(Mojiretu, " ") - 1)
            End If
            ' A value equal to this fixed date prints as a blank cell. The test runs after the
            ' time part is cut, so it matches with or without one.
            If Mojiretu = "1900/01/01" Then Mojiretu = ""
            Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.1
            g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5

            '() 受 付 年 月 日 
            Mojiretu = "受 付 年 月 日" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' Cell 3 gets the same trimming and blanking as the interruption date above, and cell
            ' 4 below does too.
            Mojiretu = .Cells(3).Value.ToString
            If InStr(Mojiretu, " ") > 0 Then
                Mojiretu = Microsoft.VisualBasic.Left(Mojiretu, InStr(Mojiretu, " ") - 1)
            End If
            If Mojiretu = "1900/01/01" Then Mojiretu = ""
            Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            '() 完 了 年 月 日 
            Mojiretu = "完了年月日" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 107.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(4).Value.ToString
            If InStr(Mojiretu, " ") > 0 Then
                Mojiretu = Microsoft.VisualBasic.Left(Mojiretu, InStr(Mojiretu, " ") - 1)
            End If
            If Mojiretu = "1900/01/01" Then Mojiretu = ""
            Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            ' The verticals at 96 and 119 bound the right-hand label cell for the two date rows,
            ' spanning down from the top rule S1.
            g.DrawLine(Pen1, X01 + 96, S1, X01 + 96, Yw1)
            g.DrawLine(Pen1, X01 + 119, S1, X01 + 119, Yw1)


            Yw1 = Yw1 + 2.5
            '() 工　事　名　称
            Mojiretu = "工　事　名　称" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(2).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Yw1 = Yw1 + 2.5
            ' S2 marks the start of the site and building block. The vertical at X01 + 17.5, drawn
            ' after the floor-area row, starts here.
            S2 = Yw1
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 〒
            Mojiretu = "〒" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            ' Sub-labels are centred on X01 + 26.25, the middle of the 17.5–35 mm column. That
            ' leaves 0–17.5 for a group label such as 建築主.
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(6).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            '() 電　　　話
            Mojiretu = "電　　話" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 107.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(9).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.1
            ' Inner rules in this block start at 17.5 rather than 0, so the group-label cell on
            ' the left reads as one merged cell across its rows.
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            g.DrawLine(Pen1, X01 + 96, S2, X01 + 96, Yw1)
            g.DrawLine(Pen1, X01 + 119, S2, X01 + 119, Yw1)

            Yw1 = Yw1 + 2.5
            '() 建築主
            Mojiretu = "建築主" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "住　　所" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(7).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            ' The 住所 and 氏名 rows share the 建築主 group label, which is printed only in the first of
            ' them.
            Mojiretu = "氏　　名" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(8).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)

            Yw1 = Yw1 + 2.5
            Mojiretu = "地名地番" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(10).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.1
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)

            Yw1 = Yw1 + 2.5
            Mojiretu = "住居表示" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(11).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Yw1 = Yw1 + 2.5
            ' S3 is reused as the top of each block in turn. Here it marks the three zoning rows,
            ' which share the 96 and 119 verticals drawn after 防火地域.
            S3 = Yw1
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 敷　　地
            Mojiretu = "敷　地" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' Cell 12, the site area printed in this row, is also the divisor for both ratio
            ' columns further down.
            Mojiretu = "敷地面積" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' Val turns the cell text into a number. Zero, empty or non-numeric text all give 0
            ' and leave the amount blank, while the ㎡ unit after it always prints.
            If Val(.Cells(12).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                ' Two decimals with thousands separators, so 1234.5 becomes "1,234.50". It is
                ' right-aligned to end at X01 + 70, 3 mm before the unit at 73.
                Mojiretu = Format(Val(.Cells(12).Value.ToString), "#,###,##0.00")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 70 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If
            Mojiretu = "㎡" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 73 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' 日影規制 and the zoning labels below reuse the same 107.5 and 122 positions as the date
            ' rows.
            Mojiretu = "日影規制" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 107.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(15).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            Mojiretu = "用途地域" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(13).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "高度地区" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 107.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(16).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)


            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            Mojiretu = "防火地域" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(14).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "その他の地区" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 107.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(17).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Yw1 = Yw1 + 2.5
            ' Closes the zoning block with a thick rule, then drops the 96 and 119 verticals from
            ' S3 down to it.
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Pen1.Width = 0.1 : g.DrawLine(Pen1, X01 + 96, S3, X01 + 96, Yw1)
            g.DrawLine(Pen1, X01 + 119, S3, X01 + 119, Yw1)

            Yw1 = Yw1 + 2.5
            '() 用　　途
            Mojiretu = "用　　途" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(18).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 構造階数
            Mojiretu = "構造階数" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(19).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            ' S3 moves to the top of the works-type row, so that row's own 96 and 119 verticals
            ' cover only it.
            S3 = Yw1
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 建  築  物 工 事 種 別
            Mojiretu = "建築物の" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "工事種別" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(20).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "工事金額" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 107.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' Same blank-on-zero rule as the site area, but formatted as a whole number with
            ' grouping. The number ends at X01 + 163, before the 円 at 166.
            If Val(.Cells(21).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format(Val(.Cells(21).Value.ToString), "#,###,###,###,###")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 163 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If
            Mojiretu = "円" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 166 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            g.DrawLine(Pen1, X01 + 96, S3, X01 + 96, Yw1)
            g.DrawLine(Pen1, X01 + 119, S3, X01 + 119, Yw1)

            ' S3 now marks the top of the area table. Its column verticals at 71.3, 107.5 and
            ' 143.8 are drawn from here after the floor-area row.
            S3 = Yw1
            Yw1 = Yw1 + 2.5
            '() 構造規模 NEW
            Mojiretu = "構造規模" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' Header labels are centred near the middle of each area column (35–71.3, 71.3–107.5,
            ' 107.5–143.8) and of the ratio column (143.8–180). Each area header carries its ㎡
            ' unit, and the row values below are right-aligned a few mm to the left of those
            ' units.
            Mojiretu = "申請面積" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 53 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "㎡" : Xo2 = X01 + 66.3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "申請以外" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 89.3 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "㎡" : Xo2 = X01 + 102.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "合　　計" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 125.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "㎡" : Xo2 = X01 + 138.8 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "建ぺい率 容積率 %" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 161.8 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            ' A diagonal from (17.5, S3) to (35, Yw1) strikes through the empty header cell above
            ' the row labels.
            g.DrawLine(Pen1, X01 + 17.5, S3, X01 + 35, Yw1)
            Yw1 = Yw1 + 2.5
            '() 建築面積
            Mojiretu = "建築面積" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            ' The building-area row prints cells 22 and 23, their sum, and the sum's ratio to the
            ' site area. Each prints only when it is non-zero.
            If Val(.Cells(22).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format(Val(.Cells(22).Value.ToString), "#,###,##0.00")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 59.3 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If
            If Val(.Cells(23).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format(Val(.Cells(23).Value.ToString), "#,###,##0.00")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 95.5 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If

            ' The total is recomputed from the two Val results rather than read from a cell; 80
            ' and 20 give "100.00".
            If Val(.Cells(22).Value.ToString) + Val(.Cells(23).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format(Val(.Cells(22).Value.ToString) + Val(.Cells(23).Value.ToString), "#,###,##0.00")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 131.8 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If
            ' Guards the division: a zero site area in cell 12, or a zero total, leaves the ratio
            ' blank. Or evaluates both sides, and the division itself sits only in the Else
            ' branch.
            If Val(.Cells(12).Value.ToString) = 0 Or _
                Val(.Cells(22).Value.ToString) + Val(.Cells(23).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                ' Percent to one decimal. Total × 1000 ÷ site gives tenths of a percent; adding
                ' 0.9 and taking Int rounds up when the fraction is at least 0.1; the result is
                ' then divided by 10. For 50 over 150: 333.33 + 0.9 = 334.23, Int gives 334, which
                ' prints "33.4". For 60 over 150: 400 + 0.9 gives Int 400, which prints "40.0".
                Mojiretu = Format((Int((Val(.Cells(22).Value.ToString) + Val(.Cells(23).Value.ToString)) _
                                      * 1000 / Val(.Cells(12).Value.ToString) + 0.9)) / 10, "0.0")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 165 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 延べ面積
            Mojiretu = "延べ面積" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            ' The floor-area row repeats the same four values, using cells 24 and 25 instead of 22
            ' and 23, with the same cell 12 divisor.
            If Val(.Cells(24).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format(Val(.Cells(24).Value.ToString), "#,###,##0.00")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 59.3 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If
            If Val(.Cells(25).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format(Val(.Cells(25).Value.ToString), "#,###,##0.00")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 95.5 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If

            If Val(.Cells(24).Value.ToString) + Val(.Cells(25).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format(Val(.Cells(24).Value.ToString) + Val(.Cells(25).Value.ToString), "#,###,##0.00")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 131.8 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If

            If Val(.Cells(12).Value.ToString) = 0 Or _
                Val(.Cells(24).Value.ToString) + Val(.Cells(25).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format((Int((Val(.Cells(24).Value.ToString) + Val(.Cells(25).Value.ToString)) _
                                  * 1000 / Val(.Cells(12).Value.ToString) + 0.9)) / 10, "0.0")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 165 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If

            Yw1 = Yw1 + 2.5
            ' Closes the building block. The vertical at 17.5 runs from S2, so the whole block's
            ' group-label column is closed in one stroke.
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Pen1.Width = 0.1 : g.DrawLine(Pen1, X01 + 17.5, S2, X01 + 17.5, Yw1)
            g.DrawLine(Pen1, X01 + 71.3, S3, X01 + 71.3, Yw1)
            g.DrawLine(Pen1, X01 + 107.5, S3, X01 + 107.5, Yw1)
            g.DrawLine(Pen1, X01 + 143.8, S3, X01 + 143.8, Yw1)

            Yw1 = Yw1 + 2.5
            '() 受　託　業　務
            Mojiretu = "受　託　業　務" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            ' Tick boxes: zero, empty or non-numeric text prints an empty box. Any other number,
            ' including a negative one, prints a filled box.
            If Val(.Cells(26).Value.ToString) = 0 Then
                Mojiretu = "□ 調査企画"
            Else
                Mojiretu = "■ 調査企画"
            End If
            ' The tick grid has three columns at 38, 76 and 114 mm. Cells 26–28 fill the first
            ' column, 29–31 the second and 32–33 the third.
            Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            If Val(.Cells(29).Value.ToString) = 0 Then
                Mojiretu = "□ 申請手続"
            Else
                Mojiretu = "■ 申請手続"
            End If
            Xo2 = X01 + 76 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            If Val(.Cells(32).Value.ToString) = 0 Then
                Mojiretu = "□ 構造計算"
            Else
                Mojiretu = "■ 構造計算"
            End If
            Xo2 = X01 + 114 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            ' Tick lines are 4 mm apart instead of the usual 5 mm row. The three lines therefore
            ' fit a 13 mm cell: 2.5 + 4 + 4 + 2.5.
            Yw1 = Yw1 + 4
            If Val(.Cells(27).Value.ToString) = 0 Then
                Mojiretu = "□ 基本設計"
            Else
                Mojiretu = "■ 基本設計"
            End If
            Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            If Val(.Cells(30).Value.ToString) = 0 Then
                Mojiretu = "□ 工事監理"
            Else
                Mojiretu = "■ 工事監理"
            End If
            Xo2 = X01 + 76 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            If Val(.Cells(33).Value.ToString) = 0 Then
                Mojiretu = "□ その他"
            Else
                Mojiretu = "■ その他"
            End If
            Xo2 = X01 + 114 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 4
            If Val(.Cells(28).Value.ToString) = 0 Then
                Mojiretu = "□ 実施設計"
            Else
                Mojiretu = "■ 実施設計"
            End If
            Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            If Val(.Cells(31).Value.ToString) = 0 Then
                Mojiretu = "□ 積　　算"
            Else
                Mojiretu = "■ 積　　算"
            End If
            Xo2 = X01 + 76 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' Cell 34 is free text printed beside the その他 box. It is wrapped in parentheses only
            ' when non-empty.
            Mojiretu = .Cells(34).Value.ToString
            If Mojiretu <> "" Then Mojiretu = "(" & Mojiretu & ")"
            Xo2 = X01 + 118 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 報 酬 金　額
            Mojiretu = "報　酬　金　額" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' The fee uses whole-number grouping and ends at X01 + 70, the same right edge as the
            ' site area.
            If Val(.Cells(35).Value.ToString) = 0 Then
                Mojiretu = ""
            Else
                Mojiretu = Format(Val(.Cells(35).Value.ToString), "#,###,###,###")
                TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
                Xo2 = X01 + 70 - TitleSize.Width : Yo2 = Yw1 - TitleSize.Height / 2
                g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            End If
            Mojiretu = "円" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 73 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            ' S3 marks the top of the two contractor rows. The 119 and 130.5 verticals that
            ' enclose their 電話 labels are drawn after both rows.
            S3 = Yw1
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5

            '() 設計元請業者
            Mojiretu = "設計元請業者" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(36).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            '() 電話
            Mojiretu = "電話" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            ' The phone label is centred at 124.75, the middle of 119–130.5, and the number starts
            ' at 133.5.
            Xo2 = X01 + 124.75 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(37).Value.ToString : Xo2 = X01 + 133.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.1 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)

            Yw1 = Yw1 + 2.5
            '() 工事施工業者
            Mojiretu = "工事施工業者" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(38).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            '() 電話
            Mojiretu = "電話" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 124.75 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(39).Value.ToString : Xo2 = X01 + 133.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Pen1.Width = 0.1 : g.DrawLine(Pen1, X01 + 119, S3, X01 + 119, Yw1)
            g.DrawLine(Pen1, X01 + 130.5, S3, X01 + 130.5, Yw1)

            ' S3 marks the top of the staff block, whose left label column is only 22 mm wide.
            ' Left sub-labels centre on 28.5, and right ones on 113.25, the middle of 107.5–119.
            S3 = Yw1
            Yw1 = Yw1 + 2.5
            '() 総括
            Mojiretu = "総括" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 28.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(40).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "電気" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 113.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(44).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            ' Staff-row rules start at 22, so the 0–22 group-label cell stays open from 総括 down to
            ' 現場監督.
            g.DrawLine(Pen1, X01 + 22, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 設計監理
            Mojiretu = "設計監理" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "意匠" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 28.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(41).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "給排" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 113.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(45).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 22, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 担当及び
            Mojiretu = "担当及び" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "構造" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 28.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(42).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "空調" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 113.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(46).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 22, Yw1, X01 + 180, Yw1)
            ' This 119 vertical covers only the rows from S3 to here. The 積算 row below has no
            ' right-hand label and places cell 47 at X01 + 111.
            g.DrawLine(Pen1, X01 + 119, S3, X01 + 119, Yw1)
            Yw1 = Yw1 + 2.5
            '() 現場監督
            Mojiretu = "現場監督" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "積算" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 28.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(43).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Mojiretu = .Cells(47).Value.ToString : Xo2 = X01 + 111 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 22, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 監理
            Mojiretu = "監理" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 28.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(48).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            '() 監督
            Mojiretu = "監督" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 113.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(50).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            ' The rule under the 監理 row skips the label cells at 22–35 and 107.5–119, so 監理 and 監督
            ' each sit in a cell two rows tall.
            g.DrawLine(Pen1, X01 + 35, Yw1, X01 + 107.5, Yw1)
            g.DrawLine(Pen1, X01 + 119, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            ' Second line of each two-row cell: cells 49 and 51 print beneath cells 48 and 50.
            Mojiretu = .Cells(49).Value.ToString : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(51).Value.ToString : Xo2 = X01 + 122 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Pen1.Width = 0.1 : g.DrawLine(Pen1, X01 + 22, S3, X01 + 22, Yw1)
            g.DrawLine(Pen1, X01 + 107.5, S3, X01 + 107.5, Yw1)
            ' Yw1 - 10 covers exactly the last two 5 mm rows, restoring the 119 vertical beside
            ' the 監督 cell that the earlier stroke stopped short of.
            g.DrawLine(Pen1, X01 + 119, Yw1 - 10, X01 + 119, Yw1)

            Yw1 = Yw1 + 2.5
            '() 備　　考
            Mojiretu = "備　　考" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            ' The notes text passes through the shared TextHenkanMoji field. When it equals the
            ' fixed marker string no note lines print, but the notes box is still drawn.
            TextHenkanMoji = .Cells(52).Value.ToString
            If TextHenkanMoji <> "***1a*2b*3c***" Then
                ' text_moji is set to 80 before TextHenkan runs, and SyokenPrint and
                ' SyokenPrintCount are read only after it, so the order of these statements
                ' matters.
                text_moji = 80 : TextHenkan()
                ' At most 10 lines print, which is what the fixed box holds at 4 mm apart; the cap
                ' is written back into the shared SyokenPrintCount. A count of zero or less prints
                ' nothing.
                If SyokenPrintCount > 10 Then SyokenPrintCount = 10
                For i = 1 To SyokenPrintCount
                    ' SyokenPrint is read zero-based, with line i at Yw1 + 4(i − 1), so the tenth
                    ' line is centred 36 mm below the first.
                    Xo2 = X01 + 38 : Yo2 = Yw1 + (4 * (i - 1)) - TitleSize.Height / 2
                    g.DrawString(SyokenPrint(i - 1), Font, Brushes.Black, Xo2, Yo2)
                Next i
            End If

            ' The box height is fixed however many lines printed. Moving 38.5 mm down from the
            ' first line's centre leaves 2.5 mm below a tenth line.
            Yw1 = Yw1 + 38.5
            ' S2 is reused for the lower table; the 17.5 vertical drawn at the very end runs from
            ' here.
            S2 = Yw1
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 日　　程
            Mojiretu = "日　程" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "委託契約" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(53).Value.ToString : Xo2 = X01 + 46 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Yw1 = Yw1 + 2.5
            ' S3 sits below the contract row, so the 107.5 vertical splitting start and end dates
            ' spans only the three phase rows.
            S3 = Yw1
            Pen1.Width = 0.1 : g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            Mojiretu = "基本設計" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' 着手 and 完了 print only on the 基本設計 row. The two rows below reuse the same date columns
            ' at 46 and 118.5 without repeating the words.
            Mojiretu = "着手" : Xo2 = X01 + 38 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(54).Value.ToString : Xo2 = X01 + 46 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "完了" : Xo2 = X01 + 110.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(55).Value.ToString : Xo2 = X01 + 118.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 実施設計
            Mojiretu = "実施設計" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(56).Value.ToString : Xo2 = X01 + 46 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(57).Value.ToString : Xo2 = X01 + 118.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 建築工事
            Mojiretu = "建築工事" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 26.25 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(58).Value.ToString : Xo2 = X01 + 46 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(59).Value.ToString : Xo2 = X01 + 118.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)


            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            ' The 35 mm vertical runs from the top rule S1 down to here, separating sub-labels
            ' from values across the whole upper table in one stroke.
            Pen1.Width = 0.1 : g.DrawLine(Pen1, X01 + 35, S1, X01 + 35, Yw1)
            g.DrawLine(Pen1, X01 + 107.5, S3, X01 + 107.5, Yw1)

            ' S3 marks the top of the approvals table. The verticals at 94 and 137 between its
            ' three columns are drawn from here at the end.
            S3 = Yw1
            Yw1 = Yw1 + 2.5

            '() 確認番号・合
            Mojiretu = "確認番号・合格番号" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            ' Headers are centred in their columns: the number on 55.75 (middle of 17.5–94), the
            ' issue date on 115.5 (middle of 94–137) and the inspection date on 158.5 (middle of
            ' 137–180).
            Xo2 = X01 + 55.75 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "交付年月日" : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 115.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = "検査日   " : TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 158.5 - TitleSize.Width / 2 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            ' A diagonal from (0, S3) to (17.5, Yw1) strikes through the empty header cell above
            ' the row labels.
            g.DrawLine(Pen1, X01, S3, X01 + 17.5, Yw1)

            Yw1 = Yw1 + 2.5
            '() 確認申請
            Mojiretu = "確認申請" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' Each approval row prints a number at 20.5 and an issue date at 97. The inspection
            ' rows further down add a third value at 140.
            Mojiretu = .Cells(60).Value.ToString : Xo2 = X01 + 20.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(61).Value.ToString : Xo2 = X01 + 97 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 計変申請
            Mojiretu = "計変申請" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(62).Value.ToString : Xo2 = X01 + 20.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(63).Value.ToString : Xo2 = X01 + 97 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)


            Yw1 = Yw1 + 2.5
            ' This rule starts at 17.5, so 計変申請 labels a three-row group (cells 62–67). The
            ' full-width rule after cells 66 and 67 closes it.
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            Mojiretu = .Cells(64).Value.ToString : Xo2 = X01 + 20.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(65).Value.ToString : Xo2 = X01 + 97 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            Mojiretu = .Cells(66).Value.ToString : Xo2 = X01 + 20.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(67).Value.ToString : Xo2 = X01 + 97 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 中間検査 
            Mojiretu = "中間検査" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            ' The interim inspection group has three rows, cells 68–76, with three values in each
            ' row.
            Mojiretu = .Cells(68).Value.ToString : Xo2 = X01 + 20.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(69).Value.ToString : Xo2 = X01 + 97 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(70).Value.ToString : Xo2 = X01 + 140 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            Mojiretu = .Cells(71).Value.ToString : Xo2 = X01 + 20.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(72).Value.ToString : Xo2 = X01 + 97 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(73).Value.ToString : Xo2 = X01 + 140 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01 + 17.5, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            Mojiretu = .Cells(74).Value.ToString : Xo2 = X01 + 20.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(75).Value.ToString : Xo2 = X01 + 97 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(76).Value.ToString : Xo2 = X01 + 140 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            Yw1 = Yw1 + 2.5
            '() 完了検査 
            Mojiretu = "完了検査" : Xo2 = X01 + 3 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(77).Value.ToString : Xo2 = X01 + 20.5 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(78).Value.ToString : Xo2 = X01 + 97 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
            Mojiretu = .Cells(79).Value.ToString : Xo2 = X01 + 140 : Yo2 = Yw1 - TitleSize.Height / 2
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)

            Yw1 = Yw1 + 2.5
            Pen1.Width = 0.3 : g.DrawLine(Pen1, X01, Yw1, X01 + 180, Yw1)
            ' The outer left and right borders are drawn last, from S1, because only now is the
            ' table's full height known.
            g.DrawLine(Pen1, X01, S1, X01, Yw1)
            g.DrawLine(Pen1, X01 + 180, S1, X01 + 180, Yw1)
            ' Closes the lower group-label column from S2, and the two approval-column splits from
            ' S3, down to the bottom rule.
            Pen1.Width = 0.1 : g.DrawLine(Pen1, X01 + 17.5, S2, X01 + 17.5, Yw1)
            g.DrawLine(Pen1, X01 + 94, S3, X01 + 94, Yw1)
            g.DrawLine(Pen1, X01 + 137, S3, X01 + 137, Yw1)

            ' Printed in the current culture's long date pattern, right-aligned at the table edge,
            ' 1 mm below the bottom rule.
            Mojiretu = "印刷：" & DayB.ToString("D")
            TitleSize = g.MeasureString(Mojiretu, Font, 5000, sf)
            Xo2 = X01 + 180 - TitleSize.Width
            Yo2 = Yw1 + 1
            g.DrawString(Mojiretu, Font, Brushes.Black, Xo2, Yo2)
        End With
        ' Releases the Font, pen, brush and StringFormat created here. Brushes.Black is a shared
        ' system brush and is not disposed.
        Font.Dispose()
        Pen1.Dispose()
        B01.Dispose()
        sf.Dispose()
    End Sub
#End Region

End Class
