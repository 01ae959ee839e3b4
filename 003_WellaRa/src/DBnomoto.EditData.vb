' Handles the edit panel of the DBnomoto form. Clicking a list row stores its text in strFileName,
' and the load and delete buttons then act on that file in the DATADRIVE folder. Loading keeps the
' current WorkDbData values in DfDbData, reads the file's binary contents into WorkDbData and
' copies them to ReadDbData, using elements 1 to 88. Closing the panel, by loading or by going
' back, re-enables the base panel and menus. The address print item writes three text box values
' to a work file and starts ValraLin.exe.
Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    Private Sub Button編集読込_Click(sender As Object, e As EventArgs) Handles Button編集読込.Click

        Dim strTopDir As String     'ファイル名
        Dim dir_result As String    'ディレクトリファイル名

        Dim n As Integer

        ' strFileName is only set by clicking a list row, so it stays empty until one is picked.
        If strFileName = "" Then
            MessageBox.Show("読込むファイルが、選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' Button2 (No) is the default, so pressing Enter cancels the load.
        If MessageBox.Show("編集ＤＡＴＡを読み込みます。" & vbCr & vbCr &
                           "再度、読込ＤＡＴＡの工事名と、" & vbCr &
                           "現在の工事名が同じであるかどうか、" & vbCr &
                           "確認してください。" & vbCr & vbCr &
                           "よろしいですか？", "確認",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        strTopDir = DATADRIVE & "\" & strFileName

        ' Dir returns an empty string when no normal file matches. A missing file skips the load,
        ' but the panel still closes below.
        dir_result = Dir(strTopDir, FileAttribute.Normal)
        If Not dir_result = "" Then

            ＤＢ変更()

            ' The current values are saved before FileGet overwrites WorkDbData. Only indexes 1 to
            ' 88 are copied.
            For n = 1 To 88
                DfDbData(n) = WorkDbData(n)
            Next n


            ' Finally closes file number 1 even if the read throws, so the number is free for the
            ' next FileOpen.
            FileOpen(1, strTopDir, OpenMode.Binary, OpenAccess.Read)
            Try
                ' FileGet fills the whole array from the start of the file, so the file's layout
                ' must match WorkDbData.
                FileGet(1, WorkDbData)
            Finally
                FileClose(1)
            End Try

            For n = 1 To 88
                ReadDbData(n) = WorkDbData(n)
            Next n

            ＤＢ読込2()

        End If

        変更値ToolStripMenuItem.Checked = True
        デフォルトToolStripMenuItem.Checked = False
        ' This runs whether or not a file was read. Unlike the back button, it leaves the edit
        ' menu visible.
        Panel編集.Visible = False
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
        編集ToolStripMenuItem.Visible = True


    End Sub

    Private Sub Button編集削除_Click(sender As Object, e As EventArgs) Handles Button編集削除.Click

        Dim strTopDir As String     'ファイル名
        Dim dir_result As String    'ディレクトリファイル名

        strTopDir = DATADRIVE & "\" & strFileName

        dir_result = Dir(strTopDir, FileAttribute.Normal)
        ' The path is built even when strFileName is empty, so both tests are needed before Kill.
        If Not strFileName = "" AndAlso Not dir_result = "" Then
            If MessageBox.Show(strFileName & "　を削除します。" & vbCr & vbCr &
                               "よろしいですか？", "確認",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Kill(strTopDir)
            End If
        End If

        ' This runs even when the user declined or the file was missing.
        hensyu_reflesh()

    End Sub

    Private Sub Button編集戻る_Click(sender As Object, e As EventArgs) Handles Button編集戻る.Click

        hsd_chk()

        ' This is the same restore as after loading, except the edit menu is hidden.
        Panel編集.Visible = False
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
        編集ToolStripMenuItem.Visible = False

    End Sub

    Private Sub ListView編集_Click(sender As Object, e As EventArgs) Handles ListView編集.Click

        Dim intSelectedItem As Integer
        Dim i As Integer

        '選択された項目の数が 1 と等しい時
        If ListView編集.SelectedItems.Count = 1 Then
            ' The count is checked to be 1, so this is 0 and the loop runs once, taking item 0.
            ' Any other selection leaves strFileName unchanged.
            intSelectedItem = ListView編集.SelectedItems.Count - 1
            'ListView.SelectedItemsでイテレータを取得
            For i = 0 To intSelectedItem
                'i 番目の選択された項目を取得
                strFileName = ListView編集.SelectedItems(i).Text

                Exit For
            Next
        End If

    End Sub

    Private Sub 宛名印刷ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 宛名印刷ToolStripMenuItem.Click


        'ファイルが存在するか判定
        If Dir(Application.StartupPath & "\" & "ValraLin.exe", FileAttribute.Normal) = "" Then
            MessageBox.Show("宛名印刷（ValraLin.exe）が、" & vbCr &
                            "フォルダの中にありません。" & vbCr & vbCr &
                            "作業を中止します。", "エラー",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("「宛名印刷」を起動します。" & vbCr & vbCr &
                           "よろしいですか？", "確認",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' TempPath is joined with no separator, so it must end with one. Output mode replaces any
        ' earlier work file.
        FileOpen(1, TempPath & "ValraLinWork.DAT", OpenMode.Output)

        ' One value per line, in the order postal code, address, name.
        PrintLine(1, Text建築主郵番.Text)
        PrintLine(1, Text建築主住所.Text)
        PrintLine(1, Text建築主氏名.Text)

        ' The work file is closed before ValraLin.exe starts, so its contents are fully written
        ' when the program reads them.
        FileClose(1)
        'ValraLin.exeプロセスを起動
        objProcess.StartInfo.FileName = IO.Path.Combine(Application.StartupPath, "ValraLin.exe")
        objProcess.Start()

    End Sub

End Class
