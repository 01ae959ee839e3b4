' Prints the form's report data. The menu click locks the main controls, opens the print panel and
' fills the printer and font choices from saved settings slots 30 and 32. The print button then
' checks the printer and A4 paper, sets orientation and the shared printable-area fields, resets
' the page counters, and either prints or previews. PrintDocument1 steps through up to five sheet
' kinds in a fixed order, tracked by INSATUNO, and PejiNO counts 15-row pages within a kind
' against HoWorkDataCount. PrintDocument2 prints only the 業務記録台帳 ledger, and the back button
' restores the controls and saves the choices.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the print panel only when no edits are pending, 並替 is not blocking, and the grid has
    ''' rows.
    ''' </summary>
    Private Sub 印刷ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷ToolStripMenuItem.Click
        Dim ComeFileName As String = ""
        If HenkoChk = True Then
            ' Answering Yes only tells the user to press 更新 and stops. Answering No goes on to the
            ' print panel with the changes left unsaved.
            If MessageBox.Show("選択行の内容が変更された状態です。" & Chr(13) & _
                         Chr(13) & "更新しますか？", "確認", _
                         MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Question, _
                         MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                MessageBox.Show("「更新」を押して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If
        ' With an empty grid the 並替 tick is simply cleared, and the empty-grid check below then
        ' stops the click. With rows present, 並替 blocks printing.
        If DataGrid報告閲覧.Rows.Count = 0 And Check報告閲覧並替.Checked = True Then
            Check報告閲覧並替.Checked = False
        ElseIf DataGrid報告閲覧.Rows.Count > 0 And Check報告閲覧並替.Checked = True Then
            MessageBox.Show("「並替」にチェックがあるので、" & Chr(13) & _
                            "「印刷」に移ることができません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If DataGrid報告閲覧.Rows.Count = 0 Then
            MessageBox.Show("印刷するＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' These controls stay disabled while Panel印刷 is shown so the grid cannot change during a
        ' print run. Button戻る_Click re-enables them.
        Text作成年月日.Enabled = False
        MenuStrip1.Enabled = False
        DataGrid報告閲覧.Enabled = False
        GroupBox1.Enabled = False
        Panel印刷.Visible = True

        '画面初期設定
        Radio表示プレビュー.Checked = True
        ' Only the four 報告書/閲覧書 sheets are ticked here. 業務記録台帳 and 業務概要書 keep their previous
        ' state, though the back button always clears 業務記録台帳.
        Check報告書2面.Checked = True
        Check報告書4面.Checked = True
        Check閲覧書2面.Checked = True
        Check閲覧書4面.Checked = True
        プリンター列挙List.Items.Clear()
        Comboプリンター.Items.Clear()
        Dim PrinterName As String = Nothing
        Dim insatu_idx As Integer
        ' Installed printer names pass through the hidden list into the combo. The list is emptied
        ' again afterwards so it can be reused.
        For Each PrinterName In PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(PrinterName)
        Next
        If プリンター列挙List.Items.Count > 0 Then
            For intCnt As Integer = 0 To プリンター列挙List.Items.Count - 1
                Dim insatu As Object = プリンター列挙List.Items(intCnt).ToString
                Comboプリンター.Items.Add(insatu)
            Next

        End If

        プリンター列挙List.Items.Clear()
        ' A new PrintDocument reports the system default printer, which is shown when settings
        ' slot 30 is empty.
        Dim prndoc As New System.Drawing.Printing.PrintDocument()
        Dim dfpr As String = prndoc.PrinterSettings.PrinterName
        Pinsatu = KankyoSettei(30)
        If Pinsatu = "" Then
            Comboプリンター.Text = dfpr
        Else
            Comboプリンター.Text = Pinsatu
        End If
        '環境設定書体でのスター
        If KankyoSettei(32) = "1" Then
            InsatuFont = "ＭＳ ゴシック"
        Else
            InsatuFont = "ＭＳ 明朝"

        End If
        ComboFont.Text = InsatuFont

    End Sub

    ''' <summary>
    ''' Validates the sheet and printer choices, selects A4 paper, sizes the page, then prints
    ''' directly or opens the preview.
    ''' </summary>
    Private Sub Button印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button印刷.Click
        PrintPreviewDialog1.Icon = Icon
        ' At least one of the six sheet checkboxes must be ticked.
        If Check報告書2面.Checked = False And Check報告書4面.Checked = False And Check閲覧書2面.Checked = False And Check閲覧書4面.Checked = False _
            And Check業務記録台帳.Checked = False And Check業務概要書.Checked = False Then
            MessageBox.Show("印刷するページが、選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Pinsatu = Comboプリンター.Text
        InsatuFont = ComboFont.Text       '印刷フォント
        If Pinsatu = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim insatu_idx As Integer
            If Comboプリンター.Items.Count > 0 Then
                ' The combo text can be typed freely, so it is matched against the listed names.
                ' If nothing matches, the For loop leaves insatu_idx at Count, one past the last
                ' index, and the next test catches this; for example, with 3 printers and no
                ' match, insatu_idx is 3, which is greater than 2.
                For insatu_idx = 0 To Comboプリンター.Items.Count - 1
                    If Comboプリンター.Items(insatu_idx).ToString = Pinsatu Then
                        Exit For
                    End If
                Next
                If insatu_idx > Comboプリンター.Items.Count - 1 Then
                    MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            PrintDocument1.PrinterSettings.PrinterName = Pinsatu
            PrintDocument2.PrinterSettings.PrinterName = Pinsatu
            用紙選択List.Items.Clear()
            ' Paper sizes are read from the document that will print: PrintDocument2 for the
            ' ledger, otherwise PrintDocument1. Both were given the same printer just above.
            If Check業務記録台帳.Checked = True Then
                For Each pd As System.Drawing.Printing.PaperSize In PrintDocument2.PrinterSettings.PaperSizes

                    用紙選択List.Items.Add(pd)
                Next
            Else
                For Each pd As System.Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes

                    用紙選択List.Items.Add(pd)
                Next

            End If
            If 用紙選択List.Items.Count > 0 Then
                Dim inscnt As Integer
                For inscnt = 0 To 用紙選択List.Items.Count - 1
                    ' The first paper size whose text contains "A4" is selected. The same
                    ' one-past-the-end test as the printer search reports when there is none.
                    If InStr(用紙選択List.Items(inscnt).ToString, "A4") > 0 Then
                        用紙選択List.SelectedIndex = inscnt
                        Exit For
                    End If
                Next
                If inscnt > 用紙選択List.Items.Count - 1 Then
                    MessageBox.Show("選択したプリンターでは、" & Chr(13) & "Ａ４版に印刷できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                MessageBox.Show("選択したプリンターでは、" & Chr(13) & "Ａ４版に印刷できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            PrOffsetX = 0
            PrOffsetY = 0
            ' The ledger prints landscape through PrintDocument2, and every other sheet prints
            ' portrait through PrintDocument1. PrOffsetX, PrOffsetY, PrWidth and PrHeight are
            ' shared fields holding the printable area in millimetres.
            If Check業務記録台帳.Checked = True Then
                PrintDocument2.PrinterSettings.Copies = 1
                PrintDocument2.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
                PrintDocument2.DefaultPageSettings.Landscape = True '横長に決定
                ' PrintableArea is in hundredths of an inch and 0.254 turns it into millimetres,
                ' so 25 becomes 6.35 and rounds to 6. It is read after the A4 size and
                ' orientation are set.
                PrOffsetX = CInt(Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.X * 0.254, 0))
                PrOffsetY = CInt(Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Y * 0.254, 0))
                PrWidth = CInt(Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Width * 0.254, 0))
                PrHeight = CInt(Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Height * 0.254, 0))
            Else
                PrintDocument1.PrinterSettings.Copies = 1
                PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
                PrintDocument1.DefaultPageSettings.Landscape = False 'かんせいさせたものが縦長なので
                PrOffsetX = CInt(Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0))
                PrOffsetY = CInt(Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0))
                PrWidth = CInt(Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0))
                PrHeight = CInt(Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0))
            End If

            ' The counters start each run at sheet kind 1, page 0. The PrintPage handlers also
            ' reset them when a run finishes, so a later print or preview starts from the first
            ' page again.
            PeNo = 0
            INSATUNO = 1
            PejiNO = 0
            '印刷の場合

            If Radio表示印刷.Checked = True Then
                ' When 業務記録台帳 is ticked it is printed alone, whatever else is ticked. The other
                ' two branches differ only in the document name, because the PrintPage handler
                ' picks the pages from the checkboxes.
                If Check業務記録台帳.Checked = True Then
                    PrintDocument2.DocumentName = "業務記録台帳印刷"
                    PrintDocument2.Print()
                ElseIf Check業務概要書.Checked = True Then
                    PrintDocument1.DocumentName = "業務概要書印刷"
                    PrintDocument1.Print()
                Else
                    PrintDocument1.DocumentName = "報告書・閲覧書印刷"
                    PrintDocument1.Print()

                End If


            ElseIf Radio表示プレビュー.Checked = True Then '最終ページを取得するPreview方法
                ' Mono のプレビューは自分の PrintController を文書に残すので、閉じた後に元へ戻す
                Dim Ctrl1 As PrintController = PrintDocument1.PrintController
                Dim Ctrl2 As PrintController = PrintDocument2.PrintController

                If Check業務記録台帳.Checked = True Then

                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0 '0が先頭ページ 1にすると２ページ目からスタート
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintDocument2.DocumentName = "業務記録台帳印刷"
                    PrintPreviewDialog1.Document = PrintDocument2
                    PrintPreviewDialog1.UseAntiAlias = True
                    PrintPreviewDialog1.ShowInTaskbar = True
                    PrintPreviewDialog1.ShowDialog()
                ElseIf Check業務概要書.Checked = True Then
                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0 '0が先頭ページ 1にすると２ページ目からスタート
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintDocument1.DocumentName = "業務概要書印刷"
                    PrintPreviewDialog1.Document = PrintDocument1
                    PrintPreviewDialog1.UseAntiAlias = True
                    PrintPreviewDialog1.ShowInTaskbar = True
                    PrintPreviewDialog1.ShowDialog()
                Else

                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0 '0が先頭ページ 1にすると２ページ目からスタート
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintDocument1.DocumentName = "報告書・閲覧書印刷"
                    PrintPreviewDialog1.Document = PrintDocument1
                    PrintPreviewDialog1.UseAntiAlias = True
                    PrintPreviewDialog1.ShowInTaskbar = True
                    PrintPreviewDialog1.ShowDialog()
                End If
                PrintDocument1.PrintController = Ctrl1
                PrintDocument2.PrintController = Ctrl2

            End If

        End If
    End Sub

    ''' <summary>
    ''' Closes the print panel, restores the main controls and stores the printer and font choices
    ''' in the settings.
    ''' </summary>
    Private Sub Button戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click
        Text作成年月日.Enabled = True
        MenuStrip1.Enabled = True
        DataGrid報告閲覧.Enabled = True
        GroupBox1.Enabled = True
        Panel印刷.Visible = False
        ' The combo text is saved as typed, even if it was never checked against the installed
        ' printers.
        KankyoSettei(30) = Comboプリンター.Text
        ' InsatuFont was last set when the panel opened or when Button印刷_Click ran. A font changed
        ' in ComboFont without printing is therefore not saved.
        If InsatuFont = "ＭＳ 明朝" Then
            KankyoSettei(32) = "0"
        Else
            KankyoSettei(32) = "1"
        End If
        Check業務記録台帳.Checked = False

        GroupBox1.Select()
    End Sub

    ''' <summary>
    ''' Runs once per page of PrintDocument1. The Do loop moves INSATUNO past unticked kinds in the
    ''' order 報告書2面, 報告書4面, 閲覧書2面, 閲覧書4面, 業務概要書, stopping at the first ticked one.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Do
            Select Case INSATUNO
                Case 1
                    If Check報告書2面.Checked = False Then
                        INSATUNO = INSATUNO + 1
                    Else
                        Exit Do
                    End If
                Case 2
                    If Check報告書4面.Checked = False Then
                        INSATUNO = INSATUNO + 1
                    Else
                        Exit Do
                    End If
                Case 3
                    If Check閲覧書2面.Checked = False Then
                        INSATUNO = INSATUNO + 1
                    Else
                        Exit Do
                    End If
                Case 4
                    If Check閲覧書4面.Checked = False Then
                        INSATUNO = INSATUNO + 1
                    Else
                        Exit Do
                    End If
                Case 5
                    If Check業務概要書.Checked = False Then
                        INSATUNO = INSATUNO + 1
                    Else
                        Exit Do
                    End If
            End Select
        Loop


        Select Case INSATUNO
            Case 1 '報告書２面印刷
                Call 報告書2面(e.Graphics)
                ' Each page holds 15 rows. With HoWorkDataCount = 32, page 0 gives 32 <= 15 and
                ' page 1 gives 32 <= 30, both false, so PejiNO advances. Page 2 gives 32 <= 45,
                ' true, so this kind takes three pages.
                If HoWorkDataCount <= (PejiNO + 1) * 15 Then
                    ' When no later kind is ticked, the run ends and the counters return to 1 and
                    ' 0. Otherwise the next kind starts on a fresh page at PejiNO 0, and the Do
                    ' loop skips any unticked kinds on the next call.
                    If Check報告書4面.Checked = False And _
                        Check閲覧書2面.Checked = False And Check閲覧書4面.Checked = False And _
                        Check業務概要書.Checked = False Then
                        INSATUNO = 1
                        PejiNO = 0
                        e.HasMorePages = False
                    Else
                        INSATUNO = INSATUNO + 1
                        PejiNO = 0
                        e.HasMorePages = True
                    End If

                Else
                    PejiNO = PejiNO + 1 '最初ページ　１－１４　第２ページ　１５－２８
                    e.HasMorePages = True
                End If
            Case 2 '報告書４面印刷

                Call 報告書4面(e.Graphics) '４段のデーターが１行用意されている
                If HoWorkDataCount <= (PejiNO + 1) * 15 Then
                    ' Same 15-row rule as above. Only the kinds after 報告書4面 decide whether the run
                    ' continues.
                    If Check閲覧書2面.Checked = False And Check閲覧書4面.Checked = False And _
                        Check業務概要書.Checked = False Then
                        INSATUNO = 1
                        PejiNO = 0
                        e.HasMorePages = False
                    Else
                        INSATUNO = INSATUNO + 1
                        PejiNO = 0
                        e.HasMorePages = True
                    End If
                Else
                    PejiNO = PejiNO + 1 '最初ページ　１－１４　第２ページ　１５－２８
                    e.HasMorePages = True
                End If
            Case 3 '閲覧書２面印刷
                Call 閲覧書2面(e.Graphics)
                If HoWorkDataCount <= (PejiNO + 1) * 15 Then

                    ' Only 閲覧書4面 and 業務概要書 can follow 閲覧書2面.
                    If Check閲覧書4面.Checked = False And Check業務概要書.Checked = False Then
                        INSATUNO = 1
                        PejiNO = 0
                        e.HasMorePages = False
                    Else
                        INSATUNO = INSATUNO + 1
                        PejiNO = 0

                        e.HasMorePages = True
                    End If

                Else
                    PejiNO = PejiNO + 1 '最初ページ　１－１４　第２ページ　１５－２８
                    e.HasMorePages = True
                End If
            Case 4 '閲覧書４面印刷
                Call 閲覧書4面(e.Graphics)
                ' The run ends here unless 業務概要書 is checked too.
                If HoWorkDataCount <= (PejiNO + 1) * 15 Then
                    If Check業務概要書.Checked = False Then
                        INSATUNO = 1
                        PejiNO = 0
                        e.HasMorePages = False
                    Else
                        INSATUNO = INSATUNO + 1
                        PejiNO = 0
                        e.HasMorePages = True
                    End If
                Else
                    PejiNO = PejiNO + 1 '最初ページ　１－１４　第２ページ　１５－２８
                    e.HasMorePages = True
                End If
            Case 5 '業務概要書
                Call 業務概要書(e.Graphics)
                ' 業務概要書 is the last kind, so finishing its pages always ends the run and resets
                ' the counters.
                If HoWorkDataCount <= (PejiNO + 1) * 15 Then
                    INSATUNO = 1
                    PejiNO = 0
                    e.HasMorePages = False
                Else
                    PejiNO = PejiNO + 1 '最初ページ　１－１４　第２ページ　１５－２８
                    e.HasMorePages = True
                End If
        End Select


    End Sub


    ''' <summary>
    ''' Prints the ledger pages through PrintDocument2 with the same 15-row page rule. INSATUNO is
    ''' reset to 1 at the end even though this handler never reads it, which leaves it ready for a
    ''' later PrintDocument1 run.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage

        Call 業務記録台帳(e.Graphics)
        If HoWorkDataCount <= (PejiNO + 1) * 15 Then
            INSATUNO = 1
            PejiNO = 0
            e.HasMorePages = False
        Else
            PejiNO = PejiNO + 1 '最初ページ　１－１４　第２ページ　１５－２８
            e.HasMorePages = True
        End If


    End Sub

End Class
