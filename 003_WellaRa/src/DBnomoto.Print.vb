' Runs the DB print panel of the DBnomoto form: it opens the panel, lists installed printers,
' checks the chosen printer and A4 paper, loads 業務記録 rows from 業務記録3.mdb into DataGrid印刷, and
' hands them to PrintDocument1 to print directly or in a preview. PeNo is the row cursor shared by
' Button印刷_Click, BeginPrint and PrintPage, and PeNoStart keeps the first row so that each print
' run starts again from it. Button戻る_Click reverses the locking done when the panel opens and
' stores the printer and font choices in KankyoSettei(30) and KankyoSettei(31). TextHenkan wraps
' TextHenkanMoji into at most 10 SyokenPrint lines by byte width, and the remaining menu handlers
' reload WorkDbData from ReadDbData or DfDbData before calling ＤＢ読込2.
Imports System.Text
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both output-mode radios share this handler and branch on their Tag, so changing a Tag value
    ''' changes which mode allows the 全ページ choice.
    ''' </summary>
    Private Sub Radio表示印刷_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio表示プレビュー.CheckedChanged, Radio表示印刷.CheckedChanged
        If sender.tag = 20 Then
            Radio全ページ.Enabled = True
        ElseIf sender.tag = 21 Then
            ' A disabled radio may not stay checked, so the selection moves to 参照ページ before 全ページ
            ' is disabled.
            If Radio全ページ.Checked = True Then
                Radio参照ページ.Checked = True
            End If
            Radio全ページ.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' The three page-range radios are told apart by Tag. Tags 10 and 12 clear and lock the range
    ''' boxes, tag 11 unlocks them, and only tag 12 also clears and disables Check印刷完了物件.
    ''' </summary>
    Private Sub Radioページ印刷_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio参照ページ.CheckedChanged, Radio指定ページ.CheckedChanged, Radio全ページ.CheckedChanged
        If sender.tag = 10 Then
            TextBoxから.Text = ""
            TextBoxまで.Text = ""
            TextBoxから.Enabled = False
            TextBoxまで.Enabled = False
            Label79.Enabled = False
            Label80.Enabled = False
            Label81.Enabled = False
            Check印刷完了物件.Enabled = True
        ElseIf sender.tag = 11 Then
            TextBoxから.Enabled = True
            TextBoxまで.Enabled = True
            Label79.Enabled = True
            Label80.Enabled = True
            Label81.Enabled = True
            Check印刷完了物件.Enabled = True
        ElseIf sender.tag = 12 Then
            TextBoxから.Text = ""
            TextBoxまで.Text = ""
            TextBoxから.Enabled = False
            TextBoxまで.Enabled = False
            Label79.Enabled = False
            Label80.Enabled = False
            Label81.Enabled = False
            Check印刷完了物件.Enabled = False
            Check印刷完了物件.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the print panel and disables the base panel and all menus until Button戻る_Click enables
    ''' them again, so the two handlers must stay paired item for item.
    ''' </summary>
    Private Sub ＤＢ印刷ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ＤＢ印刷ToolStripMenuItem.Click
        Panel印刷.Visible = True
        Panelベース.Enabled = False
        ファイルToolStripMenuItem.Enabled = False
        検索ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False


        '最初と終了を出来なくする。
        最初ToolStripMenuItem.Enabled = False
        前ToolStripMenuItem.Enabled = False
        次ToolStripMenuItem.Enabled = False
        最後ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False

        ' Any failure while listing printers or reading the default one jumps to L0, which shows a
        ' warning and leaves the panel open with whatever was filled so far.
        On Error GoTo L0

        プリンター列挙List.Items.Clear()
        Comboプリンター.Items.Clear()
        Dim Swk
        Dim DefPrinter As String
        Dim P As Integer
        Dim PrintDoc As PrintDocument
        ' Printer names pass through プリンター列挙List before reaching Comboプリンター, and the list is
        ' emptied again afterwards.
        For Each strPrinter As String In PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(strPrinter)
        Next
        If プリンター列挙List.Items.Count > 0 Then
            For P = 0 To プリンター列挙List.Items.Count - 1
                Swk = プリンター列挙List.Items(P).ToString
                Comboプリンター.Items.Add(Swk)
            Next
        End If
        プリンター列挙List.Items.Clear()

        ' A new PrintDocument starts with the system default printer, and that name is read here
        ' as the fallback choice.
        PrintDoc = New PrintDocument
        With PrintDoc
            DefPrinter = .PrinterSettings.PrinterName
        End With
        ' A printer name saved in KankyoSettei(30) wins over the default printer. If both are
        ' empty, the combo text stays as it was.
        pinsatu = KankyoSettei(30)
        If pinsatu = "" Then
            If DefPrinter <> "" Then
                Comboプリンター.Text = DefPrinter
            End If
        Else
            Comboプリンター.Text = pinsatu
        End If
        ' KankyoSettei(31) equal to "0" selects ＭＳ 明朝, and any other value selects ＭＳ ゴシック.
        ' Button戻る_Click writes the same encoding back.
        If KankyoSettei(31) = "0" Then
            InsatuFont = "ＭＳ 明朝"
        Else
            InsatuFont = "ＭＳ ゴシック"
        End If
        ComboFont.Text = InsatuFont

        Exit Sub
