' Keeps a list of address records and prints them on label sheets or envelopes, and also saves the
' list, resets the environment and edits five label dimensions. Records live in InsatuDATA, one
' row per record (row = number − 1) with six fields. InsatuCount is the number of records in use,
' and InsatuNO is the 1‑based record on screen; the add and clear handlers update both and refresh
' three position labels. 宛名印刷 checks the printer, paper source and paper size, sets Insatusyurui,
' copies the start slot and zeroes the page counters, then calls PrintDocument1.Print. PrintPage
' reads that state on each page to pick a drawing routine and to decide whether another page
' follows.
Imports System.Drawing.Printing

Partial Public Class ATForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Filled in 宛名印刷 with the selected printer's PaperSize objects; its selected item becomes the
    ''' page's paper size.
    ''' </summary>
    Friend WithEvents 用紙選択List As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    'Ｆｏｒｍ内変数定義 ******************

    Dim Insatusyurui As Integer                         '印刷種類

    ''' <summary>
    ''' Copy of LabelInsatuNO taken just before printing; single-sheet label mode treats it as the
    ''' first label slot to use on the page.
    ''' </summary>
    Dim DfLabelInsatuNO As Integer                      '開始位置（印刷用）

    ''' <summary>
    ''' Set by PrintPage before ラベルの印刷 runs: the number of records after InsatuNO to place on the
    ''' single sheet.
    ''' </summary>
    Dim PeNo As Integer                                 '印刷ループ数
    ''' <summary>
    ''' Zero-based page index in continuous label mode and zero-based record index in envelope mode;
    ''' PrintPage advances it after each page that has more to follow.
    ''' </summary>
    Dim PeCount As Integer                              '印刷ループカウント
    ''' <summary>
    ''' Zero-based first and last record rows for the current continuous label page, twelve records
    ''' per page.
    ''' </summary>
    Dim PeNoNew As Integer                              '表示印刷開始ＮＯ
    Dim PeNoEnd As Integer                              '表示印刷終了ＮＯ


