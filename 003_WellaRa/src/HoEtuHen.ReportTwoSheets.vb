' Draws the second page of a printed report onto a supplied Graphics: a centred heading, four
' instruction lines, then a ruled table of fifteen work records. The records come from the shared
' HoWorkData array, fifteen per page, with PejiNO choosing which fifteen. The layout state PLeft,
' PTop and InjiTop is kept in class-level fields, and InjiTop is moved downward as each band is
' drawn. Long cell text is either shrunk to 6pt or split over two lines; long use text is wrapped
' by TextHenkan, which reads TextHenkanMoji and text_moji and fills SyokenPrint and
' SyokenPrintCount.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    '報告書２画面
    Private Sub 報告書2面(ByVal g As Graphics)
        ' Any runtime error skips the rest of the drawing and jumps to myError. Normal flow also
        ' falls through to that label, so the pen, font and format are disposed in both cases.
        On Error GoTo myError

        'オブジェクト作成、初期設定
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MinStr1 As String
        Dim MinStr2 As String
        Dim myFontSize As Single
        Dim myFont As Font
        Dim myH As Integer
        Dim myY1
        myFontSize = 9
        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        Dim myPosiX, myPosiY As Single
        Dim myPoint As New StringFormat
        Dim mySz As SizeF
        Dim mtxt As String = ""
        MinStr1 = ""
        MinStr2 = ""

        ' Every coordinate and offset below is in millimetres, so the table is 170 wide from
        ' PLeft.
        g.PageUnit = GraphicsUnit.Millimeter
        ' Left margin shrinks as the printer offset grows, up to 5; for example, offset 3 gives
        ' 22. Any offset above 5 gives a fixed 20, which matches 25-5, so the value stays
        ' continuous.
        If PrOffsetX <= 5 Then
            PLeft = 25 - PrOffsetX
        Else
            PLeft = 20
        End If
        ' Same rule for the top: offset 4 gives 11, and anything above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        InjiTop = PTop + 5
        mtxt = "(第二面)"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        ' Centres text in the 170-wide table; a 30 wide string lands at PLeft+70. The Y value puts
        ' the text's vertical middle on InjiTop.
        myPosiX = (PLeft + ((170 - mySz.Width) / 2))
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        InjiTop = InjiTop + 10
        mtxt = "建築士事務所の業務の実績"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = (PLeft + ((170 - mySz.Width) / 2))
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        InjiTop = InjiTop + 10
        mtxt = "［記入注意］"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = PLeft
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        InjiTop = InjiTop + 5
        mtxt = "１　当該事業年度における直近のものから順次記入して下さい。"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = PLeft
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        InjiTop = InjiTop + 5
        mtxt = "２　年度をまたぐ物件は、期間の期末を「継続中」として下さい。"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = PLeft
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        InjiTop = InjiTop + 5
        mtxt = "３　昨年度から継続して行った物件も報告が必要です。"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = PLeft
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        InjiTop = InjiTop + 5
        mtxt = "４　報告実績がない場合は「実績なし」と記入して下さい。"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = PLeft
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        InjiTop = InjiTop + 5
        ' Remembers the table's top edge so the vertical rules drawn after the loop start here.
        myY1 = InjiTop

        '枠の印字
        myPen.Width = 0.3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170, InjiTop)

        ' The header row is 12 tall (6 above and 6 below its centre line). Two-line labels sit 2
        ' above and 2 below the centre.
        InjiTop = InjiTop + 6
        mtxt = "建築物所在地"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        ' Column centres 17.5, 52.5, 91, 126 and 155 are the midpoints of the column bounds 0, 35,
        ' 70, 112, 140 and 170 drawn at the end; for example, (70+112)/2 = 91.
        myPosiX = (PLeft + 17.5) - (mySz.Width / 2)
        myPosiY = (InjiTop - 2) - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)
        mtxt = "都 道 府 県"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = (PLeft + 17.5) - (mySz.Width / 2)
        myPosiY = (InjiTop + 2) - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        mtxt = "建築物の用途"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = (PLeft + 52.5) - (mySz.Width / 2)
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        mtxt = "構造及び規模"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = (PLeft + 91) - (mySz.Width / 2)
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        mtxt = "業 務 内 容"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = (PLeft + 126) - (mySz.Width / 2)
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        mtxt = "期       間"
        mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
        myPosiX = (PLeft + 155) - (mySz.Width / 2)
        myPosiY = InjiTop - (mySz.Height / 2)
        g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

        InjiTop = InjiTop + 6
        myPen.Width = 0.1
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170, InjiTop)

        '内容印字
        For myH = (PejiNO * 15) To (14 + (PejiNO * 15)) Step 1
            myFontSize = 9
            ' Resets to 9pt on every row, because the previous row may have left a 6pt font in
            ' myFont.
            myFont.Dispose()
            myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
            InjiTop = InjiTop + 6
            ' Only existing records are printed. HoWorkDataCount is the number of filled rows, so
            ' the last valid index is HoWorkDataCount-1.
            If HoWorkDataCount - 1 >= myH Then
                mtxt = HoWorkData(myH, 4)
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                myPosiX = (PLeft + 17.5) - (mySz.Width / 2)
                myPosiY = InjiTop - (mySz.Height / 2)
                g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

                mtxt = HoWorkData(myH, 8)
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                ' Column 8 is laid out by character count. Up to 8 characters go on one line. From
                ' 9 to 16 characters, the text is split after the 8th character onto two lines.
                ' Anything longer is wrapped by TextHenkan at 6pt.
                If Len(mtxt) <= 8 Then
                    myPosiX = (PLeft + 37)
                    myPosiY = InjiTop - (mySz.Height / 2)
                    g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)
                ElseIf Len(mtxt) <= 16 Then
                    MinStr1 = Microsoft.VisualBasic.Left(mtxt, 8)
                    MinStr2 = Mid(mtxt, 9)
                    myPosiX = (PLeft + 37)
                    myPosiY = (InjiTop - 2) - (mySz.Height / 2)
                    g.DrawString(MinStr1, myFont, Brushes.Black, myPosiX, myPosiY)

                    myPosiX = (PLeft + 37)
                    myPosiY = (InjiTop + 2) - (mySz.Height / 2)
                    g.DrawString(MinStr2, myFont, Brushes.Black, myPosiX, myPosiY)
                Else
                    myFontSize = 6
                    myFont.Dispose()
                    myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)

                    '建築物の用途
                    TextHenkanMoji = HoWorkData(myH, 8)
                    ' TextHenkan works on the fields set just before it. Its output is at most two
                    ' lines here, because any extra lines are dropped by the cap below.
                    text_moji = 28
                    TextHenkan()
                    If SyokenPrintCount > 2 Then
                        SyokenPrintCount = 2
                    End If
                    If SyokenPrintCount = 1 Then
                        myPosiX = (PLeft + 37)
                        myPosiY = InjiTop - (mySz.Height / 2)
                        g.DrawString(SyokenPrint(0), myFont, Brushes.Black, myPosiX, myPosiY)
                    Else
                        ' With two lines, i=1 is drawn at InjiTop-2 and i=2 at InjiTop+2.
                        For myI As Object = 1 To SyokenPrintCount Step 1
                            myPosiX = (PLeft + 37)
                            myPosiY = InjiTop - 2 + (4 * (myI - 1)) - (mySz.Height / 2)
                            g.DrawString(SyokenPrint(myI - 1), myFont, Brushes.Black, myPosiX, myPosiY)
                        Next myI
                    End If
                End If

                myFont.Dispose()
                ' Columns 9 and 10 share one font size. Both must be 22 bytes or fewer in the
                ' system default encoding to stay at 9pt; otherwise both print at 6pt. The byte
                ' count, not the character count, depends on that encoding.
                If System.Text.Encoding.Default.GetByteCount(HoWorkData(myH, 9)) <= 22 And _
                   System.Text.Encoding.Default.GetByteCount(HoWorkData(myH, 10)) <= 22 Then
                    myFontSize = 9
                    myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
                Else
                    myFontSize = 6
                    myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
                End If
                mtxt = HoWorkData(myH, 9)
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                myPosiX = (PLeft + 72)
                myPosiY = (InjiTop - 2) - (mySz.Height / 2)
                g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)
                mtxt = HoWorkData(myH, 10)
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                myPosiX = (PLeft + 72)
                myPosiY = (InjiTop + 2) - (mySz.Height / 2)
                g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

                ' Column 6 is split at its first half-width space, or else at its first full-width
                ' space. The part before the space goes on the upper line and the rest on the
                ' lower line.
                If InStr(HoWorkData(myH, 6), " ") > 0 Then
                    MinStr1 = Microsoft.VisualBasic.Left(HoWorkData(myH, 6), InStr(HoWorkData(myH, 6), " ") - 1)
                    MinStr2 = Mid(HoWorkData(myH, 6), InStr(HoWorkData(myH, 6), " ") + 1)
                ElseIf InStr(HoWorkData(myH, 6), "　") > 0 Then
                    MinStr1 = Microsoft.VisualBasic.Left(HoWorkData(myH, 6), InStr(HoWorkData(myH, 6), "　") - 1)
                    MinStr2 = Mid(HoWorkData(myH, 6), InStr(HoWorkData(myH, 6), "　") + 1)
                Else
                    ' With no space, column 6 prints as one line, at 9pt if it is 14 bytes or
                    ' fewer. The GoTo then skips the two-line drawing below.
                    myFont.Dispose()
                    If System.Text.Encoding.Default.GetByteCount(HoWorkData(myH, 6)) <= 14 Then
                        myFontSize = 9
                        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
                    Else
                        myFontSize = 6
                        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
                    End If
                    mtxt = HoWorkData(myH, 6)
                    mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                    myPosiX = (PLeft + 115)
                    myPosiY = InjiTop - (mySz.Height / 2)
                    g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)
                    GoTo NextWork
                End If
                myFont.Dispose()
                ' Both split parts must fit in 14 bytes for 9pt; otherwise both lines use 6pt.
                If System.Text.Encoding.Default.GetByteCount(MinStr1) <= 14 And _
                   System.Text.Encoding.Default.GetByteCount(MinStr2) <= 14 Then
                    myFontSize = 9
                    myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
                Else
                    myFontSize = 6
                    myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
                End If
                mtxt = MinStr1
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                myPosiX = (PLeft + 115)
                myPosiY = (InjiTop - 2) - (mySz.Height / 2)
                g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)
                mtxt = MinStr2
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                myPosiX = (PLeft + 115)
                myPosiY = (InjiTop + 2) - (mySz.Height / 2)
                g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)
