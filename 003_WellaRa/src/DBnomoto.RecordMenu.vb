' Holds the record-menu logic of the DBnomoto form: deleting a record of the 業務記録 table in
' 業務記録3.mdb under DATADRIVE, moving between records, handling edit-data files with the .hsd
' extension, and working out area totals and ratios from the form's text boxes. Record position is
' kept in the shared field bMark. Each navigation handler first checks for unsaved changes through
' ＤＢ変更チェック, then reads every 設計INDEX in ascending order, sets bMark, and finally calls ＤＢ読込 to
' load that record. Deletion uses the shared SekkeiNo pair to renumber the remaining indexes
' through ＤＢ設計ＩＮＤＥＸ. The .hsd files pass through the shared WorkDbData buffer: 保存 writes it after
' ＤＢ変更, and hensyu_reflesh reads it back to fill the list.
Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

#Region " 全般 '-------------------------------------------------------------------- "

#End Region


#Region " ＤＢ削除 "
    Private Sub ＤＢ削除()

        Dim pDbCon As OleDb.OleDbConnection
        Dim pDbDataAdapter As OleDb.OleDbDataAdapter
        Dim pDbDataTable As DataTable

        Dim pDbCon1 As OleDb.OleDbConnection
        Dim pDbDataAdapter1 As OleDb.OleDbDataAdapter
        Dim pDbDataTable1 As DataTable

        Dim Count As Integer

        Dim wk_sekkeiINDEX As Integer

        ' Val reads leading digits only, so a blank or non-numeric box gives 0, and the DELETE
        ' then matches only rows whose index is 0.
        wk_sekkeiINDEX = Val(Text設計INDEX.Text)

        '■ＤＡＴＡ削除処理

        pDbCon = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        ' The index is concatenated into the SQL as a number, and every row carrying it is
        ' removed, not just one.
        Dim pCmdDelete As OleDb.OleDbCommand = pDbCon.CreateCommand
        pCmdDelete.CommandText = "DELETE FROM 業務記録 WHERE 設計INDEX = " & wk_sekkeiINDEX
        pDbCon.Open()
        pCmdDelete.ExecuteNonQuery()
        pDbCon.Close()
        pCmdDelete.Dispose()

        '■設計ＩＮＤＥＸリストの作成

        Dim wkCmd As OleDb.OleDbCommand = pDbCon.CreateCommand
        ' The connection was closed after the delete; Fill opens and closes a closed connection by
        ' itself, so no explicit Open is needed for these SELECTs.
        pDbDataAdapter = New OleDb.OleDbDataAdapter(wkCmd)
        pDbDataTable = New DataTable
        wkCmd.CommandText = "SELECT 設計INDEX FROM 業務記録 ORDER BY 設計INDEX ASC" '変更（ASC）
        pDbDataAdapter.Fill(pDbDataTable)
        ' The grid stays bound after the table is disposed, and the renumbering below reads its
        ' index values from the grid cells.
        DataGrid設計.DataSource = pDbDataTable
        pDbDataTable.Dispose()
        pDbDataAdapter.Dispose()
        wkCmd.Dispose()

        '■設計ＩＮＤＥＸを作り直し

        If DataGrid設計.Rows.Count > 0 Then

            ' Renumbers the indexes so they run 1, 2, 3… without gaps; the last grid row is not
            ' read. Example: after deleting 3 from 1–5 the grid holds 1,2,4,5, so row 2 moves 4→3
            ' and row 3 moves 5→4. Walking in ascending order keeps each target number free,
            ' because later rows hold larger values.
            For Count = 0 To DataGrid設計.Rows.Count - 2

                SekkeiNo(0) = Count + 1
                SekkeiNo(1) = Val(DataGrid設計.Rows(Count).Cells(0).Value.ToString)
                ' Only rows whose value differs from their position issue an UPDATE; ＤＢ設計ＩＮＤＥＸ
                ' reads both SekkeiNo slots, so they must be set first.
                If SekkeiNo(0) <> SekkeiNo(1) Then
                    ＤＢ設計ＩＮＤＥＸ()
                End If

            Next Count

        End If

        '■設計ＩＮＤＥＸ削除後の読込み

        Dim wkCmd1 As OleDb.OleDbCommand = pDbCon.CreateCommand
        pDbDataAdapter1 = New OleDb.OleDbDataAdapter(wkCmd1)
        pDbDataTable1 = New DataTable
        wkCmd1.CommandText = "SELECT 設計INDEX FROM 業務記録 ORDER BY 設計INDEX ASC" '変更（ASC）
        pDbDataAdapter1.Fill(pDbDataTable1)

        ' With no records left, the cursor resets to 0 and the form goes back to initial input
        ' instead of loading.
        If pDbDataTable1.Rows.Count = 0 Then

            bMark = 0
            Call 初期入力()
            pDbDataTable1.Dispose()
            pDbDataAdapter1.Dispose()
            wkCmd1.Dispose()
            pDbCon.Dispose()

        Else

            ' Scans from the top for the largest index below the old bMark, which lands on the
            ' record before it. Example: bMark 3, indexes now 1–4 → 4 and 3 fail, 2 passes, so
            ' Count is 1.
            For Count = pDbDataTable1.Rows.Count - 1 To 0 Step -1
                If bMark > Val(pDbDataTable1.Rows(Count)("設計INDEX")) Then Exit For
            Next

            ' If no index is below bMark the loop ends at -1, so the first record is used instead.
            If Count < 0 Then Count = 0

            bMark = Val(pDbDataTable1.Rows(Count)("設計INDEX"))

            pDbDataTable1.Dispose()
            pDbDataAdapter1.Dispose()
            wkCmd1.Dispose()
            pDbCon.Dispose()

            Call ＤＢ読込()

        End If
    End Sub
