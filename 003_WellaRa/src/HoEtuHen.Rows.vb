' Edits the rows of a report list that lives in two places at once: the HoWorkData array (151
' records of 16 fields) and the DataGrid報告閲覧 grid, whose column 0 holds a 1-based row number and
' whose columns 1 to 16 mirror the fields. Button handlers move, update or delete the selected
' row, copying values between the input controls, the array and the grid, and each sets HozonChk
' to True. data_read and savefileALL load and store the array as one flat string array in a binary
' file, with the record count and a creation date ahead of the records. 報告閲覧read fills the lookup
' arrays from 報告閲覧.dat.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    Private Sub Button並替下_Click(sender As Object, e As EventArgs) Handles Button並替下.Click
        Dim MotoGyo As Integer
        Dim GyoOboe As Integer
        ' GyoOboe ends up as the index of the last row enumerated in SelectedRows, or stays 0 when
        ' no grid row is selected.
        For Each SelectRow As DataGridViewRow In DataGrid報告閲覧.SelectedRows
            GyoOboe = SelectRow.Index
        Next
        ' When the list has no selection, the grid's selected row index is used instead, so the
        ' list and the grid are expected to hold their items in the same order.
        If (List報告閲覧.SelectedIndex = -1) Then
            List報告閲覧.SelectedIndex = GyoOboe
        End If
        If (List報告閲覧.SelectedIndex = -1) Then
            Exit Sub
        End If

        ' The last item has nowhere to move down to, so the handler stops there.
        If (List報告閲覧.SelectedIndex = List報告閲覧.Items.Count - 1) Then
            Exit Sub
        End If

        ' The local MotoGyo hides the form-level field of the same name, which is why the last
        ' step writes through Me.MotoGyo.
        MotoGyo = List報告閲覧.SelectedIndex
        ' The item moves down by copying its text through the clipboard. For items A, B, C with A
        ' selected, inserting at index 2 gives A, B, A, C, and removing index 0 then gives B, A,
        ' C. The insert lands after the original, so the original's index is unchanged for the
        ' RemoveAt.
        My.Computer.Clipboard.SetText(List報告閲覧.SelectedItem.ToString())
        List報告閲覧.Items.Insert(List報告閲覧.SelectedIndex + 2, My.Computer.Clipboard.GetText())
        List報告閲覧.Items.RemoveAt(List報告閲覧.SelectedIndex)
        List報告閲覧.SelectedIndex = (MotoGyo + 1)

        ' The grid is refreshed from the reordered list before a row is selected, so the selection
        ' index refers to the new order.
        Call List報告閲覧DataGrid報告閲覧()

        DataGrid報告閲覧.Rows(MotoGyo + 1).Selected = True
        Me.MotoGyo = (MotoGyo + 1)

        'データ取扱い
        HozonChk = True

    End Sub

    Private Sub Button報告閲覧更新_Click(sender As Object, e As EventArgs) Handles Button報告閲覧更新.Click
        Dim Gyo As Integer

        ' The grid is made writable only while the cells are being written, and every exit path
        ' sets it back to ReadOnly.
        DataGrid報告閲覧.ReadOnly = False

        ' Finds the first selected grid row. If nothing is selected, the loop runs to completion
        ' and Gyo ends at Rows.Count.
        For Gyo = 0 To DataGrid報告閲覧.Rows.Count - 1
            If (DataGrid報告閲覧.Rows(Gyo).Selected = True) Then

                Exit For

            End If

        Next

        ' No selected row means there is nothing to update, so the grid is locked again and the
        ' handler returns.
        If (Gyo = DataGrid報告閲覧.Rows.Count) Then
            DataGrid報告閲覧.ReadOnly = True
            Exit Sub
        End If

        ' Each input control maps to array column n and grid cell n + 1, because cell 0 is
        ' reserved for the row number. Both copies must be kept in step or a later save will write
        ' stale data.
        HoWorkData(Gyo, 0) = Text受付年月日.Text
        HoWorkData(Gyo, 1) = Text完了年月日.Text
        HoWorkData(Gyo, 2) = Combo契約者名称.Text
        HoWorkData(Gyo, 3) = Text建築物名称.Text
        HoWorkData(Gyo, 4) = Text建築物所在県.Text
        HoWorkData(Gyo, 5) = Text建築物所在地.Text
        HoWorkData(Gyo, 6) = Combo業務の種類.Text
        HoWorkData(Gyo, 7) = Combo工事種別.Text
        HoWorkData(Gyo, 8) = Text建築物用途.Text
        HoWorkData(Gyo, 9) = Text建築物構造.Text
        HoWorkData(Gyo, 10) = Text建築物規模.Text
        HoWorkData(Gyo, 11) = Combo業務従事者.Text
        HoWorkData(Gyo, 12) = Text報酬金額.Text
        HoWorkData(Gyo, 13) = Combo業務委託先.Text
        HoWorkData(Gyo, 14) = Text建築士意見.Text
        HoWorkData(Gyo, 15) = Text備考.Text

        DataGrid報告閲覧.Rows(Gyo).Cells(1).Value = Text受付年月日.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(2).Value = Text完了年月日.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(3).Value = Combo契約者名称.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(4).Value = Text建築物名称.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(5).Value = Text建築物所在県.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(6).Value = Text建築物所在地.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(7).Value = Combo業務の種類.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(8).Value = Combo工事種別.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(9).Value = Text建築物用途.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(10).Value = Text建築物構造.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(11).Value = Text建築物規模.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(12).Value = Combo業務従事者.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(13).Value = Text報酬金額.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(14).Value = Combo業務委託先.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(15).Value = Text建築士意見.Text
        DataGrid報告閲覧.Rows(Gyo).Cells(16).Value = Text備考.Text

        DataGrid報告閲覧.Rows(Gyo).Selected = True

        ' Records the updated row as the current one, the same way the move and delete handlers
        ' do.
        MotoGyo = Gyo

        'データ取扱い
        HozonChk = True
        HenkoChk = False

        DataGrid報告閲覧.Focus()

        YajirusiChk = True

        ' Clearing the sort checkbox and re-enabling it leaves the form out of reordering mode
        ' after an update.
        Check報告閲覧並替.Checked = False

        Check報告閲覧並替.Enabled = True

        DataGrid報告閲覧.ReadOnly = True

    End Sub

    Private Sub Button報告閲覧削除_Click(sender As Object, e As EventArgs) Handles Button報告閲覧削除.Click
        Dim Gyo As Integer
        Dim GyoOboe As Integer
        Dim Row As Integer
        Dim Col As Integer

        ' Button2 makes No the default choice, so pressing Enter does not delete.
        If MessageBox.Show("選択行を削除します。" & vbCr & vbCr & "よろしいですか？",
      "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
      MessageBoxDefaultButton.Button2) =
      Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        HenkoChk = False

        ' Only the first selected row is deleted, even when several rows are selected.
        For GyoOboe = 0 To DataGrid報告閲覧.Rows.Count - 1
            If (DataGrid報告閲覧.Rows(GyoOboe).Selected = True) Then

                Exit For
            End If
        Next

        ' GyoOboe equal to Rows.Count means no row was selected.
        If (GyoOboe = DataGrid報告閲覧.Rows.Count) Then
            Exit Sub
        End If

        DataGrid報告閲覧.Rows.RemoveAt(GyoOboe)

        '行が無くなった場合は全データをクリア
        If (DataGrid報告閲覧.Rows.Count = 0) Then
            ' Clears the whole fixed-size array, 151 rows by 16 columns, not just the rows that
            ' were in use, so no old record survives into a later save.
            For Row = 0 To 150
                For Col = 0 To 15
                    HoWorkData(Row, Col) = ""
                Next
            Next

            HoWorkDataCount = 0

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

            Button報告閲覧削除.Enabled = False
            ' MotoGyo of -1 marks that no row is current.
            MotoGyo = -1

        Else

            Call ＤＡＴＡ変換()

            '削除行が選択範囲外なら上行に切り替え
            If (GyoOboe > DataGrid報告閲覧.Rows.Count - 1) Then
                GyoOboe = GyoOboe - 1
            End If

            '残った行の行NOを修正
            For Gyo = 0 To HoWorkDataCount - 1

                DataGrid報告閲覧.Rows(Gyo).Cells(0).Value = Gyo + 1

            Next

            MotoGyo = GyoOboe

            ' Shows the row that now occupies the deleted position, or the row above it, in the
            ' input controls, so the controls always reflect the selected row.
            Text受付年月日.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(1).Value.ToString()
            Text完了年月日.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(2).Value.ToString()
            Combo契約者名称.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(3).Value.ToString()
            Text建築物名称.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(4).Value.ToString()
            Text建築物所在県.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(5).Value.ToString()
            Text建築物所在地.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(6).Value.ToString()
            Combo業務の種類.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(7).Value.ToString()
            Combo工事種別.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(8).Value.ToString()
            Text建築物用途.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(9).Value.ToString()
            Text建築物構造.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(10).Value.ToString()
            Text建築物規模.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(11).Value.ToString()
            Combo業務従事者.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(12).Value.ToString()
            Text報酬金額.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(13).Value.ToString()
            Combo業務委託先.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(14).Value.ToString()
            Text建築士意見.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(15).Value.ToString()
            Text備考.Text = DataGrid報告閲覧.Rows(GyoOboe).Cells(16).Value.ToString()

            DataGrid報告閲覧.Rows(GyoOboe).Selected = True

        End If

        HenkoChk = False
        HozonChk = True 'データ取扱い

        DataGrid報告閲覧.Focus()

        YajirusiChk = True

    End Sub

    '***********************************************************************************
    'Sub  :  ファイル読み込み処理
    '***********************************************************************************
    Private Sub data_read()
        ' Any error while reading the file as a 3501-element array jumps to TextRead, which reads
        ' it again as a 3001-element array with fewer records.
        On Error GoTo TextRead

        Dim gyo As Integer
        Dim Retu As Integer
        Dim datacount As Integer
        datacount = 0
        Dim Data1() As String
        ReDim Data1(3500)
        Dim Data2() As String
        ReDim Data2(3000)
        Dim ParFolder As String

        Dim SakuseiHi As String
        Dim SakuseiHiChk As String
        SakuseiHi = ""
        SakuseiHiChk = ""

        ParFolder = OpenFileDialog1.FileName

        ' Dir returns an empty string when the path does not exist. The cursor is reset before the
        ' message box because the wait cursor has not been set yet on this path.
        If Dir(ParFolder) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意",
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        For gyo = 0 To 3500
            Data1(gyo) = ""
        Next

        For gyo = 0 To 3000
            Data2(gyo) = ""
        Next

        Cursor.Current = Cursors.WaitCursor

        'ファイルOPEN
        FileOpen(1, ParFolder, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)

        'レコード読み込み
        FileGet(1, Data1)

        'ファイルCLOSE
        FileClose(1)

        ' Element 0 holds the record count. Val turns a non-numeric value into 0, which adds no
        ' grid rows.
        HoWorkDataCount = Val(Data1(0))

        ' When YomikomiChk is above 2, an existing creation date is kept unless the file's date is
        ' later. Both dates are first passed through 年月日Henkan, which uses 年月日HenkanMoji as both
        ' its input and its output, and are then compared with Val.
        If YomikomiChk > 2 Then

            If Data1(1) = "" Then
                If Text作成年月日.Text = "" Then
                    Text作成年月日.Text = TodayOboe
                End If
            Else
                If Text作成年月日.Text = "" Then
                    Text作成年月日.Text = Data1(1)
                Else
                    年月日HenkanMoji = Text作成年月日.Text
                    年月日Henkan()
                    SakuseiHi = 年月日HenkanMoji
                    年月日HenkanMoji = Data1(1)
                    年月日Henkan()
                    SakuseiHiChk = 年月日HenkanMoji
                    If Val(SakuseiHi) < Val(SakuseiHiChk) Then
                        Text作成年月日.Text = Data1(1)
                    End If

                End If

            End If

        Else
            ' Otherwise the file's date replaces the field, falling back to TodayOboe when the
            ' file has no date.
            If Data1(1) = "" Then
                Text作成年月日.Text = TodayOboe
            Else
                Text作成年月日.Text = Data1(1)
            End If


        End If


        ' Record gyo, field Retu sits at index gyo * 20 + Retu + 10. Each record has a 20-slot
        ' stride but only 16 slots are used. For example, record 2, field 3 is at index 53, and
        ' the last slot read, record 150 field 15, is at 3025. Empty values are stored as a single
        ' space.
        For gyo = 0 To 150
            For Retu = 0 To 15
                If Data1(((gyo) * 20) + Retu + 10) = "" Then
                    HoWorkData(gyo, Retu) = " "
                Else
                    HoWorkData(gyo, Retu) = Data1(((gyo) * 20) + Retu + 10)
                End If
            Next
        Next

        ' With YomikomiChk = 4, the file's rows are numbered from 1. After a completed For loop,
        ' gyo equals HoWorkDataCount, so datacount becomes the count. With 3 records, datacount is
        ' 3 and the WorkHoWorkData rows below are numbered from 4.
        If (YomikomiChk = 4) Then
            For gyo = 0 To HoWorkDataCount - 1
                DataGrid報告閲覧.Rows.Add(gyo + 1, HoWorkData(gyo, 0), HoWorkData(gyo, 1), HoWorkData(gyo, 2), HoWorkData(gyo, 3), HoWorkData(gyo, 4), HoWorkData(gyo, 5), HoWorkData(gyo, 6), HoWorkData(gyo, 7), HoWorkData(gyo, 8), HoWorkData(gyo, 9), HoWorkData(gyo, 10), HoWorkData(gyo, 11), HoWorkData(gyo, 12), HoWorkData(gyo, 13), HoWorkData(gyo, 14), HoWorkData(gyo, 15))
            Next
            datacount = gyo
        Else

            ' In any other mode, the loaded rows are appended after the existing grid rows and
            ' numbered on from them. With 5 rows already present, the first new row gets number 6.
            datacount = DataGrid報告閲覧.Rows.Count

            For gyo = 0 To HoWorkDataCount - 1
                DataGrid報告閲覧.Rows.Add(datacount + gyo + 1, HoWorkData(gyo, 0), HoWorkData(gyo, 1), HoWorkData(gyo, 2), HoWorkData(gyo, 3), HoWorkData(gyo, 4), HoWorkData(gyo, 5), HoWorkData(gyo, 6), HoWorkData(gyo, 7), HoWorkData(gyo, 8), HoWorkData(gyo, 9), HoWorkData(gyo, 10), HoWorkData(gyo, 11), HoWorkData(gyo, 12), HoWorkData(gyo, 13), HoWorkData(gyo, 14), HoWorkData(gyo, 15))
            Next

        End If

        If (YomikomiChk = 4) Then

            For gyo = 0 To WorkHoWorkDataCount - 1
                DataGrid報告閲覧.Rows.Add(datacount + gyo + 1, WorkHoWorkData(gyo, 0), WorkHoWorkData(gyo, 1), WorkHoWorkData(gyo, 2), WorkHoWorkData(gyo, 3), WorkHoWorkData(gyo, 4), WorkHoWorkData(gyo, 5), WorkHoWorkData(gyo, 6), WorkHoWorkData(gyo, 7), WorkHoWorkData(gyo, 8), WorkHoWorkData(gyo, 9), WorkHoWorkData(gyo, 10), WorkHoWorkData(gyo, 11), WorkHoWorkData(gyo, 12), WorkHoWorkData(gyo, 13), WorkHoWorkData(gyo, 14), WorkHoWorkData(gyo, 15))
            Next

        End If


        ' Runs after the grid is filled on both the normal and the fallback path, and this first
        ' path returns just after it so it does not fall into the TextRead block.
        Call 変更欄書込()
        Exit Sub