NextWork:
                ' The period column always uses 9pt. Column 0 goes on the upper line at x 143,
                ' with the wave dash right-aligned to 167. Column 1 goes on the lower line.
                myFontSize = 9
                myFont.Dispose()
                myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
                mtxt = HoWorkData(myH, 0)
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                myPosiX = (PLeft + 143)
                myPosiY = (InjiTop - 2) - (mySz.Height / 2)
                g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)
                mtxt = "～"
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                myPosiX = (PLeft + 167) - mySz.Width
                myPosiY = (InjiTop - 2) - (mySz.Height / 2)
                g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)
                mtxt = HoWorkData(myH, 1)
                mySz = g.MeasureString(mtxt, myFont, 3000, myPoint)
                myPosiX = (PLeft + 143)
                myPosiY = (InjiTop + 2) - (mySz.Height / 2)
                g.DrawString(mtxt, myFont, Brushes.Black, myPosiX, myPosiY)

            End If
            ' Each row is 12 tall. A thin separator is drawn under every row except the last,
            ' whose bottom edge is drawn thick after the loop.
            If myH < (14 + (PejiNO * 15)) Then
                InjiTop = InjiTop + 6
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170, InjiTop)
            End If

        Next myH
        ' Closes the table with a 0.3 line. InjiTop now marks the bottom edge used by the vertical
        ' rules.
        InjiTop = InjiTop + 6
        myPen.Width = 0.3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170, InjiTop)

        ' The outer left and right rules are thick and run from the saved top myY1 to the bottom.
        g.DrawLine(myPen, PLeft, myY1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 170, myY1, PLeft + 170, InjiTop)

        myPen.Width = 0.1
        ' The thin inner rules at 35, 70, 112 and 140 form the column bounds that the header and
        ' cell positions are centred or aligned against.
        g.DrawLine(myPen, PLeft + 35, myY1, PLeft + 35, InjiTop)
        g.DrawLine(myPen, PLeft + 70, myY1, PLeft + 70, InjiTop)
        g.DrawLine(myPen, PLeft + 112, myY1, PLeft + 112, InjiTop)
        g.DrawLine(myPen, PLeft + 140, myY1, PLeft + 140, InjiTop)

myError:
        ' Shared cleanup for both normal completion and errors. The Nothing checks skip any object
        ' that was never assigned.
        If myPen IsNot Nothing Then myPen.Dispose()
        If myFont IsNot Nothing Then myFont.Dispose()
        If myPoint IsNot Nothing Then myPoint.Dispose()
    End Sub

End Class