#End Region

#Region " ＤＢ設計ＩＮＤＥＸ "
    ''' <summary>
    ''' Moves every row whose 設計INDEX equals SekkeiNo(1) to SekkeiNo(0), using its own connection
    ''' for each call.
    ''' </summary>
    Private Sub ＤＢ設計ＩＮＤＥＸ()

        Dim pDbCon As OleDb.OleDbConnection
        pDbCon = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")

        Dim pCmdUpdate As OleDb.OleDbCommand = pDbCon.CreateCommand
        pCmdUpdate.CommandText = "UPDATE 業務記録 SET 設計INDEX = " & SekkeiNo(0) & " WHERE 設計INDEX = " & SekkeiNo(1)

        pDbCon.Open()
        pCmdUpdate.ExecuteNonQuery()
        pDbCon.Close()

        pCmdUpdate.Dispose()
        pDbCon.Dispose()

    End Sub
#End Region

#Region " 前ToolStripMenuItem_Click "
    Private Sub 前ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 前ToolStripMenuItem.Click


        Dim pDbCon As OleDb.OleDbConnection

        Dim pDbDataAdapter As OleDb.OleDbDataAdapter
        Dim pDbDataTable As DataTable

        Dim Count As Integer = 0

        DataHenkouChk = False

        ' ＤＢ変更チェック sets DataHenkouChk when the form differs from the stored record; the prompt
        ' defaults to No, so Enter keeps the user on the current record.
        Call ＤＢ変更チェック()

        If DataHenkouChk = True Then
            If MessageBox.Show("DATAが変更されています。" & vbCr & vbCr & "移動しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        NenGaPiChk = False 'データの整合性チェック不要

        '■１つ前のレコードを取得

        pDbCon = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim wkCmd As OleDb.OleDbCommand = pDbCon.CreateCommand
        pDbDataAdapter = New OleDb.OleDbDataAdapter(wkCmd)
        pDbDataTable = New DataTable

        wkCmd.CommandText = "SELECT 設計INDEX FROM 業務記録 ORDER BY 設計INDEX ASC" '変更（ASC）
        pDbDataAdapter.Fill(pDbDataTable)

        If pDbDataTable.Rows.Count = 0 Then
            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()
            Exit Sub
        End If

        ' When bMark is not in the list the loop ends with Count equal to Rows.Count, so the step
        ' below picks the last record.
        For Count = 0 To pDbDataTable.Rows.Count - 1

            If bMark = Val(pDbDataTable.Rows(Count)("設計INDEX")) Then
                Exit For
            End If

        Next Count

        ' Already on the first record: nothing earlier to move to.
        If Count = 0 Then
            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()
            Exit Sub
        End If

        ' Unless PassWord equals PassS & PassY & PassM, an index above 10 makes the target row 9,
        ' the tenth record. Example: bMark 15 → Count 10 → Rows(9).
        If PassWord <> PassS & PassY & PassM Then
            If bMark > 10 Then Count = 10
        End If

        bMark = Val(pDbDataTable.Rows(Count - 1)("設計INDEX"))

        pDbDataTable.Dispose()
        pDbDataAdapter.Dispose()
        wkCmd.Dispose()
        pDbCon.Dispose()

        Call ＤＢ読込()

    End Sub
#End Region

#Region " 最初ToolStripMenuItem_Click "
    Private Sub 最初ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最初ToolStripMenuItem.Click

        DataHenkouChk = False

        Call ＤＢ変更チェック()

        If DataHenkouChk = True Then
            If MessageBox.Show("DATAが変更されています。" & vbCr & vbCr & "移動しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        NenGaPiChk = False 'データの整合性チェック不要

        '■先頭のレコードを取得

        Dim pDbCon As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim pDbDataAdapter As OleDb.OleDbDataAdapter
        Dim pDbDataTable As DataTable

        Dim wkCmd As OleDb.OleDbCommand = pDbCon.CreateCommand
        pDbDataAdapter = New OleDb.OleDbDataAdapter(wkCmd)
        pDbDataTable = New DataTable
        wkCmd.CommandText = "SELECT 設計INDEX FROM 業務記録 ORDER BY 設計INDEX ASC" '変更（ASC）
        pDbDataAdapter.Fill(pDbDataTable)

        If pDbDataTable.Rows.Count = 0 Then
            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()
            Exit Sub
        End If

        If bMark = Val(pDbDataTable.Rows(0)("設計INDEX")) Then
            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()
            Exit Sub
        End If

        bMark = Val(pDbDataTable.Rows(0)("設計INDEX"))

        pDbDataTable.Dispose()
        pDbDataAdapter.Dispose()
        wkCmd.Dispose()
        pDbCon.Dispose()

        Call ＤＢ読込()

    End Sub
#End Region

#Region " 次ToolStripMenuItem_Click "
    Private Sub 次ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 次ToolStripMenuItem.Click

        Dim pDbCon As OleDb.OleDbConnection

        Dim pDbDataAdapter As OleDb.OleDbDataAdapter
        Dim pDbDataTable As DataTable

        Dim Count As Integer = 0

        DataHenkouChk = False

        Call ＤＢ変更チェック()

        If DataHenkouChk = True Then
            If MessageBox.Show("DATAが変更されています。" & vbCr & vbCr & "移動しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        NenGaPiChk = False 'データの整合性チェック不要

        '■１つ後のレコードを取得

        pDbCon = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim wkCmd As OleDb.OleDbCommand = pDbCon.CreateCommand
        pDbDataAdapter = New OleDb.OleDbDataAdapter(wkCmd)
        pDbDataTable = New DataTable
        wkCmd.CommandText = "SELECT 設計INDEX FROM 業務記録 ORDER BY 設計INDEX ASC" '変更（ASC）
        pDbDataAdapter.Fill(pDbDataTable)

        If pDbDataTable.Rows.Count = 0 Then
            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()
            Exit Sub
        End If

        For Count = 0 To pDbDataTable.Rows.Count - 1

            If bMark = Val(pDbDataTable.Rows(Count)("設計INDEX")) Then
                Exit For
            End If

        Next Count

        ' Already on the last record: nothing later to move to.
        If Count = pDbDataTable.Rows.Count - 1 Then
            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()
            Exit Sub
        End If


        If PassWord <> PassS & PassY & PassM Then
            ' Without the matching password, Count 8 makes the target Rows(9), the tenth record,
            ' whenever bMark is above 10.
            If bMark > 10 Then Count = 8
        End If

        bMark = Val(pDbDataTable.Rows(Count + 1)("設計INDEX"))

        pDbDataTable.Dispose()
        pDbDataAdapter.Dispose()
        wkCmd.Dispose()
        pDbCon.Dispose()

        Call ＤＢ読込()

    End Sub
#End Region

#Region " 最後ToolStripMenuItem_Click "
    Private Sub 最後ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最後ToolStripMenuItem.Click

        DataHenkouChk = False

        Call ＤＢ変更チェック()

        If DataHenkouChk = True Then
            If MessageBox.Show("DATAが変更されています。" & vbCr & vbCr & "移動しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        NenGaPiChk = False 'データの整合性チェック不要

        '■最後のレコードを取得

        Dim pDbCon As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim pDbDataAdapter As OleDb.OleDbDataAdapter
        Dim pDbDataTable As DataTable

        Dim wkCmd As OleDb.OleDbCommand = pDbCon.CreateCommand
        pDbDataAdapter = New OleDb.OleDbDataAdapter(wkCmd)
        pDbDataTable = New DataTable
        wkCmd.CommandText = "SELECT 設計INDEX FROM 業務記録 ORDER BY 設計INDEX ASC" '変更（ASC）
        pDbDataAdapter.Fill(pDbDataTable)

        If pDbDataTable.Rows.Count = 0 Then
            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()
            Exit Sub
        End If

        ' Without the matching password only the first ten records are reachable, so "last" means
        ' row 9, or the real last row when there are fewer than ten.
        If PassWord <> PassS & PassY & PassM Then '通常の呼び出し時

            Dim LastRow As Integer = 9
            If pDbDataTable.Rows.Count < 10 Then LastRow = pDbDataTable.Rows.Count - 1

            If bMark = Val(pDbDataTable.Rows(LastRow)("設計INDEX")) Then
                pDbDataTable.Dispose()
                pDbDataAdapter.Dispose()
                wkCmd.Dispose()
                pDbCon.Dispose()
                Exit Sub
            End If

            bMark = Val(pDbDataTable.Rows(LastRow)("設計INDEX"))

            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()

            Call ＤＢ読込()

        Else 'スーパー呼び出し時

            ' With the matching password the true last record is used.
            If bMark = Val(pDbDataTable.Rows(pDbDataTable.Rows.Count - 1)("設計INDEX")) Then
                pDbDataTable.Dispose()
                pDbDataAdapter.Dispose()
                wkCmd.Dispose()
                pDbCon.Dispose()
                Exit Sub
            End If

            bMark = Val(pDbDataTable.Rows(pDbDataTable.Rows.Count - 1)("設計INDEX"))

            pDbDataTable.Dispose()
            pDbDataAdapter.Dispose()
            wkCmd.Dispose()
            pDbCon.Dispose()

            Call ＤＢ読込()

        End If
    End Sub
#End Region

#Region " 業者検索_Click "
    ''' <summary>
    ''' Both buttons share this handler; Tag 1 takes the 設計元請 fields and sets Gyosya_chk True, Tag 2
    ''' takes the 工事施工 fields and sets it False. Any other Tag leaves the shared Gyosya fields as
    ''' they were.
    ''' </summary>
    Private Sub 業者検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button工事施工.Click, Button設計元請.Click
        Select Case sender.tag
            Case 1
                Gyosya_chk = True
                If Text設計元請名.Text = "" Then
                    Gyosya_Name = ""
                Else
                    Gyosya_Name = Trim(Text設計元請名.Text)
                End If

                If Text設計元請電話.Text = "" Then
                    Gyosya_TEL = ""
                Else
                    Gyosya_TEL = Trim(Text設計元請電話.Text)
                End If
            Case 2
                Gyosya_chk = False
                If Text工事施工名.Text = "" Then
                    Gyosya_Name = ""
                Else
                    Gyosya_Name = Trim(Text工事施工名.Text)
                End If

                If Text工事施工電話.Text = "" Then
                    Gyosya_TEL = ""
                Else
                    Gyosya_TEL = Trim(Text工事施工電話.Text)
                End If
        End Select
        ' This form is disabled and leaves the taskbar while DBgyosya is shown, so DBgyosya works
        ' with the shared Gyosya_Name and Gyosya_TEL set above.
        Me.Enabled = False
        Me.ShowInTaskbar = False
        Call DBgyosya.Show()
    End Sub
#End Region

#Region " 新確認申請DATA読込ToolStripMenuItem_Click "
    Private Sub 新確認申請DATA読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新確認申請DATA読込ToolStripMenuItem.Click

        ' XMLyomiCHK is set before XMLyomokomi opens, and this form is disabled and hidden from
        ' the taskbar the same way as for the contractor search.
        XMLyomiCHK = True
        Me.Enabled = False
        Me.ShowInTaskbar = False
        Call XMLyomokomi.Show()

    End Sub
#End Region

#Region " FD申請DATA読込ToolStripMenuItem_Click "
    Private Sub FD申請DATA読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FD申請DATA読込ToolStripMenuItem.Click
    End Sub
#End Region

#Region " 読込ToolStripMenuItem_Click "
    Private Sub 読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込ToolStripMenuItem.Click

        strFileName = "" 'ファイル名をゼロ
        ' Opens the edit panel and disables the base panel and main menus so no record moves
        ' happen while a file is being picked.
        Panel編集.Visible = True
        Panelベース.Enabled = False

        ファイルToolStripMenuItem.Enabled = False
        検索ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        最初ToolStripMenuItem.Enabled = False
        前ToolStripMenuItem.Enabled = False
        次ToolStripMenuItem.Enabled = False
        最後ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False

        Dim col_w As Integer

        ListView編集.Columns.Clear()
        ' Columns take 25%, 50% and 25% of the width, the last minus 3 pixels. Example: width 400
        ' → 100, 200, 97.
        col_w = Int(ListView編集.Width * 2.5 / 10)
        Call Me.ListView編集.Columns.Add(" File Name", col_w, HorizontalAlignment.Left)

        col_w = Int(ListView編集.Width * 5 / 10)
        Call ListView編集.Columns.Add(" Construction", col_w, HorizontalAlignment.Left)

        col_w = Int((ListView編集.Width * 2.5 / 10) - 3)
        Call ListView編集.Columns.Add(" Date & Time", col_w, HorizontalAlignment.Left)

        Call hensyu_reflesh()

    End Sub
#End Region

#Region " 保存ToolStripMenuItem_Click "
    Private Sub 保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem.Click

        '■予定dataの保存

        If MessageBox.Show("管理権のあるＰＣで、" & vbCr & "編集結果の読込可能ＤＡＴＡを作成します。" & vbCr & vbCr & _
                           "よろしいですか？", _
                           "編集ＤＡＴＡ保存", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If


        ＤＢ変更()

        ' The file name is the record index padded to eight digits. Example: index 42 →
        ' 00000042.hsd under DATADRIVE.
        Dim Fname As String = DATADRIVE & "\" & Format(Val(Text設計INDEX.Text), "00000000") & ".hsd"

        ' File number 1 is also used by hensyu_reflesh; the same WorkDbData variable is written
        ' here and read there, so both sides share one layout.
        FileOpen(1, Fname, OpenMode.Binary, OpenAccess.Write)
        FilePut(1, WorkDbData)
        FileClose(1)

        MessageBox.Show("編集ＤＡＴＡを保存しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
#End Region

#Region " 編集確認ToolStripMenuItem_Click "
    Private Sub 編集確認ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 編集確認ToolStripMenuItem.Click
        Call hsd_chk()
    End Sub
#End Region

#Region " 全削除ToolStripMenuItem_Click "
    Private Sub 全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全削除ToolStripMenuItem.Click

        If MessageBox.Show("編集DATAを、全て削除します。" & vbCr & vbCr & _
                            "よろしいですか？", _
                            "確認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        FileListBox1.Refresh()
        ' Items are read from FileListBox1 after its Path is set to DATADRIVE.
        FileListBox1.Path = DATADRIVE
        Label編集有.Visible = False
        M_Menu.Label編集有.Visible = False
        読込ToolStripMenuItem.Enabled = False
        全削除ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Visible = False

        If FileListBox1.Items.Count > 0 Then

            Dim wk_info As String
            Dim Filename As String
            Dim Counter As Integer

            For Counter = 1 To FileListBox1.Items.Count
                ' Any name whose last three characters are "hsd" counts; Dir$ confirms the file
                ' exists with Normal attributes before Kill removes it.
                If Strings.Right(FileListBox1.Items(Counter - 1).ToString, 3) = "hsd" Then
                    wk_info = DATADRIVE & "\" & FileListBox1.Items(Counter - 1).ToString
                    Filename = Dir$(wk_info, FileAttribute.Normal) ' file setting string
                    If Filename <> "" Then Kill(wk_info)
                End If
            Next Counter
        End If

    End Sub
#End Region

#Region " 各種サブルーチン hensyu_reflesh "
    ''' <summary>
    ''' Rebuilds the edit list: for each .hsd file in DATADRIVE it lists the file name, field 2 of
    ''' its stored WorkDbData and its timestamp.
    ''' </summary>
    Private Sub hensyu_reflesh()
        Dim wk_info As String
        Dim wk_datetime As String
        Dim strInfo(2) As String

        ListView編集.Items.Clear()

        FileListBox1.Refresh()
        FileListBox1.Path = DATADRIVE

        If FileListBox1.Items.Count = 0 Then
            Exit Sub
        End If

        For iT = 1 To FileListBox1.Items.Count

            '編集ＤＡＴＡを読み込みListViewへロードする
            If Strings.Right(FileListBox1.Items(iT - 1).ToString, 3) = "hsd" Then
                wk_info = FileListBox1.Items(iT - 1).ToString
                ' FileDateTime's date becomes a string here; a 10-character result has no time
                ' part, so midnight is appended.
                wk_datetime = FileDateTime(DATADRIVE & "\" & FileListBox1.Items(iT - 1).ToString)
                If (Strings.Len(Trim(wk_datetime)) = 10) Then
                    wk_datetime &= " 00:00:00"
                ElseIf Strings.Len(wk_datetime) = 18 Then
                    ' An 18-character result has a one-digit hour; the part from character 12 on
                    ' follows the space, and a 0 is put in front. Example: "<10-char date>
                    ' 9:05:07" becomes "<10-char date> 09:05:07".
                    wk_datetime = Strings.Left(wk_datetime, 10) & " 0" & Strings.Mid(wk_datetime, 12)
                End If


                Dim hsdFname As String = DATADRIVE & "\" & FileListBox1.Items(iT - 1).ToString

                ' Reading each file overwrites the shared WorkDbData buffer, so after the loop it
                ' holds the last file read.
                FileOpen(1, hsdFname, OpenMode.Binary, OpenAccess.Read)
                FileGet(1, WorkDbData)
                FileClose(1)
                ' Field 2 of the stored data fills the " Construction" column.
                strInfo(0) = WorkDbData(2)

                ' iT counts every file in the folder, only .hsd files are listed: add to the row just listed.
                With ListView編集.Items.Add(wk_info)
                    .SubItems.Add(strInfo(0))
                    .SubItems.Add(wk_datetime)
                End With

            End If

        Next iT

    End Sub

#End Region

#Region " 業務記録のバックアップToolStripMenuItem_Click "
    Private Sub 業務記録のバックアップToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 業務記録のバックアップToolStripMenuItem.Click
    End Sub
#End Region

#Region " 業務記録BackDataからコピーToolStripMenuItem_Click "
    Private Sub 業務記録BackDataからコピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 業務記録BackDataからコピーToolStripMenuItem.Click
    End Sub
#End Region

#Region " 各種サブルーチン K_keisan "
    ''' <summary>
    ''' Works out the building total and coverage ratio from the application area, the other area
    ''' and the site area.
    ''' </summary>
    Private Sub K_keisan()
        Dim Work() As String
        Dim niGaMen As Integer
        Dim n As Integer
        Dim Nnijiyou As String

        Dim wk_kei(2) As String
        ReDim Work(3)

        wk_kei(0) = Text建申請面積.Text
        wk_kei(1) = Text建申請以外.Text
        wk_kei(2) = Text敷地面積.Text

        Work(0) = ""
        Work(1) = ""
        Work(2) = ""
        Work(3) = ""

        ' Commas are removed before Val because Val stops at the first comma. Example: "1,234.50"
        ' would read as 1.
        For n = 0 To 2
            For niGaMen = 1 To Len(wk_kei(n))
                Nnijiyou = Mid(wk_kei(n), niGaMen, 1)
                If Nnijiyou <> "," Then
                    Work(n) = Work(n) & Nnijiyou
                End If
            Next niGaMen
        Next n

        ' Work(3) is a String holding the sum, so it is converted again for the zero test and the
        ' formatting.
        Work(3) = Val(Work(0)) + Val(Work(1))

        If Work(3) = 0 Then
            Text建合計面積.Text = ""
        Else
            Text建合計面積.Text = Format(Val(Work(3)), "#,###,##0.00")
        End If

        If Val(Work(2)) > 0 And Val(Work(3)) > 0 Then
            ' Total ÷ site as a percent with two decimals, rounded up by adding 0.99 hundredths.
            ' Example: 100 ÷ 300 → 3333.33 + 0.99 → 3334 → 33.34; 65.5 ÷ 200 → 3275.99 → 3275 →
            ' 32.75.
            Text建ぺい率.Text = Format(Int(((Val(Work(3)) * 10000 / Val(Work(2))) + 0.99)) / 100, "0.00")
        ElseIf Val(Work(2)) = 0 Or Val(Work(3)) = 0 Then
            Text建ぺい率.Text = ""
        End If

    End Sub
#End Region

#Region " 各種サブルーチン N_keisan "
    ''' <summary>
    ''' Same steps as K_keisan but for the floor areas, giving the floor total and 容積率 with the same
    ''' round-up rule.
    ''' </summary>
    Private Sub N_keisan()
        Dim Work() As String
        Dim niGaMen As Integer
        Dim n As Integer
        Dim Nnijiyou As String

        Dim wk_kei(2) As String
        ReDim Work(3)

        wk_kei(0) = Text延申請面積.Text
        wk_kei(1) = Text延申請以外.Text
        wk_kei(2) = Text敷地面積.Text

        Work(0) = ""
        Work(1) = ""
        Work(2) = ""
        Work(3) = ""

        For n = 0 To 2
            For niGaMen = 1 To Len(wk_kei(n))
                Nnijiyou = Mid(wk_kei(n), niGaMen, 1)
                If Nnijiyou <> "," Then
                    Work(n) = Work(n) & Nnijiyou
                End If
            Next niGaMen
        Next n

        Work(3) = Val(Work(0)) + Val(Work(1))

        If Work(3) = 0 Then
            Text延合計面積.Text = ""
        Else
            Text延合計面積.Text = Format(Val(Work(3)), "#,###,##0.00")
        End If


        If Val(Work(2)) > 0 And Val(Work(3)) > 0 Then
            Text容積率.Text = Format(Int(((Val(Work(3)) * 10000 / Val(Work(2))) + 0.99)) / 100, "0.00")
        ElseIf Val(Work(2)) = 0 Or Val(Work(3)) = 0 Then
            Text容積率.Text = ""
        End If

    End Sub
#End Region

#Region " 各種サブルーチン Suuji_Henko "
    ''' <summary>
    ''' Removes commas from the shared SuujiHenko in place. Example: "1,234.5" → "1234.5".
    ''' </summary>
    Private Sub Suuji_Henko()
        Dim temp1, temp2 As String
        Dim iT As Integer

        temp1 = SuujiHenko
        SuujiHenko = ""

        For iT = 1 To Len(temp1)
            temp2 = Mid(temp1, iT, 1)
            If temp2 = "," Then
            Else
                SuujiHenko = SuujiHenko & temp2
            End If
        Next
    End Sub
#End Region

#Region " 各種サブルーチン hsd_chk "
    ''' <summary>
    ''' Everything is hidden and disabled first, and only the first name ending in "hsd" turns the
    ''' marks and menu items back on. The result shows whether any edit file exists; the 編集 menu is
    ''' not touched here.
    ''' </summary>
    Private Sub hsd_chk()
        Dim iT As Integer

        FileListBox1.Refresh()
        FileListBox1.Path = DATADRIVE
        Label編集有.Visible = False
        M_Menu.Label編集有.Visible = False
        読込ToolStripMenuItem.Enabled = False
        全削除ToolStripMenuItem.Enabled = False

        If FileListBox1.Items.Count > 0 Then
            For iT = 1 To FileListBox1.Items.Count
                If Strings.Right(FileListBox1.Items(iT - 1).ToString, 3) = "hsd" Then
                    Label編集有.Visible = True
                    M_Menu.Label編集有.Visible = True
                    読込ToolStripMenuItem.Enabled = True
                    全削除ToolStripMenuItem.Enabled = True
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

End Class