' The fallback closes handle 1 first, because the error may have occurred while the file was still
' open.
TextRead:
        'ファイルCLOSE
        FileClose(1)

        Cursor.Current = Cursors.Default

        'ファイルOPEN
        FileOpen(1, ParFolder, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)

        'レコード読み込み
        FileGet(1, Data2)

        'ファイルCLOSE
        FileClose(1)

        HoWorkDataCount = Val(Data2(0))

        If YomikomiChk > 2 Then

            If Data2(1) = "" Then
                If Text作成年月日.Text = "" Then
                    Text作成年月日.Text = TodayOboe
                End If
            Else
                If Text作成年月日.Text = "" Then
                    Text作成年月日.Text = Data2(1)
                Else
                    年月日HenkanMoji = Text作成年月日.Text
                    年月日Henkan()
                    SakuseiHi = 年月日HenkanMoji
                    年月日HenkanMoji = Data2(1)
                    年月日Henkan()
                    SakuseiHiChk = 年月日HenkanMoji
                    If Val(SakuseiHi) < Val(SakuseiHiChk) Then
                        Text作成年月日.Text = Data2(1)
                    End If
                End If

            End If

        Else
            If Data2(1) = "" Then
                Text作成年月日.Text = TodayOboe
            Else
                Text作成年月日.Text = Data2(1)
            End If


        End If

        ' The smaller array only holds records 0 to 100. The last index read is 100 * 20 + 15 + 10
        ' = 2025, which stays inside Data2(3000).
        For gyo = 0 To 100
            For Retu = 0 To 15
                If Data2(((gyo) * 20) + Retu + 10) = "" Then
                    HoWorkData(gyo, Retu) = " "
                Else
                    HoWorkData(gyo, Retu) = Data2(((gyo) * 20) + Retu + 10)
                End If
            Next
        Next

        If (YomikomiChk = 4) Then
            For gyo = 0 To HoWorkDataCount - 1
                DataGrid報告閲覧.Rows.Add(gyo + 1, HoWorkData(gyo, 0), HoWorkData(gyo, 1), HoWorkData(gyo, 2), HoWorkData(gyo, 3), HoWorkData(gyo, 4), HoWorkData(gyo, 5), HoWorkData(gyo, 6), HoWorkData(gyo, 7), HoWorkData(gyo, 8), HoWorkData(gyo, 9), HoWorkData(gyo, 10), HoWorkData(gyo, 11), HoWorkData(gyo, 12), HoWorkData(gyo, 13), HoWorkData(gyo, 14), HoWorkData(gyo, 15))
            Next
            datacount = gyo
        Else

            datacount = DataGrid報告閲覧.Rows.Count

            For gyo = 0 To HoWorkDataCount - 1
                DataGrid報告閲覧.Rows.Add(datacount + gyo + 1, HoWorkData(gyo, 0), HoWorkData(gyo, 1), HoWorkData(gyo, 2), HoWorkData(gyo, 3), HoWorkData(gyo, 4), HoWorkData(gyo, 5), HoWorkData(gyo, 6), HoWorkData(gyo, 7), HoWorkData(gyo, 8), HoWorkData(gyo, 9), HoWorkData(gyo, 10), HoWorkData(gyo, 11), HoWorkData(gyo, 12), HoWorkData(gyo, 13), HoWorkData(gyo, 14), HoWorkData(gyo, 15))
            Next

        End If

        If (YomikomiChk = 4) Then
            For gyo = 0 To WorkHoWorkDataCount - 1
                DataGrid報告閲覧.Rows.Add(datacount + gyo + 1, WorkHoWorkData(gyo, 0), WorkHoWorkData(gyo, 1), WorkHoWorkData(gyo, 2), WorkHoWorkData(gyo, 3), WorkHoWorkData(gyo, 4), WorkHoWorkData(gyo, 5), WorkHoWorkData(gyo, 6), WorkHoWorkData(gyo, 7), WorkHoWorkData(gyo, 8), WorkHoWorkData(gyo, 9), WorkHoWorkData(gyo, 10), WorkHoWorkData(gyo, 11), WorkHoWorkData(gyo, 12), WorkHoWorkData(gyo, 13), WorkHoWorkData(gyo, 14), WorkHoWorkData(gyo, 15))
            Next

        End If


        Call 変更欄書込()

    End Sub

    '***********************************************************************************
    '       ファイル書き込み報告閲覧
    '***********************************************************************************

    Private Sub savefileALL()
        Dim Retu As Integer
        Dim gyo As Integer
        Dim ParFolder As String
        Dim DamFolder As String
        Dim PathMoji As String
        Dim Datadam() As String
        ' The save buffer uses the same layout data_read expects: count at 0, creation date at 1,
        ' and record gyo, field Retu at gyo * 20 + Retu + 10.
        ReDim Datadam(3500)

        '“砂時計”の表示
        Cursor.Current = Cursors.WaitCursor

        'ワーク変数の初期化
        For gyo = 0 To 3500
            Datadam(gyo) = ""
        Next gyo

        Datadam(0) = HoWorkDataCount
        Datadam(1) = Text作成年月日.Text

        'レコード書き込み
        For gyo = 0 To 150
            For Retu = 0 To 15
                Datadam(((gyo) * 20) + Retu + 10) = HoWorkData(gyo, Retu)
            Next
        Next

        ParFolder = KihonFolder & "\" & FileName

        ParFolder = ""

        '標準ファイル以外
        If (FileChk = 2) Then
            ' FileChk = 2 takes the path from the save dialog and also updates HoEtuDRIVE and
            ' FileName, which later FileChk = 1 saves reuse.
            ParFolder = SaveFileDialog1.FileName

            HoEtuDRIVE = ""

            PathMoji = SaveFileDialog1.FileName

            ' This splits the chosen path into its folder and file name. For example, C:\a\b.dat
            ' gives HoEtuDRIVE C:\a and FileName b.dat, once the trailing separator ("\" or "/") is
            ' removed below.
            ' Mono の場合、フォルダ部分に \ と / が混ざることがあるので / にそろえる
            If InStr(PathMoji, "/") > 0 Then PathMoji = Replace(PathMoji, "\", "/")
            ' The separator is "/" when the path contains any slash, and "\" otherwise.
            Dim Sep As String = If(InStr(PathMoji, "/") > 0, "/", "\")
            ' Each pass moves one folder segment, together with its separator, from PathMoji to
            ' HoEtuDRIVE. Len(PathMoji) is an upper bound on how many segments there can be.
            For Retu = 0 To Len(PathMoji)
                If (InStr(PathMoji, Sep)) > 0 Then
                    HoEtuDRIVE = HoEtuDRIVE + Microsoft.VisualBasic.Left(PathMoji, InStr(PathMoji, Sep))
                    PathMoji = Mid(PathMoji, InStr(PathMoji, Sep) + 1)
                Else
                    Exit For
                End If
            Next Retu

            ' Drops the trailing separator that the last moved segment left on HoEtuDRIVE.
            HoEtuDRIVE = Microsoft.VisualBasic.Left(HoEtuDRIVE, Len(HoEtuDRIVE) - 1)

            FileName = PathMoji


            '標準ファイル
        ElseIf (FileChk = 1) Then
            ' FileChk = 1 rebuilds the target path from the folder and file name kept from an
            ' earlier save.
            ParFolder = HoEtuDRIVE & "\" & FileName

        End If

        'ファイルチェック用
        Dim SerchFl As String
        Dim TempFld As String
        SerchFl = ""
        TempFld = ""

        'ファイル存在チェック
        SerchFl = Dir(ParFolder)
        ' Any existing target file is deleted first, so the new content does not overlay a longer
        ' old file.
        If SerchFl <> "" Then
            Kill(ParFolder)
        End If

        TempFld = Environment.GetFolderPath(Environment.SpecialFolder.Templates)

        ' When the Templates special folder exists, the file is first written there under the same
        ' name, then copied to the target and the temporary copy deleted. Otherwise it is written
        ' directly.
        If System.IO.Directory.Exists(TempFld) = True Then
            'フォルダがある場合
            TempFld = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & FileName
            FileOpen(1, TempFld, OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
            FilePut(1, Datadam)
            FileClose(1)

            '第１引数・・・コピー元

            '第２引数・・・コピー先
            FileCopy(TempFld, ParFolder)
            Kill(TempFld)
        Else
            'フォルダがない場合
            FileOpen(1, ParFolder, OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
            FilePut(1, Datadam)
            FileClose(1)
        End If

        ' Stores the folder in the settings array so that later saves can use it.
        KankyoSettei(13) = HoEtuDRIVE

    End Sub

    Private Sub 報告閲覧read()
        On Error GoTo TextRead
        ' The four FileGet calls read one after another from the file's current position, so their
        ' order must match the order in which the arrays were written.
        FileOpen(1, KihonFolder & "\" & "報告閲覧.dat", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)

        '名称を読み込む
        FileGet(1, MeisyoData)
        '業務の種類を読み込む
        FileGet(1, GyomuData)
        '工事種別を読み込む
        FileGet(1, JujiData)
        '業務委託先を読み込む
        FileGet(1, GyomuItakuData)

        FileClose(1)

        Exit Sub

' On any error, the file is read again with only the first three arrays, and GyomuItakuData keeps
' whatever it held before.
TextRead:

        FileClose(1)

        FileOpen(1, KihonFolder & "\" & "報告閲覧.dat", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)

        '名称を読み込む
        FileGet(1, MeisyoData)
        '業務の種類を読み込む
        FileGet(1, GyomuData)
        '工事種別を読み込む
        FileGet(1, JujiData)
        FileClose(1)

    End Sub


End Class