#Region "単票ファイル関連"

    ''' <summary>
    ''' Asks for a file name, writes the header array and the record array in binary, then stores
    ''' the chosen folder and name for the next save.
    ''' </summary>
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click

        'ファイル上書き確認
        SaveFileDialog1.OverwritePrompt = True

        ' An empty DATADRIVE means no folder is remembered, so the dialog opens in KihonFolder.
        If DATADRIVE = "" Then

            SaveFileDialog1.InitialDirectory = KihonFolder

        Else

            SaveFileDialog1.InitialDirectory = DATADRIVE

        End If

        SaveFileDialog1.Filter = "宛名印刷用ファイル(*.atd)|*.atd"

        ' The dialog is given the current name without its extension, cut at the first dot:
        ' "list.atd" shows "list", and "a.b.atd" shows "a".
        If FileName = "" Then

            SaveFileDialog1.FileName = ""

        Else

            If Strings.InStr(FileName, ".") > 0 Then
                SaveFileDialog1.FileName = Strings.Left(FileName, Strings.InStr(FileName, ".") - 1)
            Else
                SaveFileDialog1.FileName = FileName
            End If

        End If

        'ファイル保存名称ダイアログボックス表示
        Dim rtn As DialogResult = SaveFileDialog1.ShowDialog()

        'ＯＫボタン選択時
        If rtn = DialogResult.OK Then

            ' The header slots are refilled on every save; slot 7 holds the record count as text,
            ' because the record array is written in full regardless of how many rows are used.
            DefDATA(0) = "宛名印刷Ⅲ"

            DefDATA(1) = Version

            DefDATA(2) = "tallavel_a_d_o"     '依存症

            DefDATA(3) = "Copyright(C) Fendetec_Lorritec"    '著作権症

            DefDATA(7) = CStr(InsatuCount)

            ' File number 1 is opened and closed within this block; DefDATA is written before
            ' InsatuDATA, so anything that reads the file must take them in the same order.
            FileOpen(1, SaveFileDialog1.FileName, OpenMode.Binary, OpenAccess.Write)

            FilePut(1, DefDATA)

            FilePut(1, InsatuDATA)

            FileClose(1)

            ' Cleared so the loop below can rebuild the folder from the chosen path alone.
            DATADRIVE = ""

            Dim wFILENAME As String = SaveFileDialog1.FileName
            Dim i As Integer

            ' Splits the chosen path into folder and name at "\" or "/" (the file dialogs under
            ' Mono). "C:\Data\list.atd" gives DATADRIVE "C:\Data\", which becomes "C:\Data" once
            ' the trailing separator is dropped, and FileName "list.atd". Only the first 11
            ' separators are taken.
            For i = 0 To 10

                Dim Kugiri As Integer = InStr(Replace(wFILENAME, "/", "\"), "\")
                If Kugiri > 0 Then

                    DATADRIVE += Strings.Left(wFILENAME, Kugiri)
                    wFILENAME = Mid(wFILENAME, Kugiri + 1)

                Else

                    Exit For

                End If

            Next

            ' Removes the trailing separator that the last split left on the folder.
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)

            FileName = wFILENAME

            ' The title bar shows the saved name with its extension.
            Text = "宛名印刷Ⅲ　" & FileName

        End If

    End Sub

    Private Sub 既存ファイルに追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 既存ファイルに追加ToolStripMenuItem.Click

    End Sub

#End Region

#Region "環境定義関連"

    ''' <summary>
    ''' Asks for confirmation first, with No as the default button; then calls DefKankyo and
    ''' DefKankyo2 in that order and returns to the first tab.
    ''' </summary>
    Private Sub デフォルト環境読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles デフォルト環境読込ToolStripMenuItem.Click

        If MessageBox.Show("フォント等の設定を、デフォルトに戻します。" & vbCr & vbCr & _
                 "よろしいですか？", "確認", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        DefKankyo()

        DefKankyo2()

        TabControl1.SelectedIndex = 0

    End Sub

#End Region

#Region "宛名印刷・レイアウト"
    ''' <summary>
    ''' Stores the on-screen record and appends TextBox6 copies of it after the last record, keeping
    ''' InsatuCount at or below 500.
    ''' </summary>
    Private Sub 追加Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加Button.Click

        ' Nothing is stored when all five text fields are blank; the combo box alone does not
        ' count as content.
        If TextBox1.Text = "" And TextBox2.Text = "" And TextBox3.Text = "" And TextBox4.Text = "" And TextBox5.Text = "" Then Exit Sub

        ' Val reads the leading number, so a blank or non-numeric count gives 0 and the handler
        ' exits; "2abc" gives 2.
        Dim tuikacnt As Integer = CInt(Val(TextBox6.Text))
        If tuikacnt = 0 Then Exit Sub

        If MessageBox.Show("表示内容を、" & CStr(tuikacnt) & "回、最後に追加します。" & vbCr & vbCr & _
             "よろしいですか？", "確認", _
         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' With an empty list, the screen becomes record 1. Field order in a row: TextBox4→0,
        ' TextBox5→1, TextBox1→2, TextBox2→3, TextBox3→4, 敬称Combo→5.
        If InsatuCount = 0 Then

            InsatuCount = 1
            InsatuNO = 1

            InsatuDATA(InsatuNO - 1, 2) = TextBox1.Text
            InsatuDATA(InsatuNO - 1, 3) = TextBox2.Text
            InsatuDATA(InsatuNO - 1, 4) = TextBox3.Text
            InsatuDATA(InsatuNO - 1, 0) = TextBox4.Text
            InsatuDATA(InsatuNO - 1, 1) = TextBox5.Text
            InsatuDATA(InsatuNO - 1, 5) = 敬称Combo.Text

            Label13.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)
            Label49.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)
            Label72.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)

        ElseIf TuikaDataChk = True Then

            ' When TuikaDataChk is set, both the count and the current number go up by one and the
            ' screen goes into the new current row; the flag is then cleared so the next add does
            ' not step again.
            InsatuCount = InsatuCount + 1

            InsatuNO = InsatuNO + 1

            InsatuDATA(InsatuNO - 1, 2) = TextBox1.Text
            InsatuDATA(InsatuNO - 1, 3) = TextBox2.Text
            InsatuDATA(InsatuNO - 1, 4) = TextBox3.Text
            InsatuDATA(InsatuNO - 1, 0) = TextBox4.Text
            InsatuDATA(InsatuNO - 1, 1) = TextBox5.Text
            InsatuDATA(InsatuNO - 1, 5) = 敬称Combo.Text

            Label13.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)
            Label49.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)
            Label72.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)

            TuikaDataChk = False

        End If

        ' Saves the screen into the current row again, so edits to an existing record are kept
        ' even when neither branch above ran. Then copies that row to the end: count 3, current 2,
        ' tuikacnt 2 gives records 4 and 5 as copies of record 2, and a count of 5.
        If tuikacnt > 0 Then

            InsatuDATA(InsatuNO - 1, 2) = TextBox1.Text
            InsatuDATA(InsatuNO - 1, 3) = TextBox2.Text
            InsatuDATA(InsatuNO - 1, 4) = TextBox3.Text
            InsatuDATA(InsatuNO - 1, 0) = TextBox4.Text
            InsatuDATA(InsatuNO - 1, 1) = TextBox5.Text
            InsatuDATA(InsatuNO - 1, 5) = 敬称Combo.Text

            For i = 1 To tuikacnt

                InsatuCount = InsatuCount + 1

                For ii = 0 To 5
                    InsatuDATA(InsatuCount - 1, ii) = InsatuDATA(InsatuNO - 1, ii)
                Next

                ' The check comes after each copy, so a list below 500 stops at exactly 500
                ' records.
                If InsatuCount = 500 Then Exit For

            Next

            Label13.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)
            Label49.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)
            Label72.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)

        End If

    End Sub

    ''' <summary>
    ''' Drops the last TextBox6 records by lowering InsatuCount; their rows are left in the array,
    ''' not erased.
    ''' </summary>
    Private Sub クリアButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クリアButton.Click


        Dim tuikacnt As Integer = CInt(Val(TextBox6.Text))
        If tuikacnt = 0 Then Exit Sub

        ' At least one record must remain: with 5 records, a request for 5 is ignored and a
        ' request for 4 leaves 1.
        If tuikacnt >= InsatuCount Then Exit Sub

        If MessageBox.Show("表示ＤＡＴＡを、最後から " & CStr(tuikacnt) & " 件分、クリアします。" & vbCr & vbCr & _
             "よろしいですか？", "確認", _
         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        InsatuCount = InsatuCount - tuikacnt

        ' The last remaining record becomes current and is loaded back into the screen.
        InsatuNO = InsatuCount

        TextBox1.Text = InsatuDATA(InsatuNO - 1, 2)
        TextBox2.Text = InsatuDATA(InsatuNO - 1, 3)
        TextBox3.Text = InsatuDATA(InsatuNO - 1, 4)
        TextBox4.Text = InsatuDATA(InsatuNO - 1, 0)
        TextBox5.Text = InsatuDATA(InsatuNO - 1, 1)
        敬称Combo.Text = InsatuDATA(InsatuNO - 1, 5)

        Label13.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)
        Label49.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)
        Label72.Text = CStr(InsatuNO) & " / " & CStr(InsatuCount)

        ' Emptying the count box stops a second click from repeating the removal.
        TextBox6.Text = ""

    End Sub

    ''' <summary>
    ''' Keeps 給紙SUBList in step with the combo by selecting its first entry that contains the
    ''' combo's text (case-sensitive), because 宛名印刷 takes the PaperSource from 給紙SUBList, not from
    ''' the combo.
    ''' </summary>
    Private Sub 給紙選択Combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 給紙選択Combo.SelectedIndexChanged

        If 給紙SUBList.Items.Count > 0 Then

            For ii As Integer = 0 To 給紙SUBList.Items.Count - 1


                If InStr(給紙SUBList.Items(ii).ToString, CStr(給紙選択Combo.SelectedItem), Microsoft.VisualBasic.CompareMethod.Binary) > 0 Then

                    給紙SUBList.SelectedIndex = ii
                    Exit For

                End If

            Next

        End If

    End Sub

#End Region

#Region "ラベルレイアウト設定"
    ''' <summary>
    ''' Shows the dimension panel and disables the tabs until the panel is closed; the five boxes
    ''' show the current LabelNagasa values to one decimal place.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Panel1.Visible = True

        TabControl1.Enabled = False

        TextBox21.Text = Format(LabelNagasa(0), "0.0")
        TextBox22.Text = Format(LabelNagasa(1), "0.0")
        TextBox23.Text = Format(LabelNagasa(2), "0.0")
        TextBox24.Text = Format(LabelNagasa(3), "0.0")
        TextBox25.Text = Format(LabelNagasa(4), "0.0")

    End Sub

    ''' <summary>
    ''' Both buttons close the panel; only the one whose Tag is 1 applies the values.
    ''' </summary>
    Private Sub ラベル設定Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定Button.Click, キャンセルButton.Click

        Panel1.Visible = False

        TabControl1.Enabled = True
        If sender.tag = 1 Then

            ' A value outside its range falls back to its default. Non-numeric text reads as 0, so
            ' it also falls back here (15 to 22, else 20.5).
            If Val(TextBox21.Text) < 15 Or Val(TextBox21.Text) > 22 Then

                LabelNagasa(0) = 20.5

            Else

                LabelNagasa(0) = Val(TextBox21.Text)

            End If

            If Val(TextBox22.Text) < 15 Or Val(TextBox22.Text) > 24 Then

                LabelNagasa(1) = 20

            Else

                LabelNagasa(1) = Val(TextBox22.Text)

            End If

            If Val(TextBox23.Text) < 80 Or Val(TextBox23.Text) > 92 Then

                LabelNagasa(2) = 83.8

            Else

                LabelNagasa(2) = Val(TextBox23.Text)

            End If

            If Val(TextBox24.Text) < 40 Or Val(TextBox24.Text) > 50 Then

                LabelNagasa(3) = 42.3

            Else

                LabelNagasa(3) = Val(TextBox24.Text)

            End If

            ' The only range that starts at 0, so a blank or non-numeric box is accepted as 0
            ' rather than replaced by 3.8.
            If Val(TextBox25.Text) < 0 Or Val(TextBox25.Text) > 5 Then

                LabelNagasa(4) = 3.8

            Else

                LabelNagasa(4) = Val(TextBox25.Text)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Puts the fallback defaults in the boxes; they take effect only when the panel is applied.
    ''' </summary>
    Private Sub デフォルトButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles デフォルトButton.Click
        TextBox21.Text = "20.5"
        TextBox22.Text = "20.0"
        TextBox23.Text = "83.8"
        TextBox24.Text = "42.3"
        TextBox25.Text = "3.8"
    End Sub

    ''' <summary>
    ''' Draws a white, black-bordered rectangle of 116.5 by 59.0 at offset 1; each value is divided
    ''' by MMPI and rounded by CInt.
    ''' </summary>
    Private Sub Picture長形４_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture長形４.Paint

        Dim rect As Rectangle = New Rectangle(CInt(1F / MMPI), CInt(1F / MMPI), _
        CInt((116.5) / MMPI), CInt(59.0 / MMPI))

        With e.Graphics

            .FillRectangle(Brushes.White, rect)

            .DrawRectangle(Pens.Black, rect)

        End With

    End Sub

