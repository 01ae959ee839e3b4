' Moves report rows into and out of the DataGrid報告閲覧 grid. ＤＡＴＡインポート fills the grid either from
' the in-memory HoEtuData strings or, when 報告閲覧エクスポート.dat exists in KihonFolder, from that binary
' file. The two save handlers pass the grid to savefileALL with FileChk set to 1 or 2. Every entry
' point stops if a pending row edit (HenkoChk) is one the user wants applied, or if the 並替 sort
' box is checked on a non-empty grid. Import sets HozonChk and a completed save clears it, so
' HozonChk marks grid content not yet written, and WorkHoWorkData holds current rows aside when an
' import is placed in front of them.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any refusal or Cancel returns before the grid is touched. Column 0 of each added row is a
    ''' generated row number, not a parsed field.
    ''' </summary>
    Private Sub ＤＡＴＡインポート()
        Dim i, j, k, Start番号 As Integer
        Dim StartChk As Boolean
        Dim Workstr, Workstr1, TmpHoEtuData(15) As String
        Start番号 = 0
        StartChk = False
        ' Answering Yes only sends the user to 更新 and aborts. Answering No continues with the edit
        ' left unapplied.
        If HenkoChk = True Then
            If MessageBox.Show("選択行の内容が変更された状態です。" & vbCr & vbCr & "更新しますか？", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                MessageBox.Show("「更新」を押して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If
        ' With an empty grid the sort box is quietly unchecked so the import can go on. With rows
        ' present, sorting mode blocks the import.
        If DataGrid報告閲覧.Rows.Count = 0 And Check報告閲覧並替.Checked = True Then
            Check報告閲覧並替.Checked = False
        ElseIf DataGrid報告閲覧.Rows.Count > 0 And Check報告閲覧並替.Checked = True Then
            MessageBox.Show("「並替」にチェックがあるので、" & vbCr & "「インポート」に移ることができません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The total is checked against HoEtuDataCount, the in-memory record count. For example,
        ' 140 rows plus 11 records gives 151, which is refused.
        If (DataGrid報告閲覧.Rows.Count + HoEtuDataCount) > 150 Then
            MessageBox.Show("合計物件が、150を超えるので、" & vbCr & "インポートできません。" & vbCr & vbCr & "インポート前の物件数 = " & CStr((DataGrid報告閲覧.Rows.Count)), "制限", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Dir returns "" when the export file is absent, and that absence selects the in-memory
        ' HoEtuData source.
        If Dir(KihonFolder & "\報告閲覧エクスポート.dat", FileAttribute.Normal) = "" Then      'ＤＢⅡ以外からのインポートの時
            If HoEtuDataCount > 0 Then
                If DataGrid報告閲覧.Rows.Count > 0 Then
                    ' Start番号 keeps the current row count so that appended rows continue the
                    ' numbering.
                    Start番号 = DataGrid報告閲覧.Rows.Count
                    Select Case System.Windows.Forms.MessageBox.Show("現在開いているＤＡＴＡに追加します。" & vbCr & _
                        "よろしいですか？" & vbCr & vbCr & "「はい」・・・・・・現在開いているＤＡＴＡの後" & vbCr & _
                        "「いいえ」・・・・・現在開いているＤＡＴＡの前" & vbCr & "「キャンセル」・・・何もしない", _
                        "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        ' Yes keeps the grid as it is, and new rows are added after it numbered
                        ' Start番号+i+1.
                        Case vbYes
                        ' No holds the current rows aside so they can be re-added after the
                        ' imported ones. StartChk records this choice.
                        Case vbNo
                            StartChk = True
                            For i = 0 To 150
                                For j = 0 To 15
                                    WorkHoWorkData(i, j) = ""
                                Next
                            Next
                            WorkHoWorkDataCount = 0
                            For i = 0 To DataGrid報告閲覧.Rows.Count - 1
                                If i = 150 Then Exit For
                                For j = 0 To 15
                                    ' Cells(j+1) skips column 0, the row number, which is
                                    ' regenerated when the held rows are added back. Values are
                                    ' trimmed, and at most 150 rows are kept.
                                    WorkHoWorkData(i, j) = Trim(DataGrid報告閲覧.Rows.Item(i).Cells(j + 1).Value.ToString())
                                Next
                            Next
                            If DataGrid報告閲覧.Rows.Count > 150 Then
                                WorkHoWorkDataCount = 150
                            Else
                                WorkHoWorkDataCount = DataGrid報告閲覧.Rows.Count
                            End If
                            DataGrid報告閲覧.Rows.Clear()
                        Case Else
                            Exit Sub
                    End Select
                Else
                    If System.Windows.Forms.MessageBox.Show("「ＤＡＴＡ」からのデータを" & vbCr & _
                            "「ＨＥＳ」へ、インポートします。" & vbCr & vbCr & "よろしいですか？", _
                            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                            <> Windows.Forms.DialogResult.Yes Then Exit Sub
                End If
            Else
                MessageBox.Show("インポートできるＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' Each record is cut at successive U+2605 separators. The first six pieces go to
            ' fields 0-5, the next four to fields 7-10, and everything after the tenth separator,
            ' including any further separators, goes to field 12. Fields 6, 11 and 15 stay empty.
            ' For example, a★b★c★d★e★f★g★h★i★j★k gives 0=a through 5=f, 7=g through 10=j, and
            ' 12=k.
            For i = 0 To HoEtuDataCount - 1
                For j = 0 To 15
                    TmpHoEtuData(j) = ""
                Next
                Workstr = HoEtuData(i)
                TmpHoEtuData(0) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(1) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(2) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(3) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(4) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(5) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(7) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(8) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(9) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(10) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                TmpHoEtuData(12) = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                数字HenkanMoji = TmpHoEtuData(5)
                数字Henkan()
                ' 数字Henkan works on the shared field 数字HenkanMoji, so field 5 is placed there,
                ' converted, and read back in that order.
                TmpHoEtuData(5) = 数字HenkanMoji
                ' The parser never fills fields 13 and 14, so every imported row gets "なし" in
                ' both.
                If TmpHoEtuData(13) = "" Then TmpHoEtuData(13) = "なし"
                If TmpHoEtuData(14) = "" Then TmpHoEtuData(14) = "なし"
                ' New rows are numbered from 1 when they go first or the grid was empty. Otherwise
                ' they follow the existing rows. With 3 rows present and 2 imported, Yes gives the
                ' new rows 4 and 5, while No gives them 1 and 2 and renumbers the held rows 3 to
                ' 5.
                If StartChk = True Or Start番号 = 0 Then
                    DataGrid報告閲覧.Rows.Add(New Object() {i + 1, TmpHoEtuData(0), TmpHoEtuData(1), TmpHoEtuData(2), TmpHoEtuData(3), TmpHoEtuData(4), _
                                                       TmpHoEtuData(5), TmpHoEtuData(6), TmpHoEtuData(7), TmpHoEtuData(8), TmpHoEtuData(9), _
                                                       TmpHoEtuData(10), TmpHoEtuData(11), TmpHoEtuData(12), TmpHoEtuData(13), TmpHoEtuData(14), TmpHoEtuData(15)})
                Else
                    DataGrid報告閲覧.Rows.Add(New Object() {Start番号 + i + 1, TmpHoEtuData(0), TmpHoEtuData(1), TmpHoEtuData(2), TmpHoEtuData(3), TmpHoEtuData(4), _
                                                       TmpHoEtuData(5), TmpHoEtuData(6), TmpHoEtuData(7), TmpHoEtuData(8), TmpHoEtuData(9), _
                                                       TmpHoEtuData(10), TmpHoEtuData(11), TmpHoEtuData(12), TmpHoEtuData(13), TmpHoEtuData(14), TmpHoEtuData(15)})

                End If
            Next
            If StartChk = True Then
                ' After the For loop, i is one past the last index, so it equals the number of
                ' imported rows. The held rows are numbered on from there.
                Start番号 = i
                For i = 0 To WorkHoWorkDataCount - 1
                    DataGrid報告閲覧.Rows.Add(New Object() {Start番号 + i + 1, WorkHoWorkData(i, 0), WorkHoWorkData(i, 1), WorkHoWorkData(i, 2), WorkHoWorkData(i, 3), WorkHoWorkData(i, 4), _
                    WorkHoWorkData(i, 5), WorkHoWorkData(i, 6), WorkHoWorkData(i, 7), WorkHoWorkData(i, 8), WorkHoWorkData(i, 9), _
                    WorkHoWorkData(i, 10), WorkHoWorkData(i, 11), WorkHoWorkData(i, 12), WorkHoWorkData(i, 13), WorkHoWorkData(i, 14), WorkHoWorkData(i, 15)})
                Next
            End If
            ＤＡＴＡ変換()                                  'エクスポートした情報をＤＡＴＡ変換
            変更欄書込()
            ' The grid now differs from any saved file, so HozonChk is raised, the edit state is
            ' reset, and the editing controls are re-enabled.
            HozonChk = True
            HenkoChk = False
            GroupBox1.Enabled = True
            Button報告閲覧削除.Enabled = True
            Button報告閲覧更新.Enabled = True
            ' The consumed records are wiped and the count is reset to 0. A second import with no
            ' export file then shows the nothing-to-import message.
            For i = 0 To 100
                HoEtuData(i) = ""
                For j = 0 To 2
                    EturanHoEtuData(i, j) = ""
                Next
            Next
            HoEtuDataCount = 0
        Else                                                                        'ＤＢⅡからのインポートの時
            ' The file branch repeats the in-memory flow: the same append-or-prepend prompt,
            ' holding of rows, numbering and final flag updates.
            If DataGrid報告閲覧.Rows.Count > 0 Then
                Start番号 = DataGrid報告閲覧.Rows.Count
                Select Case System.Windows.Forms.MessageBox.Show("ＤＢⅡからエクスポートしたＤＡＴＡを、" & vbCr & _
                        "現在開いているＤＡＴＡに追加します。" & vbCr & _
                        "よろしいですか？" & vbCr & vbCr & "「はい」・・・・・・現在開いているＤＡＴＡの後" & vbCr & _
                        "「いいえ」・・・・・現在開いているＤＡＴＡの前" & vbCr & "「キャンセル」・・・何もしない", _
                        "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case vbYes
                    Case vbNo
                        StartChk = True
                        For i = 0 To 150
                            For j = 0 To 15
                                WorkHoWorkData(i, j) = ""
                            Next
                        Next
                        WorkHoWorkDataCount = 0
                        For i = 0 To DataGrid報告閲覧.Rows.Count - 1
                            If i = 150 Then Exit For
                            For j = 0 To 15
                                WorkHoWorkData(i, j) = Trim(DataGrid報告閲覧.Rows.Item(i).Cells(j + 1).Value.ToString())
                            Next
                        Next
                        If DataGrid報告閲覧.Rows.Count > 150 Then
                            WorkHoWorkDataCount = 150
                        Else
                            WorkHoWorkDataCount = DataGrid報告閲覧.Rows.Count
                        End If
                        DataGrid報告閲覧.Rows.Clear()
                    Case Else
                        Exit Sub
                End Select
            Else
                ' Unlike the in-memory prompt, this one defaults to No (Button2).
                If MessageBox.Show("ＤＢⅡからインポートします。" & vbCr & vbCr & "よろしいですか？", _
                        "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
                        = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            ' FileGet reads the whole export as one Object array. Records sit at AAA(0) onward,
            ' and AAA(110) holds the record count, read through Val.
            Dim AAA(110) As Object
            FileOpen(1, KihonFolder & "\報告閲覧エクスポート.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, AAA)
            FileClose(1)
            For i = 0 To Val(AAA(110)) - 1
                For j = 0 To 15
                    TmpHoEtuData(j) = ""
                Next
                Workstr = CStr(AAA(i))
                ' The file records use the same separator layout as the in-memory strings, so the
                ' fields map in the same way.
                TmpHoEtuData(0) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(1) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(2) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(3) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(4) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(5) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(7) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(8) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(9) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                Workstr = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                TmpHoEtuData(10) = Strings.Left(Workstr, InStr(Workstr, ChrW(&H2605)) - 1)
                TmpHoEtuData(12) = Mid(Workstr, InStr(Workstr, ChrW(&H2605)) + 1)
                数字HenkanMoji = TmpHoEtuData(5)
                数字Henkan()
                TmpHoEtuData(5) = 数字HenkanMoji
                If TmpHoEtuData(13) = "" Then TmpHoEtuData(13) = "なし"
                If TmpHoEtuData(14) = "" Then TmpHoEtuData(14) = "なし"
                If StartChk = True Or Start番号 = 0 Then
                    DataGrid報告閲覧.Rows.Add(New Object() {i + 1, TmpHoEtuData(0), TmpHoEtuData(1), TmpHoEtuData(2), TmpHoEtuData(3), TmpHoEtuData(4), _
                                                       TmpHoEtuData(5), TmpHoEtuData(6), TmpHoEtuData(7), TmpHoEtuData(8), TmpHoEtuData(9), _
                                                       TmpHoEtuData(10), TmpHoEtuData(11), TmpHoEtuData(12), TmpHoEtuData(13), TmpHoEtuData(14), TmpHoEtuData(15)})
                Else
                    DataGrid報告閲覧.Rows.Add(New Object() {Start番号 + i + 1, TmpHoEtuData(0), TmpHoEtuData(1), TmpHoEtuData(2), TmpHoEtuData(3), TmpHoEtuData(4), _
                                                       TmpHoEtuData(5), TmpHoEtuData(6), TmpHoEtuData(7), TmpHoEtuData(8), TmpHoEtuData(9), _
                                                       TmpHoEtuData(10), TmpHoEtuData(11), TmpHoEtuData(12), TmpHoEtuData(13), TmpHoEtuData(14), TmpHoEtuData(15)})
                End If
            Next
            If StartChk = True Then
                ' As in the in-memory branch, i now equals the imported row count, and the held
                ' rows are numbered after it.
                Start番号 = i
                For i = 0 To WorkHoWorkDataCount - 1
                    DataGrid報告閲覧.Rows.Add(New Object() {Start番号 + i + 1, WorkHoWorkData(i, 0), WorkHoWorkData(i, 1), WorkHoWorkData(i, 2), WorkHoWorkData(i, 3), WorkHoWorkData(i, 4), _
                    WorkHoWorkData(i, 5), WorkHoWorkData(i, 6), WorkHoWorkData(i, 7), WorkHoWorkData(i, 8), WorkHoWorkData(i, 9), _
                    WorkHoWorkData(i, 10), WorkHoWorkData(i, 11), WorkHoWorkData(i, 12), WorkHoWorkData(i, 13), WorkHoWorkData(i, 14), WorkHoWorkData(i, 15)})
                Next
            End If
            ＤＡＴＡ変換()                                  'エクスポートした情報をＤＡＴＡ変換
            変更欄書込()
            HozonChk = True
            HenkoChk = False
            GroupBox1.Enabled = True
            Button報告閲覧削除.Enabled = True
            Button報告閲覧更新.Enabled = True
            ' The export file is deleted once loaded, so the next import falls back to the
            ' in-memory source.
            Dim KillName As String
            KillName = Dir(KihonFolder & "\報告閲覧エクスポート.dat", FileAttribute.Normal)
            If KillName <> "" Then
                Kill(KihonFolder & "\報告閲覧エクスポート.dat")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Overwrites the current file after the same edit and sort checks as import. FileChk is set to
    ''' 1 before savefileALL, while save-as uses 2.
    ''' </summary>
    Private Sub 上書保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書保存ToolStripMenuItem.Click
        ' This is the same pending-edit guard as import. Yes aborts so the user can apply the edit
        ' with 更新.
        If HenkoChk = True Then
            If MessageBox.Show("選択行の内容が変更された状態です。" & vbCr & vbCr & "更新しますか？", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                MessageBox.Show("「更新」を押して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If
        ' This is the same sort-mode guard. An empty grid just has the box unchecked.
        If DataGrid報告閲覧.Rows.Count = 0 And Check報告閲覧並替.Checked = True Then
            Check報告閲覧並替.Checked = False
        ElseIf DataGrid報告閲覧.Rows.Count > 0 And Check報告閲覧並替.Checked = True Then
            MessageBox.Show("「並替」にチェックがあるので、" & vbCr & "「上書き保存」に移ることができません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' An empty grid is never saved. Rows that come from no file (after 新規 or an import) are
        ' saved under a name first.
        If DataGrid報告閲覧.Rows.Count = 0 Then
            MessageBox.Show("保存するＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf FileName = "" Then
            名前を付けて保存ToolStripMenuItem_Click(sender, e)
        Else
            ' The overwrite confirmation defaults to No (Button2).
            If System.Windows.Forms.MessageBox.Show("上書き保存します。" & vbCr & vbCr & "よろしいですか？", _
                     "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
                    = Windows.Forms.DialogResult.No Then Exit Sub
            ' Both flags are cleared after savefileALL returns, marking the grid as matching the
            ' file.
            FileChk = 1
            savefileALL()
            HozonChk = False
            HenkoChk = False
        End If
    End Sub
    ''' <summary>
    ''' The .dbh dialog is shown with the menu, grid and group box locked. Every path past the early
    ''' checks ends at Erro, which unlocks them again.
    ''' </summary>
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click
        Dim Result As System.Windows.Forms.DialogResult
        Dim savedir, Savename As String
        savedir = ""
        Savename = ""
        ' Any run-time error jumps to Erro. Normal completion also falls through to Erro, so the
        ' unlock runs either way.
        On Error GoTo Erro
        If HenkoChk = True Then
            If MessageBox.Show("選択行の内容が変更された状態です。" & vbCr & vbCr & "更新しますか？", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                MessageBox.Show("「更新」を押して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If
        If DataGrid報告閲覧.Rows.Count = 0 And Check報告閲覧並替.Checked = True Then
            Check報告閲覧並替.Checked = False
        ElseIf DataGrid報告閲覧.Rows.Count > 0 And Check報告閲覧並替.Checked = True Then
            MessageBox.Show("「並替」にチェックがあるので、" & vbCr & "「名前を付けて保存」に移ることができません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' An empty grid only gets a message, but execution still reaches Erro and re-enables
        ' controls that were never disabled.
        If DataGrid報告閲覧.Rows.Count = 0 Then
            MessageBox.Show("保存するＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MenuStrip1.Enabled = False
            DataGrid報告閲覧.Enabled = False
            GroupBox1.Enabled = False
            ' FileChk becomes 2 before the dialog opens and stays 2 even if the user cancels.
            FileChk = 2
            SaveFileDialog1.OverwritePrompt = True
            ' The starting folder is HoEtuDRIVE if it is set. Otherwise it is KihonFolder when
            ' that folder exists, and otherwise My Documents.
            savedir = KihonFolder
            If HoEtuDRIVE = "" Then
                If System.IO.Directory.Exists(savedir) Then
                    SaveFileDialog1.InitialDirectory = savedir
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                SaveFileDialog1.InitialDirectory = HoEtuDRIVE
            End If
            SaveFileDialog1.Filter = "報告用ﾌｧｲﾙ(*.dbh)|*.dbh"
            SaveFileDialog1.DefaultExt = "dbh"
            If FileName = "" Then
                SaveFileDialog1.FileName = ""
            Else
                Savename = FileName
                ' The suggested name is FileName cut before its first ".", so "report.old.dbh" is
                ' offered as "report".
                Savename = Strings.Left(Savename, InStr(Savename, ".") - 1)
                SaveFileDialog1.FileName = Savename
            End If
            Result = SaveFileDialog1.ShowDialog()
            If Result = Windows.Forms.DialogResult.OK Then
                ' savefileALL runs only when the dialog returns OK. On Cancel the flags stay as
                ' they were.
                savefileALL()
                ' The flags are cleared only once the file is written.
                HozonChk = False
                HenkoChk = False
            End If
        End If
Erro:
        ' These run after errors and after normal completion alike. The sequence undoes the lock
        ' applied before the dialog.
        MenuStrip1.Enabled = True
        DataGrid報告閲覧.Enabled = True
        GroupBox1.Enabled = True
    End Sub
    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        ' Form.Close raises this form's FormClosing and FormClosed events, the same as any other
        ' close.
        Me.Close()
    End Sub

End Class
