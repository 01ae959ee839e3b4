' Draws address labels and an envelope onto a printer Graphics, and also holds password string
' decoding and keyboard navigation for a row of five text boxes. The label routines place each
' record on a two-column, six-row sticker sheet. The frame routine draws a ruled grid of that
' sheet with its measurements. Each label routine shares the same margin setup: undo the hard
' margins, compute Margins from the LabelNagasa sizes, then translate to the top-left margin.
' Record text comes from InsatuDATA and is copied into preview labels, whose on-screen Left/Top
' and matching font/size controls decide where and how each field is printed.
Imports System.Text

Imports ValraLin.ATModule
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Partial Public Class ATForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints records from InsatuDATA onto the sheet, starting at the slot in LabelInsatuNO and
    ''' continuing slot by slot. LabelInsatuNO is not reset here, so a sheet can begin part-way down
    ''' and the next call resumes from the value left behind.
    ''' </summary>
    Private Sub ラベルの印刷(ByVal g As Graphics)

        Dim strName As String
        Dim S1 As Single
        Dim S2 As Single
        Dim W As Single

        Dim F1 As Font
        Dim FontSize5 As Integer

        Dim ZureYoko As Single
        Dim ZureTate As Single

        Dim wk_ZureYoko As Single
        Dim wk_ZureTate As Single

        Dim Jdata3 As Integer
        Dim Shd3 As Integer
        Dim Dhd3 As Integer

        Dim W_X As Single
        Dim W_Y As Single
        ' PaperSize is in hundredths of an inch, so the Right and Bottom margins below subtract
        ' scaled label sizes from the page size in those units.
        W_X = PrintDocument1.DefaultPageSettings.PaperSize.Width
        W_Y = PrintDocument1.DefaultPageSettings.PaperSize.Height

        Dim DM11 As PageSettings = PrintDocument1.DefaultPageSettings
        ' Shifting by minus the hard margins moves the origin back to the physical paper corner,
        ' so the margins computed next are measured from the paper edge.
        g.TranslateTransform(DM11.HardMarginX * (-1), DM11.HardMarginY * (-1))
        DM11 = Nothing

        Dim Margins1 As Printing.Margins = PrintDocument1.DefaultPageSettings.Margins
        ' LabelNagasa(0) and (1) are the sheet's left and top offsets, with the LeftPrnHosei and
        ' TopPrnHosei corrections added, divided by MMinch and rounded to whole units.
        Margins1.Left = Math.Round((LabelNagasa(0) + LeftPrnHosei) / MMinch, 0)
        Margins1.Top = Math.Round((LabelNagasa(1) + TopPrnHosei) / MMinch, 0)
        ' Only the bracketed sum is divided by MMinch; W_X is already in page units. The sum is
        ' two label widths plus the gap between columns; the Bottom margin uses six label heights
        ' in the same way.
        Margins1.Right = Math.Round(W_X - (LabelNagasa(0) + LeftPrnHosei + (LabelNagasa(2) * 2) + LabelNagasa(4)) / MMinch, 0)
        Margins1.Bottom = Math.Round(W_Y - (LabelNagasa(1) + TopPrnHosei + (LabelNagasa(3) * 6)) / MMinch, 0)
        Margins1 = Nothing

        Dim DM12 As PageSettings = PrintDocument1.DefaultPageSettings
        ' Margins are read back from DefaultPageSettings for this second translation, so every
        ' later coordinate is relative to the top-left corner of the first sticker.
        g.TranslateTransform(DM12.Margins.Left, DM12.Margins.Top)
        DM12 = Nothing

        '--------------------------------------
        If (RadioButton1.Checked = True) Or (RadioButton4.Checked = True) Then

            ' Only RadioButton1 or RadioButton4 prints anything here; with neither checked the
            ' method only sets up the transform.
            wk_ZureYoko = 0
            wk_ZureTate = 0

            F1 = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)

            ' The range starts at PeCount*12, one full sheet of 12 per page already printed.
            ' Example: PeCount=1, PeNo=3 runs Jdata3 from 12 to 15, up to four records, unless
            ' slot 12 is reached first.
            For Jdata3 = PeCount * 12 To PeNo + PeCount * 12

                ' InsatuDATA is read at Jdata3 + InsatuNO - 1, so InsatuNO is a 1-based starting
                ' record; column 0 goes to Label33, columns 1 and 5 are joined with a full-width
                ' space for the name line.
                Label30.Text = InsatuDATA(Jdata3 + InsatuNO - 1, 2)
                Label31.Text = InsatuDATA(Jdata3 + InsatuNO - 1, 3)
                Label32.Text = InsatuDATA(Jdata3 + InsatuNO - 1, 4)
                Label33.Text = InsatuDATA(Jdata3 + InsatuNO - 1, 0)
                Label34.Text = InsatuDATA(Jdata3 + InsatuNO - 1, 1) & "　" & InsatuDATA(Jdata3 + InsatuNO - 1, 5)
                Label35.Text = 在中Combo.Text

                ' Shows the 1-based record number as "current / InsatuCount" in two places.
                Label13.Text = Jdata3 + 1 + InsatuNO - 1 & " / " & InsatuCount
                Label49.Text = Jdata3 + 1 + InsatuNO - 1 & " / " & InsatuCount
                ' Odd slots go in the left column and even slots in the right column, shifted by
                ' one label width plus the column gap. Rows step down by one label height per
                ' pair. Example: slot 7 gives row (7-1)\2 = 3, so the vertical offset is
                ' 3*LabelNagasa(3) with no horizontal offset.
                If LabelInsatuNO = 1 Then
                    wk_ZureTate = 0
                    wk_ZureYoko = 0
                ElseIf LabelInsatuNO = 2 Then
                    wk_ZureTate = 0
                    wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
                ElseIf LabelInsatuNO = 3 Then
                    wk_ZureTate = LabelNagasa(3)
                    wk_ZureYoko = 0
                ElseIf LabelInsatuNO = 4 Then
                    wk_ZureTate = LabelNagasa(3)
                    wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
                ElseIf LabelInsatuNO = 5 Then
                    wk_ZureTate = LabelNagasa(3) * 2
                    wk_ZureYoko = 0
                ElseIf LabelInsatuNO = 6 Then
                    wk_ZureTate = LabelNagasa(3) * 2
                    wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
                ElseIf LabelInsatuNO = 7 Then
                    wk_ZureTate = LabelNagasa(3) * 3
                    wk_ZureYoko = 0
                ElseIf LabelInsatuNO = 8 Then
                    wk_ZureTate = LabelNagasa(3) * 3
                    wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
                ElseIf LabelInsatuNO = 9 Then
                    wk_ZureTate = LabelNagasa(3) * 4
                    wk_ZureYoko = 0
                ElseIf LabelInsatuNO = 10 Then
                    wk_ZureTate = LabelNagasa(3) * 4
                    wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
                ElseIf LabelInsatuNO = 11 Then
                    wk_ZureTate = LabelNagasa(3) * 5
                    wk_ZureYoko = 0
                ElseIf LabelInsatuNO = 12 Then
                    wk_ZureTate = LabelNagasa(3) * 5
                    wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
                End If

                '１－１頭書き
                FontSize5 = Val(ComboBox1.Text)
                ' Each field gets its own font from a font-name label and a size combo box. The
                ' previous Font is disposed before replacing it. Val returns 0 for non-numeric
                ' text, and Font rejects a size of 0.
                F1.Dispose()
                F1 = New Font(Label14.Text, FontSize5, FontStyle.Regular)
                ' The printed position follows the preview label's on-screen position: Left*MMPI
                ' minus 5, divided by 0.7, plus 0.5, plus the slot offset, then divided by MMinch.
                ' Example: if Left*MMPI is 12, (12-5)/0.7 = 10, plus 0.5 is 10.5, before the slot
                ' offset is added.
                S1 = Math.Round((wk_ZureYoko + (Label30.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                S2 = Math.Round((wk_ZureTate + (Label30.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                g.DrawString(Label30.Text, F1, Brushes.Black, S1, S2)

                '１－２の印刷(郵便番号)*
                FontSize5 = Val(ComboBox2.Text)
                F1.Dispose()
                F1 = New Font(Label15.Text, FontSize5, FontStyle.Regular)
                S1 = Math.Round((wk_ZureYoko + (Label31.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                S2 = Math.Round((wk_ZureTate + (Label31.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                g.DrawString(Label31.Text, F1, Brushes.Black, S1, S2)

                '１－３の印刷(住所１)
                FontSize5 = Val(ComboBox3.Text)
                F1.Dispose()
                F1 = New Font(Label15.Text, FontSize5, FontStyle.Regular)
                S1 = Math.Round((wk_ZureYoko + (Label32.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                S2 = Math.Round((wk_ZureTate + (Label32.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                g.DrawString(Label32.Text, F1, Brushes.Black, S1, S2)

                '１－４の印刷(住所２Ｆ建物名）
                FontSize5 = Val(ComboBox4.Text)
                F1.Dispose()
                F1 = New Font(Label16.Text, FontSize5, FontStyle.Regular)
                S1 = Math.Round((wk_ZureYoko + (Label33.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                S2 = Math.Round((wk_ZureTate + (Label33.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                g.DrawString(Label33.Text, F1, Brushes.Black, S1, S2)

                '２－1の印字(氏名)
                FontSize5 = Val(ComboBox5.Text)
                F1.Dispose()
                F1 = New Font(Label17.Text, FontSize5, FontStyle.Regular)
                S1 = Math.Round((wk_ZureYoko + (Label34.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                S2 = Math.Round((wk_ZureTate + (Label34.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                g.DrawString(Label34.Text, F1, Brushes.Black, S1, S2)

                '２－2の印字(御中)
                FontSize5 = Val(ComboBox6.Text)
                F1.Dispose()
                F1 = New Font(Label18.Text, FontSize5, FontStyle.Regular)
                S1 = Math.Round((wk_ZureYoko + (Label35.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                S2 = Math.Round((wk_ZureTate + (Label35.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
                g.DrawString(Label35.Text, F1, Brushes.Black, S1, S2)


                ' Slot 12 is the last sticker on the sheet, so printing stops there even if the
                ' range has more records.
                If LabelInsatuNO = 12 Then
                    Exit For
                End If

                ' RadioButton4 prints only the first record of the range, in the current slot.
                If RadioButton4.Checked = True Then
                    Exit For
                End If

                ' The slot is advanced only after a record is drawn, so after the loop it points
                ' at the next free sticker.
                LabelInsatuNO = LabelInsatuNO + 1

            Next
            F1.Dispose()

        End If

        ' Cleared here so a later print starts from the paper corner rather than the margins; the
        ' envelope routine sets it to True.
        PrintDocument1.OriginAtMargins = False


    End Sub

    ''' <summary>
    ''' Same drawing as ラベルの印刷, but over the explicit range PeNoNew to PeNoEnd. It always starts at
    ''' slot 1 and indexes InsatuDATA directly, with no InsatuNO offset.
    ''' </summary>
    Private Sub ラベルの印刷２(ByVal g As Graphics)

        Dim strName As String
        Dim S1 As Single
        Dim S2 As Single
        Dim W As Single

        Dim F1 As Font
        Dim FontSize5 As Integer

        Dim ZureYoko As Single
        Dim ZureTate As Single

        Dim wk_ZureYoko As Single
        Dim wk_ZureTate As Single

        Dim Jdata3 As Integer
        Dim Shd3 As Integer
        Dim Dhd3 As Integer

        Dim W_X As Single
        Dim W_Y As Single
        W_X = PrintDocument1.DefaultPageSettings.PaperSize.Width
        W_Y = PrintDocument1.DefaultPageSettings.PaperSize.Height

        Dim DM11 As PageSettings = PrintDocument1.DefaultPageSettings
        g.TranslateTransform(DM11.HardMarginX * (-1), DM11.HardMarginY * (-1))
        DM11 = Nothing

        Dim Margins1 As Printing.Margins = PrintDocument1.DefaultPageSettings.Margins
        Margins1.Left = Math.Round((LabelNagasa(0) + LeftPrnHosei) / MMinch, 0)
        Margins1.Top = Math.Round((LabelNagasa(1) + TopPrnHosei) / MMinch, 0)
        Margins1.Right = Math.Round(W_X - (LabelNagasa(0) + LeftPrnHosei + (LabelNagasa(2) * 2) + LabelNagasa(4)) / MMinch, 0)
        Margins1.Bottom = Math.Round(W_Y - (LabelNagasa(1) + TopPrnHosei + (LabelNagasa(3) * 6)) / MMinch, 0)
        Margins1 = Nothing

        Dim DM12 As PageSettings = PrintDocument1.DefaultPageSettings
        g.TranslateTransform(DM12.Margins.Left, DM12.Margins.Top)
        DM12 = Nothing

        '--------------------------------------

        wk_ZureYoko = 0
        wk_ZureTate = 0

        F1 = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)

        ' Resetting the shared slot counter means this routine always fills a sheet from its
        ' top-left sticker.
        LabelInsatuNO = 1

        ' At most 12 records are drawn per call because of the slot-12 exit below. An empty range
        ' (PeNoEnd < PeNoNew) draws nothing.
        For Jdata3 = PeNoNew To PeNoEnd

            Label30.Text = InsatuDATA(Jdata3, 2)
            Label31.Text = InsatuDATA(Jdata3, 3)
            Label32.Text = InsatuDATA(Jdata3, 4)
            Label33.Text = InsatuDATA(Jdata3, 0)
            Label34.Text = InsatuDATA(Jdata3, 1) & "　" & InsatuDATA(Jdata3, 5)
            Label35.Text = 在中Combo.Text

            ' Jdata3 is a 0-based index here, so adding 1 gives the displayed record number.
            Label13.Text = Jdata3 + 1 & " / " & InsatuCount
            Label49.Text = Jdata3 + 1 & " / " & InsatuCount
            If LabelInsatuNO = 1 Then
                wk_ZureTate = 0
                wk_ZureYoko = 0
            ElseIf LabelInsatuNO = 2 Then
                wk_ZureTate = 0
                wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
            ElseIf LabelInsatuNO = 3 Then
                wk_ZureTate = LabelNagasa(3)
                wk_ZureYoko = 0
            ElseIf LabelInsatuNO = 4 Then
                wk_ZureTate = LabelNagasa(3)
                wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
            ElseIf LabelInsatuNO = 5 Then
                wk_ZureTate = LabelNagasa(3) * 2
                wk_ZureYoko = 0
            ElseIf LabelInsatuNO = 6 Then
                wk_ZureTate = LabelNagasa(3) * 2
                wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
            ElseIf LabelInsatuNO = 7 Then
                wk_ZureTate = LabelNagasa(3) * 3
                wk_ZureYoko = 0
            ElseIf LabelInsatuNO = 8 Then
                wk_ZureTate = LabelNagasa(3) * 3
                wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
            ElseIf LabelInsatuNO = 9 Then
                wk_ZureTate = LabelNagasa(3) * 4
                wk_ZureYoko = 0
            ElseIf LabelInsatuNO = 10 Then
                wk_ZureTate = LabelNagasa(3) * 4
                wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
            ElseIf LabelInsatuNO = 11 Then
                wk_ZureTate = LabelNagasa(3) * 5
                wk_ZureYoko = 0
            ElseIf LabelInsatuNO = 12 Then
                wk_ZureTate = LabelNagasa(3) * 5
                wk_ZureYoko = LabelNagasa(2) + LabelNagasa(4)
            End If

            '１－１頭書き
            FontSize5 = Val(ComboBox1.Text)
            F1.Dispose()
            F1 = New Font(Label14.Text, FontSize5, FontStyle.Regular)
            S1 = Math.Round((wk_ZureYoko + (Label30.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            S2 = Math.Round((wk_ZureTate + (Label30.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            g.DrawString(Label30.Text, F1, Brushes.Black, S1, S2)

            '１－２の印刷(郵便番号)*
            FontSize5 = Val(ComboBox2.Text)
            F1.Dispose()
            F1 = New Font(Label15.Text, FontSize5, FontStyle.Regular)
            S1 = Math.Round((wk_ZureYoko + (Label31.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            S2 = Math.Round((wk_ZureTate + (Label31.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            g.DrawString(Label31.Text, F1, Brushes.Black, S1, S2)

            '１－３の印刷(住所１)
            FontSize5 = Val(ComboBox3.Text)
            F1.Dispose()
            F1 = New Font(Label15.Text, FontSize5, FontStyle.Regular)
            S1 = Math.Round((wk_ZureYoko + (Label32.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            S2 = Math.Round((wk_ZureTate + (Label32.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            g.DrawString(Label32.Text, F1, Brushes.Black, S1, S2)

            '１－４の印刷(住所２Ｆ建物名）
            FontSize5 = Val(ComboBox4.Text)
            F1.Dispose()
            F1 = New Font(Label16.Text, FontSize5, FontStyle.Regular)
            S1 = Math.Round((wk_ZureYoko + (Label33.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            S2 = Math.Round((wk_ZureTate + (Label33.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            g.DrawString(Label33.Text, F1, Brushes.Black, S1, S2)

            '２－1の印字(氏名)
            FontSize5 = Val(ComboBox5.Text)
            F1.Dispose()
            F1 = New Font(Label17.Text, FontSize5, FontStyle.Regular)
            S1 = Math.Round((wk_ZureYoko + (Label34.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            S2 = Math.Round((wk_ZureTate + (Label34.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            g.DrawString(Label34.Text, F1, Brushes.Black, S1, S2)

            '２－2の印字(御中)
            FontSize5 = Val(ComboBox6.Text)
            F1.Dispose()
            F1 = New Font(Label18.Text, FontSize5, FontStyle.Regular)
            S1 = Math.Round((wk_ZureYoko + (Label35.Left * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            S2 = Math.Round((wk_ZureTate + (Label35.Top * MMPI - 5) / 0.7 + 0.5) / MMinch, 0)
            g.DrawString(Label35.Text, F1, Brushes.Black, S1, S2)

            ' Stopping at slot 12 leaves LabelInsatuNO at 12; it only advances when the sheet is
            ' not yet full.
            If LabelInsatuNO = 12 Then
                Exit For
            End If

            LabelInsatuNO = LabelInsatuNO + 1

        Next
        F1.Dispose()


        PrintDocument1.OriginAtMargins = False


    End Sub

    ''' <summary>
    ''' Draws the sticker grid with the same margin setup as the label routines, so the frame lines
    ''' up with printed text. It labels the column width, gap width and row height in millimetres.
    ''' </summary>
    Private Sub ラベル枠の印刷(ByVal g As Graphics)
        Dim W_X As Single
        Dim W_Y As Single
        W_X = PrintDocument1.DefaultPageSettings.PaperSize.Width
        W_Y = PrintDocument1.DefaultPageSettings.PaperSize.Height

        Dim DM11 As PageSettings = PrintDocument1.DefaultPageSettings
        g.TranslateTransform(DM11.HardMarginX * (-1), DM11.HardMarginY * (-1))
        DM11 = Nothing

        Dim Margins1 As Printing.Margins = PrintDocument1.DefaultPageSettings.Margins
        Margins1.Left = Math.Round((LabelNagasa(0) + LeftPrnHosei) / MMinch, 0)
        Margins1.Top = Math.Round((LabelNagasa(1) + TopPrnHosei) / MMinch, 0)
        Margins1.Right = Math.Round(W_X - (LabelNagasa(0) + LeftPrnHosei + (LabelNagasa(2) * 2) + LabelNagasa(4)) / MMinch, 0)
        Margins1.Bottom = Math.Round(W_Y - (LabelNagasa(1) + TopPrnHosei + (LabelNagasa(3) * 6)) / MMinch, 0)
        Margins1 = Nothing

        Dim DM12 As PageSettings = PrintDocument1.DefaultPageSettings
        g.TranslateTransform(DM12.Margins.Left, DM12.Margins.Top)
        DM12 = Nothing

        ' 線の幅0.1の黒色のペン(実線)を作成
        Dim myPen As New Pen(Color.Black)
        With myPen
            .Width = 0.1
            .DashStyle = Drawing2D.DashStyle.Solid
        End With

        Dim F1 As Font = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)

        Dim X1 As Integer
        Dim Y1 As Integer

        Dim strName As String
        Dim strX As Single
        Dim strY As Single

        Dim sf As New System.Drawing.StringFormat
        Dim sz As SizeF

        ' X1 is the full sheet width: two label widths plus the gap.
        X1 = Math.Round((LabelNagasa(2) * 2 + LabelNagasa(4)) / MMinch, 0)
        ' Seven horizontal lines, for I = 0 to 6, bound six rows. After the loop Y1 holds the
        ' bottom line's position, which the vertical lines below use as their length.
        For I As Integer = 0 To 6
            Y1 = Math.Round((LabelNagasa(3) * I / MMinch), 0)
            g.DrawLine(myPen, 0, Y1, X1, Y1)

            ' The size captions are drawn only once, just above the fourth horizontal line.
            If I = 3 Then
                strName = Format(LabelNagasa(2), "0.0") & "mm"
                sz = g.MeasureString(strName, F1, 1000, sf)
                ' The label-width caption is centred over the left column here and over the right
                ' column on the next draw. MeasureString gives its width, so half of it is
                ' subtracted.
                strX = Math.Round((LabelNagasa(2) / 2) / MMinch - sz.Width / 2, 0)
                strY = Y1 - sz.Height
                g.DrawString(strName, F1, Brushes.Black, strX, strY)
                strX = Math.Round((LabelNagasa(2) * 3 / 2 + LabelNagasa(4)) / MMinch - sz.Width / 2, 0)
                strY = Y1 - sz.Height
                g.DrawString(strName, F1, Brushes.Black, strX, strY)

                strName = Format(LabelNagasa(4), "0.0") & "mm"
                sz = g.MeasureString(strName, F1, 1000, sf)
                ' The gap-width caption starts at the gap's left edge rather than being centred.
                strX = Math.Round((LabelNagasa(2)) / MMinch, 0)
                strY = Y1 - sz.Height
                g.DrawString(strName, F1, Brushes.Black, strX, strY)

                strName = Format(LabelNagasa(3), "0.0") & "mm"
                sz = g.MeasureString(strName, F1, 1000, sf)
                strX = Math.Round((LabelNagasa(2) + LabelNagasa(4)) / MMinch, 0)
                ' The row-height caption sits at the right column's left edge, centred vertically
                ' in the row just above the line.
                strY = Y1 - Math.Round(LabelNagasa(3) / 2 / MMinch + sz.Height / 2, 0)
                g.DrawString(strName, F1, Brushes.Black, strX, strY)
            End If


        Next

        ' The outer edges run from the top line down to the bottom one, with Y1 still at row 6.
        g.DrawLine(myPen, 0, 0, 0, Y1)
        g.DrawLine(myPen, X1, 0, X1, Y1)

        ' Inner lines at the end of the left column and the start of the right column mark the gap
        ' between them.
        X1 = Math.Round(LabelNagasa(2) / MMinch, 0)
        g.DrawLine(myPen, X1, 0, X1, Y1)

        X1 = Math.Round((LabelNagasa(2) + LabelNagasa(4)) / MMinch, 0)
        g.DrawLine(myPen, X1, 0, X1, Y1)

        F1.Dispose()
        F1 = New Font("ＭＳ Ｐゴシック", 16, FontStyle.Regular)

        sz = g.MeasureString("ヒサゴ　OP861 富士通OASYSタイプ同等品", F1, 1000, sf)
        ' X1 is still the right column's left edge here. Subtracting half the gap and half the
        ' text width centres the caption on the gap, and it is centred vertically in the last row.
        strX = X1 - (Math.Round(LabelNagasa(4) / 2 / MMinch + sz.Width / 2, 0))
        strY = Y1 - (Math.Round(LabelNagasa(3) / 2 / MMinch + sz.Height / 2, 0))
        ' The fixed caption is printed only when all five sizes exactly match one preset sheet
        ' layout.
        If LabelNagasa(0) = 20.5 And LabelNagasa(1) = 20 And LabelNagasa(2) = 83.8 And _
            LabelNagasa(3) = 42.3 And LabelNagasa(4) = 3.8 Then
            g.DrawString("ヒサゴ　OP861 富士通OASYSタイプ同等品", F1, Brushes.Black, strX, strY)
        End If
        myPen.Dispose()
        F1.Dispose()
        sf.Dispose()

    End Sub
    ''' <summary>
    ''' Prints a single record, the one at PeCount, onto an envelope using the Label62–67 preview
    ''' labels. The page is rotated 90 degrees, and field positions use a different scale (minus 1,
    ''' divided by 0.5) from the label routines.
    ''' </summary>
    Private Sub 封筒の印刷(ByVal g As Graphics)

        ' The origin is placed at the margins for the envelope; the label routines set it back to
        ' False when they finish.
        PrintDocument1.OriginAtMargins = True

        Dim strName As String
        Dim S1 As Single
        Dim S2 As Single
        Dim W As Single

        Dim F1 As Font
        Dim FontSize5 As Integer

        Dim ZureYoko As Single
        Dim ZureTate As Single

        Dim wk_ZureYoko As Single
        Dim wk_ZureTate As Single

        Dim Jdata3 As Integer
        Dim Shd3 As Integer
        Dim Dhd3 As Integer

        wk_ZureYoko = 0
        wk_ZureTate = 0

        F1 = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)
        ' Unlike the label routines, PeCount is used directly as the record index.
        Jdata3 = PeCount
        Label62.Text = InsatuDATA(Jdata3, 2)
        Label63.Text = InsatuDATA(Jdata3, 3)
        Label64.Text = InsatuDATA(Jdata3, 4)
        Label65.Text = InsatuDATA(Jdata3, 0)
        Label66.Text = InsatuDATA(Jdata3, 1) & "　" & InsatuDATA(Jdata3, 5)
        Label67.Text = 在中Combo.Text


        ' These fixed offsets apply to every field, in the rotated frame set up next.
        wk_ZureTate = -115
        wk_ZureYoko = -5

        ' After a 90-degree rotation a point (x, y) lands at (-y, x) on the page, so a more
        ' negative S2 moves text further right on the paper.
        g.RotateTransform(90)

        '１－１頭書き
        FontSize5 = Val(ComboBox1.Text)
        F1 = New Font(Label14.Text, FontSize5, FontStyle.Regular)
        ' Example of the envelope scale: if Left*MMPI is 6, (6-1)/0.5 = 10, plus 0.5 is 10.5, then
        ' minus 5 for the horizontal offset, before dividing by MMinch.
        S1 = Math.Round((wk_ZureYoko + (Label62.Left * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        S2 = Math.Round((wk_ZureTate + (Label62.Top * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        g.DrawString(Label62.Text, F1, Brushes.Black, S1, S2)

        '１－２の印刷(郵便番号)*
        FontSize5 = Val(ComboBox2.Text)
        F1 = New Font(Label15.Text, FontSize5, FontStyle.Regular)
        S1 = Math.Round((wk_ZureYoko + (Label63.Left * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        S2 = Math.Round((wk_ZureTate + (Label63.Top * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        g.DrawString(Label63.Text, F1, Brushes.Black, S1, S2)

        '１－３の印刷(住所１)
        FontSize5 = Val(ComboBox3.Text)
        F1 = New Font(Label15.Text, FontSize5, FontStyle.Regular)
        S1 = Math.Round((wk_ZureYoko + (Label64.Left * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        S2 = Math.Round((wk_ZureTate + (Label64.Top * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        g.DrawString(Label64.Text, F1, Brushes.Black, S1, S2)

        '１－４の印刷(住所２Ｆ建物名）
        FontSize5 = Val(ComboBox4.Text)
        F1 = New Font(Label16.Text, FontSize5, FontStyle.Regular)
        S1 = Math.Round((wk_ZureYoko + (Label65.Left * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        S2 = Math.Round((wk_ZureTate + (Label65.Top * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        g.DrawString(Label65.Text, F1, Brushes.Black, S1, S2)

        '２－1の印字(氏名)
        FontSize5 = Val(ComboBox5.Text)
        F1 = New Font(Label17.Text, FontSize5, FontStyle.Regular)
        S1 = Math.Round((wk_ZureYoko + (Label66.Left * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        S2 = Math.Round((wk_ZureTate + (Label66.Top * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        g.DrawString(Label66.Text, F1, Brushes.Black, S1, S2)

        '２－2の印字(御中)
        FontSize5 = Val(ComboBox6.Text)
        F1 = New Font(Label18.Text, FontSize5, FontStyle.Regular)
        S1 = Math.Round((wk_ZureYoko + (Label67.Left * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        S2 = Math.Round((wk_ZureTate + (Label67.Top * MMPI - 1) / 0.5 + 0.5) / MMinch, 0)
        g.DrawString(Label67.Text, F1, Brushes.Black, S1, S2)

    End Sub

    '　パスワード関連

    Private Sub MojiA()

        Dim Buf As String
        Dim Mstr() As Byte

        ' PassS is replaced in place by its Base64-decoded UTF-8 text, so calling this twice would
        ' try to decode plain text and fail. Reg1Moji is set from a fixed Base64 constant.
        Buf = PassS
        Mstr = Convert.FromBase64String(Buf)
        PassS = System.Text.Encoding.UTF8.GetString(Mstr)

        Buf = "WkRCM05ldA=="
        Mstr = Convert.FromBase64String(Buf)
        Reg1Moji = System.Text.Encoding.UTF8.GetString(Mstr)

    End Sub

    ''' <summary>
    ''' Same steps as MojiA, applied to PassY and Reg2Moji.
    ''' </summary>
    Private Sub MojiB()

        Dim Buf As String
        Dim Mstr() As Byte

        Buf = PassY
        Mstr = Convert.FromBase64String(Buf)
        PassY = System.Text.Encoding.UTF8.GetString(Mstr)

        Buf = "VXNlcg=="
        Mstr = Convert.FromBase64String(Buf)
        Reg2Moji = System.Text.Encoding.UTF8.GetString(Mstr)

    End Sub

    ''' <summary>
    ''' Same steps as MojiA, applied to PassM and Reg3Moji.
    ''' </summary>
    Private Sub MojiC()

        Dim Buf As String
        Dim Mstr() As Byte

        Buf = PassM
        Mstr = Convert.FromBase64String(Buf)
        PassM = System.Text.Encoding.UTF8.GetString(Mstr)

        Buf = "UGFzc1dvcmQ="
        Mstr = Convert.FromBase64String(Buf)
        Reg3Moji = System.Text.Encoding.UTF8.GetString(Mstr)

    End Sub


    ''' <summary>
    ''' Rebuilds each of PassS, PassY and PassM from runs of two decimal digits, each run becoming
    ''' one character code. Example: "6566" becomes ChrW(65) &amp; ChrW(66), which is "AB".
    ''' </summary>
    Private Sub Pswhenkan()

        Dim I As Integer
        Dim Buf As String

        Buf = PassS
        PassS = ""
        ' Only codes 0–99 fit in two digits. With an odd length, the last Mid returns one digit,
        ' and a non-digit pair makes CInt throw.
        For I = 1 To Len(Buf) Step 2
            PassS = PassS & ChrW(CInt(Mid(Buf, I, 2)))
        Next I

        Buf = PassY
        PassY = ""
        For I = 1 To Len(Buf) Step 2
            PassY = PassY & ChrW(CInt(Mid(Buf, I, 2)))
        Next I

        Buf = PassM
        PassM = ""
        For I = 1 To Len(Buf) Step 2
            PassM = PassM & ChrW(CInt(Mid(Buf, I, 2)))
        Next I

    End Sub

    '封書関連

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        ' Up and Down move focus through TextBox1 to TextBox5 in a ring, so Up from the first box
        ' goes to the last. Left and Right are marked handled and do nothing else here.
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                TextBox2.Focus()
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Same ring navigation as TextBox1: Up goes to TextBox1 and Down goes to TextBox3.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox1.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                TextBox3.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                TextBox4.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                TextBox5.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                ' Down from the last box wraps to the first, closing the ring.
                TextBox1.Focus()
                e.Handled = True
        End Select

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter moves to the next box. Marking it handled keeps the key from reaching the box
        ' itself.
        If e.KeyChar = Chr(13) Then
            TextBox2.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = Chr(13) Then
            TextBox3.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = Chr(13) Then
            TextBox4.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = Chr(13) Then
            TextBox5.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        ' The last box goes back to the first, as the Down key does.
        If e.KeyChar = Chr(13) Then
            TextBox1.Focus()
            e.Handled = True
        End If
    End Sub


End Class
