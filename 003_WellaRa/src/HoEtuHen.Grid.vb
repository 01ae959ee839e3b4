' Lets the user browse the report grid and reorder its rows. Clicking a row or stepping with the
' Up and Down keys copies columns 1 to 16 of the new row into the edit fields. Before it does, it
' asks what to do with unsaved edits, which HenkoChk flags, and MotoGyo holds the row those edits
' came from. Ticking the reorder checkbox rebuilds List報告閲覧 from HoWorkData as ★-joined strings.
' Each move made with the keys or the Up button swaps two list entries, then List報告閲覧DataGrid報告閲覧
' parses the list back into HoWorkData and the grid. YajirusiChk lets the first click after
' leaving reorder mode skip the unsaved-edit prompt.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the clicked row into the edit fields, unless pending edits must be kept first. The
    ''' prompt appears only when HenkoChk is set and YajirusiChk is not, so the first click after
    ''' reorder mode ends skips it.
    ''' </summary>
    Private Sub DataGrid報告閲覧_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid報告閲覧.CellClick
        Dim i As Integer
        i = 0

        If HenkoChk = True Then
            If YajirusiChk = True Then
            Else
                Dim result As DialogResult = MessageBox.Show("選択行の内容が変更された状態です。" & vbCr & vbCr & _
                                                             "更新しますか？", "確認", MessageBoxButtons.YesNo, _
                                             MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                ' Yes keeps the user on MotoGyo so the edits can still be saved with the update
                ' button. No falls through, and the edits are discarded by loading the clicked
                ' row.
                If (result = DialogResult.Yes) Then
                    Me.DataGrid報告閲覧.Rows(MotoGyo).Selected = True

                    MessageBox.Show("「更新」を押して下さい。", "情報", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    ' Mono selects the clicked row only after this handler returns, so row MotoGyo is
                    ' made current (and selected) again once the click is done.
                    Me.BeginInvoke(New MethodInvoker(Sub() Me.DataGrid報告閲覧.CurrentCell = Me.DataGrid報告閲覧.Rows(MotoGyo).Cells(e.ColumnIndex)))

                    Exit Sub
                Else
                End If
            End If
        End If

        ' Every path that gets past the prompt clears YajirusiChk, so the prompt applies again
        ' from the next click.
        YajirusiChk = False

        ' KosinYomiChk stays True only while the fields are cleared and refilled, and is reset
        ' once the row has loaded.
        KosinYomiChk = True


        i = DataGrid報告閲覧.CurrentCell.RowIndex
        ' MotoGyo now records the row whose values are about to fill the fields; the prompt above
        ' and the update button's follow-up rely on it.
        MotoGyo = DataGrid報告閲覧.CurrentCell.RowIndex

        Me.DataGrid報告閲覧.Rows(i).Selected = True

        ' The fields are blanked first, so a cell skipped below leaves its field empty rather than
        ' showing the previous row's value.
        Text受付年月日.Text = ""
        Text完了年月日.Text = ""
        Combo契約者名称.Text = ""
        Text建築物名称.Text = ""
        Text建築物所在県.Text = ""
        Text建築物所在地.Text = ""
        Combo業務の種類.Text = ""
        Combo工事種別.Text = ""
        Text建築物用途.Text = ""
        Text建築物構造.Text = ""
        Text建築物規模.Text = ""
        Combo業務従事者.Text = ""
        Text報酬金額.Text = ""
        Combo業務委託先.Text = ""
        Text建築士意見.Text = ""
        Text備考.Text = ""

        Text受付年月日.Enabled = True
        Text完了年月日.Enabled = True
        Combo契約者名称.Enabled = True
        Text建築物名称.Enabled = True
        Text建築物所在県.Enabled = True
        Text建築物所在地.Enabled = True
        Combo業務の種類.Enabled = True
        Combo工事種別.Enabled = True
        Text建築物用途.Enabled = True
        Text建築物構造.Enabled = True
        Text建築物規模.Enabled = True
        Combo業務従事者.Enabled = True
        Text報酬金額.Enabled = True
        Combo業務委託先.Enabled = True
        Text建築士意見.Enabled = True
        Text備考.Enabled = True

        ' The fields are filled only outside reorder mode. Cell 0 is never read, and cells 1 to 16
        ' map in order to the sixteen fields. A cell holding exactly one space counts as empty and
        ' is not copied.
        If Check報告閲覧並替.Checked = False Then
            If DataGrid報告閲覧.Rows(i).Cells(1).Value.ToString <> " " Then
                Text受付年月日.Text = DataGrid報告閲覧.Rows(i).Cells(1).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(2).Value.ToString <> " " Then
                Text完了年月日.Text = DataGrid報告閲覧.Rows(i).Cells(2).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(3).Value.ToString <> " " Then
                Combo契約者名称.Text = DataGrid報告閲覧.Rows(i).Cells(3).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(4).Value.ToString <> " " Then
                Text建築物名称.Text = DataGrid報告閲覧.Rows(i).Cells(4).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(5).Value.ToString <> " " Then
                Text建築物所在県.Text = DataGrid報告閲覧.Rows(i).Cells(5).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(6).Value.ToString <> " " Then
                Text建築物所在地.Text = DataGrid報告閲覧.Rows(i).Cells(6).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(7).Value.ToString <> " " Then
                Combo業務の種類.Text = DataGrid報告閲覧.Rows(i).Cells(7).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(8).Value.ToString <> " " Then
                Combo工事種別.Text = DataGrid報告閲覧.Rows(i).Cells(8).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(9).Value.ToString <> " " Then
                Text建築物用途.Text = DataGrid報告閲覧.Rows(i).Cells(9).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(10).Value.ToString <> " " Then
                Text建築物構造.Text = DataGrid報告閲覧.Rows(i).Cells(10).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(11).Value.ToString <> " " Then
                Text建築物規模.Text = DataGrid報告閲覧.Rows(i).Cells(11).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(12).Value.ToString <> " " Then
                Combo業務従事者.Text = DataGrid報告閲覧.Rows(i).Cells(12).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(13).Value.ToString <> " " Then
                Text報酬金額.Text = DataGrid報告閲覧.Rows(i).Cells(13).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(14).Value.ToString <> " " Then
                Combo業務委託先.Text = DataGrid報告閲覧.Rows(i).Cells(14).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(15).Value.ToString <> " " Then
                Text建築士意見.Text = DataGrid報告閲覧.Rows(i).Cells(15).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(16).Value.ToString <> " " Then
                Text備考.Text = DataGrid報告閲覧.Rows(i).Cells(16).Value.ToString
            End If

        End If

        ' Keeps the list's selection on the same index as the grid's current row, so a reorder
        ' started later moves the right entry.
        If List報告閲覧.Items.Count > 0 Then
            List報告閲覧.SelectedIndex = DataGrid報告閲覧.CurrentCell.RowIndex
        End If

        ' The load is finished, so the fields now match row MotoGyo and no edit is pending.
        KosinYomiChk = False
        HenkoChk = False

        YajirusiChk = False


    End Sub

    Private Sub DataGrid報告閲覧_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid報告閲覧.Click


    End Sub

    ' 列見出しで並べ替えた順を HoWorkData にも写す（更新・印刷・保存は HoWorkData の行を使う）
    Private Sub DataGrid報告閲覧_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid報告閲覧.Sorted
        ＤＡＴＡ変換()
    End Sub


    ''' <summary>
    ''' Handles Up and Down only; every other key returns at once. In reorder mode the key moves the
    ''' selected entry one place. Otherwise it works out the row the key leads to and loads that
    ''' row, running the same unsaved-edit prompt as a click.
    ''' </summary>
    Private Sub DataGrid報告閲覧_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid報告閲覧.KeyDown
        Dim i As Integer
        Dim tmp As Integer

        ' i becomes the index of the first selected row. If no row is selected, the loop ends with
        ' i equal to Rows.Count.
        For i = 0 To DataGrid報告閲覧.Rows.Count - 1
            If DataGrid報告閲覧.Rows(i).Selected = True Then
                Exit For
            End If
        Next i

        Select Case e.KeyCode
            Case Keys.Up

                ' The target row is clamped at the top. On row 0, Up stays on row 0.
                If i > 0 Then
                    i = i - 1
                End If

                If Check報告閲覧並替.Checked = True Then

                    Button元に戻す.Enabled = True

                    ' In reorder mode i is taken from the selected rows instead. If several are
                    ' selected, the last one enumerated wins.
                    For Each row As DataGridViewRow In DataGrid報告閲覧.SelectedRows
                        i = row.Index
                    Next

                    If List報告閲覧.SelectedIndex = -1 Then
                        List報告閲覧.SelectedIndex = i
                    End If


                    ' Index 0 cannot move higher, so the key does nothing there.
                    If List報告閲覧.SelectedIndex <= 0 Then
                        Exit Sub
                    End If

                    tmp = List報告閲覧.SelectedIndex

                    ' The entry's text reaches its new position through the system clipboard,
                    ' which replaces whatever text the clipboard held before.
                    My.Computer.Clipboard.SetText(List報告閲覧.SelectedItem.ToString)
                    ' Same up-move as the Up button: the copy goes in one place higher, the
                    ' original (now at tmp + 1) is removed, and the copy is selected at tmp - 1.
                    List報告閲覧.Items.Insert(List報告閲覧.SelectedIndex - 1, My.Computer.Clipboard.GetText)
                    List報告閲覧.Items.RemoveAt(tmp + 1)

                    List報告閲覧.SelectedIndex = tmp - 1

                    ' Writes the new list order back into HoWorkData and into grid columns 1 to
                    ' 16, so both stay in the same order as the list.
                    List報告閲覧DataGrid報告閲覧()

                    DataGrid報告閲覧.Rows(tmp - 1).Selected = True

                    ' MotoGyo follows the moved entry, so the row highlighted after the move is
                    ' the one that was moved.
                    MotoGyo = tmp - 1

                    ' HozonChk is set after every reorder, whether by key or by button.
                    HozonChk = True

                    Exit Sub
                End If

            Case Keys.Down

                ' The target row is clamped at the bottom. On the last row, Down stays there.
                If i < DataGrid報告閲覧.Rows.Count - 1 Then
                    i = i + 1
                End If

                If Check報告閲覧並替.Checked = True Then

                    Button元に戻す.Enabled = True

                    For Each row As DataGridViewRow In DataGrid報告閲覧.SelectedRows
                        i = row.Index
                    Next

                    If List報告閲覧.SelectedIndex = -1 Then
                        List報告閲覧.SelectedIndex = i
                    End If

                    ' Nothing can move if the list still has no selection, or if the selected
                    ' entry is already last.
                    If List報告閲覧.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    If List報告閲覧.SelectedIndex = List報告閲覧.Items.Count - 1 Then
                        Exit Sub
                    End If

                    tmp = List報告閲覧.SelectedIndex

                    My.Computer.Clipboard.SetText(List報告閲覧.SelectedItem.ToString)
                    ' The copy goes in two places lower. Example: with A,B,C and A selected (index
                    ' 0), inserting at 2 gives A,B,A,C. Removing the original at index 0 leaves
                    ' B,A,C, and the selection moves to tmp + 1 = 1.
                    List報告閲覧.Items.Insert(List報告閲覧.SelectedIndex + 2, My.Computer.Clipboard.GetText)
                    List報告閲覧.Items.RemoveAt(List報告閲覧.SelectedIndex)

                    List報告閲覧.SelectedIndex = tmp + 1

                    List報告閲覧DataGrid報告閲覧()

                    DataGrid報告閲覧.Rows(tmp + 1).Selected = True

                    MotoGyo = tmp + 1

                    HozonChk = True

                    Exit Sub
                End If

            ' Right, like every key besides Up and Down, is left entirely to the grid and loads
            ' nothing.
            Case Keys.Right
                Exit Sub

            Case Else
                Exit Sub
        End Select

        ' Outside reorder mode, a pending edit triggers the same prompt as a click. On Yes,
        ' e.Handled is set and the user stays on MotoGyo.
        If HenkoChk = True Then
            Dim result As DialogResult = MessageBox.Show("選択行の内容が変更された状態です。" & vbCr & vbCr & _
                                                         "更新しますか？", "確認", MessageBoxButtons.YesNo, _
                                         MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (result = DialogResult.Yes) Then
                e.Handled = True
                Me.DataGrid報告閲覧.Rows(MotoGyo).Selected = True

                MessageBox.Show("「更新」を押して下さい。", "情報", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ' Mono moves to the next row even when the key is handled, so row MotoGyo is made
                ' current (and selected) again once the key is done.
                Me.BeginInvoke(New MethodInvoker(Sub() Me.DataGrid報告閲覧.CurrentCell = Me.DataGrid報告閲覧.Rows(MotoGyo).Cells(Me.DataGrid報告閲覧.CurrentCell.ColumnIndex)))

                Exit Sub
            End If
        End If

        ' No, or no pending edit, loads row i, the row the key leads to, using the same rules as
        ' the click handler.
        Text受付年月日.Text = ""
        Text完了年月日.Text = ""
        Combo契約者名称.Text = ""
        Text建築物名称.Text = ""
        Text建築物所在県.Text = ""
        Text建築物所在地.Text = ""
        Combo業務の種類.Text = ""
        Combo工事種別.Text = ""
        Text建築物用途.Text = ""
        Text建築物構造.Text = ""
        Text建築物規模.Text = ""
        Combo業務従事者.Text = ""
        Text報酬金額.Text = ""
        Combo業務委託先.Text = ""
        Text建築士意見.Text = ""
        Text備考.Text = ""

        Text受付年月日.Enabled = True
        Text完了年月日.Enabled = True
        Combo契約者名称.Enabled = True
        Text建築物名称.Enabled = True
        Text建築物所在県.Enabled = True
        Text建築物所在地.Enabled = True
        Combo業務の種類.Enabled = True
        Combo工事種別.Enabled = True
        Text建築物用途.Enabled = True
        Text建築物構造.Enabled = True
        Text建築物規模.Enabled = True
        Combo業務従事者.Enabled = True
        Text報酬金額.Enabled = True
        Combo業務委託先.Enabled = True
        Text建築士意見.Enabled = True
        Text備考.Enabled = True

        If Check報告閲覧並替.Checked = False Then
            If DataGrid報告閲覧.Rows(i).Cells(1).Value.ToString <> " " Then
                Text受付年月日.Text = DataGrid報告閲覧.Rows(i).Cells(1).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(2).Value.ToString <> " " Then
                Text完了年月日.Text = DataGrid報告閲覧.Rows(i).Cells(2).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(3).Value.ToString <> " " Then
                Combo契約者名称.Text = DataGrid報告閲覧.Rows(i).Cells(3).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(4).Value.ToString <> " " Then
                Text建築物名称.Text = DataGrid報告閲覧.Rows(i).Cells(4).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(5).Value.ToString <> " " Then
                Text建築物所在県.Text = DataGrid報告閲覧.Rows(i).Cells(5).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(6).Value.ToString <> " " Then
                Text建築物所在地.Text = DataGrid報告閲覧.Rows(i).Cells(6).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(7).Value.ToString <> " " Then
                Combo業務の種類.Text = DataGrid報告閲覧.Rows(i).Cells(7).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(8).Value.ToString <> " " Then
                Combo工事種別.Text = DataGrid報告閲覧.Rows(i).Cells(8).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(9).Value.ToString <> " " Then
                Text建築物用途.Text = DataGrid報告閲覧.Rows(i).Cells(9).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(10).Value.ToString <> " " Then
                Text建築物構造.Text = DataGrid報告閲覧.Rows(i).Cells(10).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(11).Value.ToString <> " " Then
                Text建築物規模.Text = DataGrid報告閲覧.Rows(i).Cells(11).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(12).Value.ToString <> " " Then
                Combo業務従事者.Text = DataGrid報告閲覧.Rows(i).Cells(12).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(13).Value.ToString <> " " Then
                Text報酬金額.Text = DataGrid報告閲覧.Rows(i).Cells(13).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(14).Value.ToString <> " " Then
                Combo業務委託先.Text = DataGrid報告閲覧.Rows(i).Cells(14).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(15).Value.ToString <> " " Then
                Text建築士意見.Text = DataGrid報告閲覧.Rows(i).Cells(15).Value.ToString
            End If
            If DataGrid報告閲覧.Rows(i).Cells(16).Value.ToString <> " " Then
                Text備考.Text = DataGrid報告閲覧.Rows(i).Cells(16).Value.ToString
            End If

        End If

        ' The grid has not yet moved its current cell while KeyDown runs, so this index comes from
        ' CurrentCell and not from i.
        If List報告閲覧.Items.Count > 0 Then
            List報告閲覧.SelectedIndex = DataGrid報告閲覧.CurrentCell.RowIndex
        End If

        KosinYomiChk = False
        HenkoChk = False

        ' MotoGyo and the selection are set to i here, because the grid's current row may still be
        ' the old one.
        MotoGyo = i
        DataGrid報告閲覧.Rows(i).Selected = True

    End Sub

    ''' <summary>
    ''' Ticking the box enters reorder mode: editing and deleting are locked, and HoWorkData is
    ''' mirrored into List報告閲覧. Clearing it leaves reorder mode and reloads row MotoGyo into the
    ''' edit fields. A grid with fewer than two rows has nothing to reorder, so the change is
    ''' ignored.
    ''' </summary>
    Private Sub Check報告閲覧並替_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check報告閲覧並替.CheckedChanged
        Dim i As Integer
        Dim j As Integer
        Dim ii As String

        ii = ""

        If DataGrid報告閲覧.Rows.Count() < 2 Then
            Exit Sub
        End If

        If Check報告閲覧並替.Checked = True Then

            ' Entering reorder mode with unsaved edits asks first. On Yes, the box is unticked
            ' again and locked, so the user must save before reordering.
            If HenkoChk = True Then
                Dim result As DialogResult = MessageBox.Show("選択行の内容が変更された状態です。" & vbCr & vbCr & _
                                                             "更新しますか？", "確認", MessageBoxButtons.YesNo, _
                                                             MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If (result = DialogResult.Yes) Then
                    ' The handler is detached while the box is unticked, so the change does not
                    ' re-enter this method and run the leave-mode branch.
                    RemoveHandler Check報告閲覧並替.CheckedChanged, AddressOf Check報告閲覧並替_CheckedChanged
                    Check報告閲覧並替.Checked = False
                    AddHandler Check報告閲覧並替.CheckedChanged, AddressOf Check報告閲覧並替_CheckedChanged
                    Check報告閲覧並替.Enabled = False

                    MessageBox.Show("「更新」を押して下さい。", "情報", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                    Exit Sub
                Else
                End If
            End If

            ' From here the pending edits are dropped.
            HenkoChk = False

            Button並替上.Enabled = True
            Button並替下.Enabled = True

            Button報告閲覧更新.Enabled = False
            Button報告閲覧削除.Enabled = False

            ' The edit fields are disabled and cleared, so no edit can be made while rows are
            ' being reordered.
            Group変更欄.Enabled = False

            Text受付年月日.Text = ""

            Text完了年月日.Text = ""

            Combo契約者名称.Text = ""

            Text建築物名称.Text = ""
            Text建築物所在県.Text = ""
            Text建築物所在地.Text = ""
            Combo業務の種類.Text = ""
            Combo工事種別.Text = ""
            Text建築物用途.Text = ""
            Text建築物構造.Text = ""
            Text建築物規模.Text = ""
            Combo業務従事者.Text = ""
            Text報酬金額.Text = ""
            Text建築士意見.Text = ""
            Combo業務委託先.Text = ""
            Text備考.Text = ""

            List報告閲覧.Items.Clear()

            For i = 0 To HoWorkDataCount - 1
                ' Each HoWorkData row becomes one list entry, with columns 0 to 15 joined by ★.
                ' Example: a row of "a","b",…,"p" becomes "a★b★…★p". List報告閲覧DataGrid報告閲覧 splits
                ' the entry on ★ again, so a field that itself contains ★ would split differently.
                List報告閲覧.Items.Add(HoWorkData(i, 0) & "★" & HoWorkData(i, 1) & "★" & HoWorkData(i, 2) & "★" & HoWorkData(i, 3) & "★" & _
                                      HoWorkData(i, 4) & "★" & HoWorkData(i, 5) & "★" & HoWorkData(i, 6) & "★" & HoWorkData(i, 7) & "★" & _
                                      HoWorkData(i, 8) & "★" & HoWorkData(i, 9) & "★" & HoWorkData(i, 10) & "★" & _
                                      HoWorkData(i, 11) & "★" & HoWorkData(i, 12) + "★" & HoWorkData(i, 13) + "★" & _
                                      HoWorkData(i, 14) + "★" & HoWorkData(i, 15))
            Next



            HenkoChk = False

            ' Copies rows 0 to 150 and columns 0 to 15 into WorkHoWorkData before any move,
            ' whatever HoWorkDataCount is.
            For i = 0 To 150
                For j = 0 To 15
                    WorkHoWorkData(i, j) = HoWorkData(i, j)
                Next j
            Next i

            ' The arrow-key hint appears only while setting 160 is "False". Cancel sets it to
            ' "True", so the hint is not shown again.
            If KankyoSettei(160) = "False" Then

                Dim result1378 As DialogResult = MessageBox.Show("上下矢印キーで、並び替える事ができます。" & vbCr & vbCr & _
                                                                 "今後、このメッセージを表示しない場合は、" & vbCr & _
                                                                 "「キャンセル」" & vbCr & _
                                                                 "を押してください。", "確認", MessageBoxButtons.OKCancel, _
                                                                 MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If (result1378 = DialogResult.OK) Then
                Else
                    KankyoSettei(160) = "True"
                End If

            End If

            DataGrid報告閲覧.Focus()

        Else

            Button並替上.Enabled = False
            Button並替下.Enabled = False

            Button報告閲覧更新.Enabled = True
            Button報告閲覧削除.Enabled = True

            Group変更欄.Enabled = True

            List報告閲覧DataGrid報告閲覧()

            ' Leaving reorder mode reloads row MotoGyo into the fields. Values are trimmed here,
            ' unlike the click and key handlers, which skip single-space cells.
            Text受付年月日.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(1).Value.ToString)

            Text完了年月日.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(2).Value.ToString)

            Combo契約者名称.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(3).Value.ToString)

            Text建築物名称.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(4).Value.ToString)
            Text建築物所在県.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(5).Value.ToString)
            Text建築物所在地.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(6).Value.ToString)
            Combo業務の種類.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(7).Value.ToString)
            Combo工事種別.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(8).Value.ToString)
            Text建築物用途.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(9).Value.ToString)
            Text建築物構造.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(10).Value.ToString)
            Text建築物規模.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(11).Value.ToString)
            Combo業務従事者.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(12).Value.ToString)
            Text報酬金額.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(13).Value.ToString)
            Combo業務委託先.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(14).Value.ToString)
            Text建築士意見.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(15).Value.ToString)
            Text備考.Text = Trim(DataGrid報告閲覧.Rows(MotoGyo).Cells(16).Value.ToString)

            DataGrid報告閲覧.Rows(MotoGyo).Selected = True

            Button元に戻す.Enabled = False

            DataGrid報告閲覧.Focus()

            ' The next CellClick skips the unsaved-edit prompt, because the fields were just
            ' loaded rather than edited.
            YajirusiChk = True
            HenkoChk = False

        End If


    End Sub
    ''' <summary>
    ''' Parses every list entry back into HoWorkData and the grid, and runs only in reorder mode. It
    ''' needs at least HoWorkDataCount list entries and grid rows, and at least fifteen ★ in each
    ''' entry.
    ''' </summary>
    Private Sub List報告閲覧DataGrid報告閲覧()
        Dim i As Integer
        Dim j As Integer
        Dim ii As String

        ii = ""
        If Check報告閲覧並替.Checked = False Then
            Exit Sub
        End If

        For i = 0 To HoWorkDataCount - 1

            ii = List報告閲覧.Items.Item(i).ToString

            ' Each pass takes the text before the first ★ and drops it along with the ★. Example:
            ' "A★B★C" gives "A" and leaves "B★C".
            For j = 0 To 14
                HoWorkData(i, j) = Microsoft.VisualBasic.Left(ii, InStr(ii, "★") - 1)
                ii = Mid(ii, InStr(ii, "★") + 1)
            Next j

            ' What remains after fifteen cuts is the last field, including any further ★ it
            ' contains.
            HoWorkData(i, 15) = ii

            ' HoWorkData column j goes to grid column j + 1, because grid column 0 is not part of
            ' the record.
            For j = 0 To 15
                DataGrid報告閲覧.Rows(i).Cells(j + 1).Value = HoWorkData(i, j)
            Next j

        Next i

    End Sub

    ''' <summary>
    ''' Selects row 0 and loads its trimmed values into the edit fields, making row 0 the edit
    ''' source with no pending change. The grid needs at least one row.
    ''' </summary>
    Private Sub 変更欄書込()

        Me.DataGrid報告閲覧.Rows(0).Selected = True
        MotoGyo = 0
        Text受付年月日.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(1).Value.ToString)

        Text完了年月日.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(2).Value.ToString)

        Combo契約者名称.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(3).Value.ToString)

        Text建築物名称.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(4).Value.ToString)
        Text建築物所在県.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(5).Value.ToString)
        Text建築物所在地.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(6).Value.ToString)
        Combo業務の種類.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(7).Value.ToString)
        Combo工事種別.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(8).Value.ToString)
        Text建築物用途.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(9).Value.ToString)
        Text建築物構造.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(10).Value.ToString)
        Text建築物規模.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(11).Value.ToString)
        Combo業務従事者.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(12).Value.ToString)
        Text報酬金額.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(13).Value.ToString)
        Combo業務委託先.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(14).Value.ToString)
        Text建築士意見.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(15).Value.ToString)
        Text備考.Text = Trim(DataGrid報告閲覧.Rows(0).Cells(16).Value.ToString)

        HenkoChk = False


    End Sub


    ''' <summary>
    ''' Moves the selected entry up one place in reorder mode, using the same steps as the Up key,
    ''' except that Button元に戻す is not enabled here.
    ''' </summary>
    Private Sub Button並替上_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button並替上.Click
        Dim i As Integer
        Dim tmp As Integer

        ' The last selected grid row provides the index used when the list has no selection yet.
        For Each row As DataGridViewRow In DataGrid報告閲覧.SelectedRows
            i = row.Index
        Next

        If List報告閲覧.SelectedIndex = -1 Then
            List報告閲覧.SelectedIndex = i
        End If


        ' The first entry cannot move up, so the button does nothing when index 0 is selected.
        If List報告閲覧.SelectedIndex <= 0 Then
            Exit Sub
        End If

        tmp = List報告閲覧.SelectedIndex

        My.Computer.Clipboard.SetText(List報告閲覧.SelectedItem.ToString)

        ' Moves the entry up one place. Example: with A,B,C and C selected (index 2), a copy goes
        ' in at index 1, giving A,C,B,C. The original at tmp + 1 is then removed, leaving A,C,B,
        ' and the selection is set to tmp - 1 = 1.
        List報告閲覧.Items.Insert(List報告閲覧.SelectedIndex - 1, My.Computer.Clipboard.GetText)
        List報告閲覧.Items.RemoveAt(tmp + 1)

        List報告閲覧.SelectedIndex = tmp - 1

        List報告閲覧DataGrid報告閲覧()

        DataGrid報告閲覧.Rows(tmp - 1).Selected = True

        MotoGyo = tmp - 1

        ' Flags that the order has changed, as the Up and Down keys also do.
        HozonChk = True

    End Sub


End Class