L0:
        MessageBox.Show("接続されているプリンター内容が、" & vbCr & _
                        "読み込みできません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

    End Sub
    ''' <summary>
    ''' Checks the printer and paper, asks for confirmation in the chosen mode, queries the rows to
    ''' print into DataGrid印刷, finds the first row to print, then prints or previews. Any runtime
    ''' error from here on jumps to L3.
    ''' </summary>
    Private Sub Button印刷_Click(sender As System.Object, e As System.EventArgs) Handles Button印刷.Click
        On Error GoTo L3

        PrintPreviewDialog1.Icon = Me.Icon
        pinsatu = Trim(Comboプリンター.Text)
        If pinsatu = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Reaching L0 requires a combo item that matches the typed name. Otherwise the message
        ' below is shown and nothing prints.
        Dim P As Integer
        If Comboプリンター.Items.Count > 0 Then
            For P = 0 To Comboプリンター.Items.Count - 1
                ' The typed name must match a listed printer name exactly, ignoring case.
                If String.Compare(Comboプリンター.Items(P).ToString, pinsatu, True) = 0 Then
                    GoTo L0
                End If
            Next
        End If
        MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
L0:

        PrintDocument1.PrinterSettings.PrinterName = pinsatu


        Dim pk As PaperSize
        用紙選択List.Items.Clear()
        ' The first paper size whose text contains "A4" is chosen. If no entry matches, printing
        ' stops with a warning.
        For Each pk In PrintDocument1.PrinterSettings.PaperSizes
            用紙選択List.Items.Add(pk)
        Next

        If 用紙選択List.Items.Count > 0 Then
            For P = 0 To 用紙選択List.Items.Count - 1
                If InStr(用紙選択List.Items(P).ToString, "A4") > 0 Then
                    用紙選択List.SelectedIndex = P
                    GoTo L1
                End If
            Next
        End If
        MessageBox.Show("選択したプリンターでは、" & vbCr & "Ａ４版に印刷できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
L1:
        PrintDocument1.PrinterSettings.Copies = 1
        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrOffsetX = 0
        PrOffsetY = 0
        With Me
            ' PrintableArea is given in hundredths of an inch, and multiplying by 0.254 turns it
            ' into millimetres. For example, X = 25 gives 6.35, and Math.Round rounds that to 6.
            .PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)
            .PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
            .PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
            .PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0)
        End With

        ' The row cursor starts at the first grid row before any skipping of rows with no date.
        PeNo = 0
        KanryoUmuChk = False

        If Radio表示印刷.Checked = True Then
            ' When PassWord differs from PassS & PassY & PassM, direct printing is refused. In
            ' preview, a range with either bound above 10 is also refused.
            If PassWord <> PassS & PassY & PassM Then
                MessageBox.Show("体験版で、「印刷」は選択できません。" & vbCr & vbCr & "「プレビュー」に変更して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Radio全ページ.Checked = True Then
                If MessageBox.Show("全ページを、プリンターに出力します。" & vbCr & vbCr & "準備はよろしいですか？", "印刷の確認", _
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub

                End If
            ElseIf Radio指定ページ.Checked = True Then
                ' An empty range is rejected. A single empty bound means "from the first" or "to
                ' the last", and the SQL below applies the same rule.
                If TextBoxから.Text = "" And TextBoxまで.Text = "" Then
                    MessageBox.Show("印刷ページが、指定されていません。", "印刷の確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If TextBoxから.Text = "" Then
                    If MessageBox.Show("最初から、" & TextBoxまで.Text & "ページまで印刷します。" & vbCr & vbCr & "準備はよろしいですか？", "印刷の確認", _
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub

                    End If
                ElseIf TextBoxまで.Text = "" Then
                    If MessageBox.Show(TextBoxから.Text & "ページから、最後まで印刷します。" & vbCr & vbCr & "準備はよろしいですか？", "印刷の確認", _
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub

                    End If
                Else
                    If MessageBox.Show(TextBoxから.Text & "ページから、" & TextBoxまで.Text & "ページまで印刷します。" & vbCr & vbCr & "準備はよろしいですか？", "印刷の確認", _
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub

                    End If
                End If

            ElseIf Radio参照ページ.Checked = True Then
                If MessageBox.Show("参照ページを、プリンターに出力します。" & vbCr & vbCr & "準備はよろしいですか？", "印刷の確認", _
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub

                End If

            End If
        ElseIf Radio表示プレビュー.Checked = True Then
            If Radio指定ページ.Checked Then
                If TextBoxから.Text = "" And TextBoxまで.Text = "" Then
                    MessageBox.Show("ページが、指定されていません。", "プレビューの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If PassWord <> PassS & PassY & PassM Then
                    ' Val turns non-numeric text into 0, so such a bound passes this limit check.
                    If Val(TextBoxから.Text) > 10 Or Val(TextBoxまで.Text) > 10 Then
                        MessageBox.Show("ページの指定は、最大１０迄です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            End If
        End If

        Dim Sw_con As OleDbConnection
        Dim Sw_da As OleDbDataAdapter
        Dim Sw_dt As DataTable
        Dim Sw_Sql As String
        Dim Sw_Mode As String
        Dim Sw_cmd As OleDbCommand
        Dim pno1 As String


        ' A fresh connection is opened for each run. The adapter's Fill opens and closes it, so no
        ' explicit Open is needed.
        Sw_con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Sw_cmd = Sw_con.CreateCommand()
        Sw_da = New OleDbDataAdapter(Sw_cmd)
        Sw_dt = New DataTable
        Sw_Mode = ""


        ' Rows are filtered on 設計INDEX by the page mode: all rows, a range given by the から and まで
        ' boxes, or only the row shown in Text設計INDEX. They are always sorted ascending so that
        ' PeNo walks them in index order.
        Sw_Sql = "SELECT * FROM 業務記録"

        If Radio全ページ.Checked = True Then
        ElseIf Radio指定ページ.Checked = True Then
            If TextBoxから.Text = "" Then
                ' For example, から empty and まで "5" gives "WHERE 設計INDEX <=5". Val limits each
                ' bound to a number.
                Sw_Sql = Sw_Sql & " WHERE 設計INDEX <=" & Val(Trim(TextBoxまで.Text))
            ElseIf TextBoxまで.Text = "" Then
                Sw_Sql = Sw_Sql & " WHERE 設計INDEX >=" & Val(Trim(TextBoxから.Text))
            Else
                Sw_Sql = Sw_Sql & " WHERE 設計INDEX >=" & Val(Trim(TextBoxから.Text)) & " AND 設計INDEX <=" & Val(Trim(TextBoxまで.Text))
            End If

        ElseIf Radio参照ページ.Checked = True Then
            Sw_Sql = Sw_Sql & " WHERE 設計INDEX =" & Val(Trim(Text設計INDEX.Text))

        End If
        Sw_Sql = Sw_Sql & " ORDER BY 設計INDEX ASC"
        Sw_cmd.CommandText = Sw_Sql

        Sw_da.Fill(Sw_dt)

        DataGrid印刷.DataSource = Sw_dt

        Sw_dt.Dispose()
        Sw_da.Dispose()
        Sw_cmd.Dispose()
        Sw_con.Dispose()

        ' An empty result ends the run before any printing, with a warning.
        If DataGrid印刷.Rows.Count = 0 Then
            Call MessageBox.Show("指定した内容では、検索できません。" & vbCr & vbCr & "内容を確認してください。", "ＤＡＴＡの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        '印刷完了物件印刷の判定
        pno1 = ""
        ' When only completed rows are wanted, the date part of cell 4 (the text before the first
        ' space) is tested. A value equal to the literal below counts as empty. If the first row
        ' is empty, the cursor moves to the next non-empty row.
        If Check印刷完了物件.Checked = True And (Radio全ページ.Checked Or Radio指定ページ.Checked) Then
            pno1 = DataGrid印刷.Rows(PeNo).Cells(4).Value.ToString
            If InStr(pno1, " ") > 0 Then
                pno1 = Strings.Left(pno1, InStr(pno1, " ") - 1)
            End If
            If pno1 = "1900/01/01" Then pno1 = ""
            If pno1 = "" Then
                ' The scan stops at index Rows.Count - 2, the same limit PrintPage uses. If no row
                ' qualifies, the run ends without a message.
                Do While PeNo < DataGrid印刷.Rows.Count - 2
                    PeNo = PeNo + 1
                    pno1 = DataGrid印刷.Rows(PeNo).Cells(4).Value.ToString
                    If InStr(pno1, " ") > 0 Then
                        pno1 = Strings.Left(pno1, InStr(pno1, " ") - 1)
                    End If
                    If pno1 = "1900/01/01" Then pno1 = ""
                    If pno1 <> "" Then
                        Exit Do

                    End If
                Loop
                If pno1 = "" Then Exit Sub
            End If
        End If


L2:
        ' PeNoStart keeps the first qualifying row so that BeginPrint can rewind PeNo each time
        ' the document is rendered, for example by the preview and then by printing from it.
        PeNoStart = PeNo
        If Radio表示印刷.Checked = True Then
            PrintDocument1.DocumentName = "ＤＢ印刷"
            PrintDocument1.Print()
        ElseIf Radio表示プレビュー.Checked = True Then
            ' In preview mode the document is attached to the dialog, which renders all pages
            ' through the PrintPage handler when shown.
            PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
            PrintPreviewDialog1.WindowState = Windows.Forms.FormWindowState.Maximized
            PrintDocument1.DefaultPageSettings.Landscape = False
            PrintDocument1.DocumentName = "ＤＢ印刷"
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.ShowInTaskbar = True
            PrintPreviewDialog1.ShowDialog()

        End If
        Exit Sub
L3:
        MessageBox.Show("接続されているプリンター内容が、" & vbCr & "読み込みできません。" & vbCr & vbCr & "Windowsのコントロールパネル「プリンター」で" & vbCr & "設定内容を確認して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Reverses the locking done by ＤＢ印刷ToolStripMenuItem_Click and saves the printer name and font
    ''' code for the next opening of the panel.
    ''' </summary>
    Private Sub Button戻る_Click(sender As System.Object, e As System.EventArgs) Handles Button戻る.Click

        Panel印刷.Visible = False
        Panelベース.Enabled = True
        ファイルToolStripMenuItem.Enabled = True
        検索ToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True

        最初ToolStripMenuItem.Enabled = True
        前ToolStripMenuItem.Enabled = True
        次ToolStripMenuItem.Enabled = True
        最後ToolStripMenuItem.Enabled = True
        編集ToolStripMenuItem.Enabled = True

        KankyoSettei(30) = Trim(Comboプリンター.Text)
        If InsatuFont = "ＭＳ 明朝" Then
            KankyoSettei(31) = "0"
        Else
            KankyoSettei(31) = "1"
        End If

    End Sub

    ''' <summary>
    ''' Each render starts from the row chosen in Button印刷_Click rather than from where the previous
    ''' render stopped.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As System.Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PeNo = PeNoStart
    End Sub

    ''' <summary>
    ''' Renders one page per call by passing the page Graphics to ＤＢ印刷, then moves PeNo to the next
    ''' row to print and sets HasMorePages to match.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim pno1 As String = ""
        If Radio全ページ.Checked Or Radio指定ページ.Checked Then
            ＤＢ印刷(e.Graphics)
            ' The loop advances at most to index Rows.Count - 2. When Check印刷完了物件 is checked, rows
            ' with an empty date part in cell 4 are skipped.
            Do While PeNo < DataGrid印刷.Rows.Count - 2
                PeNo = PeNo + 1
                If Check印刷完了物件.Checked = True Then
                    pno1 = DataGrid印刷.Rows(PeNo).Cells(4).Value.ToString
                    If InStr(pno1, " ") > 0 Then
                        pno1 = Strings.Left(pno1, InStr(pno1, " ") - 1)
                    End If
                    If pno1 = "1900/01/01" Then pno1 = ""
                    If pno1 = "" Then
                        Continue Do
                    End If
                End If
                ' Leaving here keeps PeNo on the next row, so the next PrintPage call renders that
                ' row.
                e.HasMorePages = True
                Exit Sub
            Loop
            e.HasMorePages = False
        ElseIf Radio参照ページ.Checked Then
            ＤＢ印刷(e.Graphics)
            ' Reference mode always produces exactly one page.
            e.HasMorePages = False
        End If


    End Sub
    ''' <summary>
    ''' Splits TextHenkanMoji into lines and wraps each line so that its byte count under
    ''' Encoding.Default does not exceed text_moji, filling SyokenPrint and setting SyokenPrintCount
    ''' to at most 10.
    ''' </summary>
    Private Sub TextHenkan()
        Dim WPPrint(30) As String
        Dim P, P2, P3 As Integer
        Dim wkPS As String = ""
        For P = 0 To 10
            SyokenPrint(P) = ""
        Next
        SyokenPrintCount = 0

        ' With no text, SyokenPrint stays cleared and the count stays 0.
        If TextHenkanMoji = "" Then Exit Sub

        wkPS = TempPath & "TextDBHenkan.txt"
        ' The text goes through a temporary file so that LineInput can split it at line breaks. At
        ' most 31 lines are read, the size of WPPrint.
        FileOpen(1, wkPS, OpenMode.Output)
        Print(1, TextHenkanMoji)
        FileClose(1)
        P2 = 0
        FileOpen(1, wkPS, OpenMode.Input)
        Do While Not EOF(1)
            WPPrint(P2) = LineInput(1)
            P2 = P2 + 1
            If P2 = 31 Then Exit Do
        Loop
        FileClose(1)
        Kill(TempPath & "TextDBHenkan.txt")
        P3 = 0
        For P = 0 To P2 - 1
L4:
            ' A line over text_moji bytes is cut at the last character that fits. The rest, with
            ' leading spaces removed, is tested again at L4.
            Dim wk2 = System.Text.Encoding.Default.GetByteCount(WPPrint(P))
            If wk2 > text_moji Then
                Dim wk3 = 0
                Dim wk1
                ' For example, with text_moji = 20 and a line of 15 characters that each count as
                ' 2 bytes, the total reaches 20 at character 10. Those 10 characters are stored,
                ' and the remaining 5 characters (10 bytes) fit as the next entry.
                For wk1 = 1 To Len(WPPrint(P))
                    wk3 = wk3 + System.Text.Encoding.Default.GetByteCount(Mid(WPPrint(P), wk1, 1))
                    If wk3 = text_moji Then
                        SyokenPrint(P3) = Strings.Left(WPPrint(P), wk1)
                        Exit For
                    ElseIf wk3 > text_moji Then
                        ' When a multi-byte character would push the count past the limit, the cut
                        ' is made before that character.
                        SyokenPrint(P3) = Strings.Left(WPPrint(P), wk1 - 1)
                        Exit For
                    End If
                Next
                WPPrint(P) = LTrim(Mid(WPPrint(P), Len(SyokenPrint(P3)) + 1))
                P3 = P3 + 1
                SyokenPrintCount = P3
                ' Both branches stop once 10 entries are filled, and any further text is dropped.
                If P3 = 10 Then Exit For
                GoTo L4
            Else
                If P3 = 10 Then Exit For
                SyokenPrint(P3) = WPPrint(P)
                P3 = P3 + 1
                SyokenPrintCount = P3
            End If
        Next
        If SyokenPrintCount > 10 Then
            SyokenPrintCount = 10
        End If

    End Sub
    ''' <summary>
    ''' Copies elements 1 to 88 from ReadDbData into WorkDbData and reloads through ＤＢ読込2. Element 0
    ''' is not touched.
    ''' </summary>
    Private Sub 変更値ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 変更値ToolStripMenuItem.Click
        変更値ToolStripMenuItem.Checked = True
        デフォルトToolStripMenuItem.Checked = False
        Dim P As Integer
        For P = 1 To 88
            WorkDbData(P) = ReadDbData(P)
        Next
        ＤＢ読込2()
    End Sub

    ''' <summary>
    ''' Same as the handler above, but WorkDbData is taken from DfDbData.
    ''' </summary>
    Private Sub デフォルトToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles デフォルトToolStripMenuItem.Click
        変更値ToolStripMenuItem.Checked = False
        デフォルトToolStripMenuItem.Checked = True
        Dim P As Integer
        For P = 1 To 88
            WorkDbData(P) = DfDbData(P)
        Next
        ＤＢ読込2()
    End Sub

    ''' <summary>
    ''' Loads the ReadDbData values, deletes the file DATADRIVE\strFileName if Dir finds it, runs
    ''' hsd_chk and hides the edit menu.
    ''' </summary>
    Private Sub 採用ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 採用ToolStripMenuItem.Click
        Dim P As Integer
        変更値ToolStripMenuItem.Checked = True
        デフォルトToolStripMenuItem.Checked = False
        For P = 1 To 88
            WorkDbData(P) = ReadDbData(P)
        Next
        ＤＢ読込2()
        Dim strFileNames As String = DATADRIVE & "\" & strFileName

        Dim workPa As String = Dir(strFileNames)
        If workPa <> "" Then
            Kill(strFileNames)
        End If
        hsd_chk()
        編集ToolStripMenuItem.Visible = False

    End Sub

    ''' <summary>
    ''' Same sequence as 採用ToolStripMenuItem_Click, except that WorkDbData is restored from
    ''' DfDbData.
    ''' </summary>
    Private Sub 破棄ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 破棄ToolStripMenuItem.Click
        Dim P As Integer
        変更値ToolStripMenuItem.Checked = False
        デフォルトToolStripMenuItem.Checked = True
        For P = 1 To 88
            WorkDbData(P) = DfDbData(P)
        Next
        ＤＢ読込2()

        Dim strFileNames As String = DATADRIVE & "\" & strFileName

        Dim workPa As String = Dir(strFileNames)
        If workPa <> "" Then
            Kill(strFileNames)
        End If
        hsd_chk()
        編集ToolStripMenuItem.Visible = False

    End Sub
End Class