#End Region

#Region "宛名印刷"

    ''' <summary>
    ''' Serves both print buttons: Tag 10 prints labels and Tag 11 prints envelopes.
    ''' </summary>
    Private Sub 宛名印刷(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click, Button7.Click

        '''1「Graphicsオブジェクトが有効ではありません。」対応

        On Error GoTo L3

        If sender.tag = 10 Then Insatusyurui = 1        'ラベル印刷

        ' With no records, only the label-frame test (labels with RadioButton3) may continue.
        If sender.tag = 11 Then Insatusyurui = 2        '長形３印刷

        'データなしでラベル印刷選択在りの場合
        If (RadioButton3.Checked = False Or Insatusyurui = 2) And InsatuCount = 0 Then Exit Sub

        Dim ii As Integer
        Dim prt As String = Trim(プリンター選択Combo.Text)
        Dim kyushi As String = 給紙選択Combo.Text


        If prt = "" Then

            MessageBox.Show("プリンターが選択されていません。", "注意", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub

        Else

            ' The loop leaves ii at the matching index, or at Items.Count when nothing matches.
            If プリンター選択Combo.Items.Count > 0 Then

                For ii = 0 To プリンター選択Combo.Items.Count - 1


                    ' PrinterName is later set to the typed text, which must equal a listed name.
                    If プリンター選択Combo.Items(ii).ToString = prt Then Exit For

                Next

            End If

        End If

        ' This also stops printing when the printer list is empty, since ii stays 0, which equals
        ' the count.
        If ii = プリンター選択Combo.Items.Count Then

            MessageBox.Show("選択されているプリンターがありません。", "注意", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub

        End If

        If 給紙選択Combo.Items.Count > 0 Then

            ' Finds the first source whose text contains the combo text, matched case-sensitively
            ' as in 給紙選択Combo_SelectedIndexChanged.
            For ii = 0 To 給紙選択Combo.Items.Count - 1

                If InStr(給紙選択Combo.Items(ii).ToString, kyushi, Microsoft.VisualBasic.CompareMethod.Binary) > 0 Then Exit For

            Next

        End If

        ' As for the paper sizes below, only a listed source that is not found stops printing: a
        ' printer that lists no paper sources prints from its default one.
        If 給紙選択Combo.Items.Count > 0 And ii = 給紙選択Combo.Items.Count Then

            MessageBox.Show("選択されている給紙が出来ません。", "注意", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub

        End If

        ' The prompt depends on the job: a frame test, a label run, or an envelope run; No, the
        ' default, cancels.
        If sender.tag = 10 Then

            If RadioButton3.Checked = True Then

                If MessageBox.Show("プリンター： " & prt & vbCr & _
                                   "給紙方法： " & kyushi & vbCr & vbCr & _
                                   "ラベル枠をテスト印刷します。" & vbCr & vbCr & _
                                   "よろしいですか？", "宛名印刷", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            Else

                If MessageBox.Show("プリンター： " & prt & vbCr & _
                                    "給紙方法： " & kyushi & vbCr & vbCr & _
                                    "宛名ラベルを印刷します。" & vbCr & vbCr & _
                                    "よろしいですか？", "宛名印刷", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            End If

        ElseIf sender.tag = 11 Then

            If MessageBox.Show("プリンター： " & prt & vbCr & _
                                 "給紙方法： " & kyushi & vbCr & vbCr & _
                                 "長形３号封筒を印刷します。" & vbCr & vbCr & _
                                 "よろしいですか？", "宛名印刷", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        End If

        PrintDocument1.PrinterSettings.Copies = 1
        ' Switching PrinterName makes PaperSizes below list that printer's sizes.
        PrintDocument1.PrinterSettings.PrinterName = prt

        '用紙選択コンボボックスに選択されたプリンタの用紙サイズをセットします

        用紙選択List.Items.Clear()

        ' Each PaperSize's text includes its paper name, which the searches below match against.
        Dim ps As System.Drawing.Printing.PaperSize
        For Each ps In PrintDocument1.PrinterSettings.PaperSizes

            用紙選択List.Items.Add(ps)

        Next

        ' Labels take the first size containing "A4" and envelopes the first containing "洋形2号";
        ' when the printer lists no sizes, the search is skipped.
        If sender.tag = 10 Then

            If 用紙選択List.Items.Count > 0 Then

                For ii = 0 To 用紙選択List.Items.Count - 1

                    If InStr(用紙選択List.Items(ii).ToString, "A4", Microsoft.VisualBasic.CompareMethod.Binary) > 0 Then

                        用紙選択List.SelectedIndex = ii

                        Exit For

                    End If

                Next

                ' As with the printer, ii reaches the count only when no size matched.
                If ii = 用紙選択List.Items.Count Then

                    MessageBox.Show("用紙が選択できません。" & vbCr & "印刷を中止します。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Exit Sub

                End If

            End If

        ElseIf sender.tag = 11 Then

            If 用紙選択List.Items.Count > 0 Then

                For ii = 0 To 用紙選択List.Items.Count - 1

                    If InStr(用紙選択List.Items(ii).ToString, "洋形2号", Microsoft.VisualBasic.CompareMethod.Binary) > 0 Then

                        用紙選択List.SelectedIndex = ii
                        Exit For

                    End If

                Next

                If ii = 用紙選択List.Items.Count Then

                    MessageBox.Show("用紙が選択できません。" & vbCr & "印刷を中止します。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Exit Sub

                End If

            End If

        End If

        PrintDocument1.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, PaperSize)

        PrintDocument1.DefaultPageSettings.Landscape = False

        ' The source comes from 給紙SUBList, which the combo's change handler keeps aligned with the
        ' chosen source.
        PrintDocument1.DefaultPageSettings.PaperSource = CType(給紙SUBList.SelectedItem, PaperSource)

        ' Continuous mode always starts at the top-left label, so a fresh sheet is needed.
        If sender.tag = 10 And RadioButton2.Checked = True Then

            If MessageBox.Show("連続印刷の場合、左上のラベルから印刷します。" & vbCr & _
                               "必ず、新しい用紙を挿入して下さい。" & vbCr & vbCr & _
                               "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                  MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        End If

        If sender.tag = 10 Then

            PrintDocument1.DocumentName = "ラベル印刷"

        ElseIf sender.tag = 11 Then

            PrintDocument1.DocumentName = "長形３印刷"

        End If

        ' LabelInsatuNO is restored after Print, so the start slot is the same after the job as
        ' before it.
        Dim svInsatuNo As Integer = LabelInsatuNO   '退避データ

        DfLabelInsatuNO = LabelInsatuNO

        ' Zeroed so every job starts on page and record 0 in PrintPage.
        PeNo = 0
        PeCount = 0
        PeNoNew = 0
        PeNoEnd = 0

        ' Print raises PrintPage once per page until a handler sets HasMorePages to False, and
        ' returns after that.
        PrintDocument1.Print()

        LabelInsatuNO = svInsatuNo

        ' Keeps the success path from running into the error message below.
        Exit Sub

' Any runtime error after On Error lands here and shows the printer-settings message.
L3:
        MessageBox.Show("接続されているプリンター内容が、" & vbCr & _
                "読み込みできません。" & vbCr & vbCr & _
                "Windowsのコントロールパネル「プリンター」で" & vbCr & _
                "設定内容を確認して下さい。", "注意", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Called once per page; Insatusyurui and the radio buttons choose the drawing routine, and
    ''' HasMorePages decides whether the page after this one is printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Set to 1 when the current continuous page holds the last record.
        Dim decbun As Integer = 0

        If Insatusyurui = 1 Then

            If RadioButton1.Checked = True Or RadioButton4.Checked = True Then


                ' Single-sheet mode prints one page only, from record InsatuNO on. PeNo is capped
                ' when the records left, InsatuCount - InsatuNO + 1, would run past slot 12. For
                ' start slot 3, record 1 and 20 records: 20 - 1 + 3 = 22 > 12, so PeNo = 12 - 3 = 9
                ' (slots 3 to 12). For slot 1, record 15 and 20 records: 20 - 15 + 1 = 6, not over
                ' 12, so PeNo = 20 - 15 = 5 (records 15 to 20).
                If InsatuCount - InsatuNO + DfLabelInsatuNO > 12 Then

                    PeNo = 12 - DfLabelInsatuNO

                Else

                    PeNo = InsatuCount - InsatuNO

                End If

                ' Single-sheet mode always prints exactly one page.
                PeCount = 0

                ラベルの印刷(e.Graphics)

                e.HasMorePages = False

                ' RadioButton4 applies to one job only; the selection returns to RadioButton1
                ' afterwards.
                If RadioButton4.Checked = True Then

                    RadioButton1.Checked = True

                End If

            ElseIf RadioButton2.Checked = True Then

                ' Twelve records per page. With 30 records: page 0 takes rows 0 to 11 and page 1
                ' rows 12 to 23, and page 2 takes rows 24 to 29 because 30 is not above 36, so it
                ' is the last page. With exactly 24 records, page 1 is already last, so no empty
                ' page follows.
                If InsatuCount > 12 + PeCount * 12 Then

                    PeNoNew = PeCount * 12
                    PeNoEnd = 12 + PeCount * 12 - 1

                Else

                    PeNoNew = PeCount * 12
                    PeNoEnd = InsatuCount - 1
                    decbun = 1

                End If

                ラベルの印刷２(e.Graphics)

                If decbun = 1 Then

                    e.HasMorePages = False

                Else

                    e.HasMorePages = True

                    PeCount += 1

                End If

            ElseIf RadioButton3.Checked = True Then

                ラベル枠の印刷(e.Graphics)

                ' The frame test is one page.
                e.HasMorePages = False

            End If

        ElseIf Insatusyurui = 2 Then

            封筒の印刷(e.Graphics)

            ' One envelope per page, with PeCount as the record row: 3 records print rows 0, 1 and
            ' 2, and stop when 3 = 2 + 1.
            If InsatuCount = PeCount + 1 Then

                e.HasMorePages = False

            Else

                e.HasMorePages = True

                PeCount += 1

            End If

        End If


    End Sub

#End Region

End Class
