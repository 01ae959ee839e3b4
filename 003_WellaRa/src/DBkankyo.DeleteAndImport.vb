' Handles this form's maintenance buttons: deleting the settings file, wiping every data file, and
' importing exported .tdb files into the Access databases under DATADRIVE. Both delete handlers
' work on KihonFolder and DATADRIVE. When they finish, they set KankyoDataChk to False and close
' the form. Import runs from the button handler through 読込操作, which picks a folder with
' OpenFileDialog1 and points FileListBox1 at its .tdb files. It then calls ＤＢインポート, which reads
' each recognised file record by record into WorkData and passes every record to the matching
' ＤＢn追加 routine. Those routines signal failure through the shared HenkanChk flag, and
' FileListBox1.Path is the only source of the import folder, so it must be set before ＤＢインポート
' runs.
Partial Class DBkankyo
    Inherits System.Windows.Forms.Form

    Private Sub Button環境削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button環境削除.Click

        ' Button2 makes No the default, so pressing Enter cancels the deletion.
        If MessageBox.Show("環境設定ファイル「ＤＢ環境設定.dat」を削除します。" & vbCr & vbCr & _
                           "尚、今まで保存しているDATAは削除しませんし、" & vbCr & _
                           "デフォルト以外のフォルダに保存されている場合、" & vbCr & _
                           "そのフォルダの位置はそのままです。" & vbCr & vbCr & _
                           "よろしいですか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Dir returns an empty string when the settings file is absent, so nothing is deleted, no
        ' message appears and the form stays open.
        If Dir(KihonFolder & "\ＤＢ環境設定.dat") <> "" Then
            Kill(KihonFolder & "\ＤＢ環境設定.dat")
            ' KankyoSettei(10) is compared with the default folder. A custom data location is
            ' written as one line to ZDriveWork.DAT under TempPath before the form closes.
            If KankyoSettei(10) <> KihonFolder Then
                'デフォルトフォルダ以外に、DATAがある場合
                FileOpen(1, TempPath & "ZDriveWork.DAT", OpenMode.Output)
                PrintLine(1, KankyoSettei(10))
                FileClose(1)
            End If
            MessageBox.Show("削除が完了しました。" & vbCr & vbCr & _
                            "建築士事務所ＤＢⅢを、直ちに終了して、" & vbCr & _
                            "再度起動してください。" & vbCr & _
                            "デフォルトの状態で起動します。" & vbCr & _
                            "今まで保存しているDATAは、削除していません。", "削除完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The flag is cleared only on the success path, just before the form closes.
            KankyoDataChk = False
            Me.Close()
        End If

    End Sub

    Private Sub 完全削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button完全削除.Click
        Dim fname As String 'dimしないと怒られる。

        ' Three confirmations must all be answered Yes, each defaulting to No, before any file is
        ' deleted.
        If MessageBox.Show("他のＰＣで、「建築事務所ＤＢⅢ」を起動している場合は、" & vbCr & _
                           "終了させてください。" & vbCr & vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If MessageBox.Show("環境設定ファイル「ＤＢ環境設定.dat」を削除、" & vbCr & _
                           "及びＤＢデータ全て削除します。" & vbCr & vbCr & _
                           "今まで保存しているDATAは、全て削除します。" & vbCr & _
                           "デフォルト以外のフォルダに保存されている場合" & vbCr & _
                           "でも、そのフォルダは残りますが、中の内容は全" & vbCr & _
                           "て無くなります。" & vbCr & vbCr & _
                           "「ＤＢⅢ」を試用していたが、正規版として" & vbCr & _
                           "本格使用する場合、以前のしがらみが完全に" & vbCr & _
                           "無くなります。" & vbCr & vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If MessageBox.Show("再度、確認します。" & vbCr & _
                           "大切なＤＢデータが、全て無くなります。" & vbCr & _
                           "当然、バックアップデータも同様です。" & vbCr & vbCr & _
                           "本当に、よろしいですか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        FileListBox1.Refresh()
        ' FileListBox1 serves here only as a file enumerator. With pattern *.* it lists every file
        ' directly in KihonFolder, so subfolders and the folder itself are left alone.
        FileListBox1.Path = KihonFolder
        FileListBox1.Pattern = "*.*"

        Dim item As Integer
        If FileListBox1.Items.Count > 0 Then
            ' Items.Count is read once when the loop starts, and each listed file name is joined
            ' to the folder path before it is killed.
            For item = 0 To FileListBox1.Items.Count - 1
                fname = FileListBox1.Items(item).ToString

                '取り消し線付きファイル対応
                If Strings.Right(fname, 3) = "$$$" Then
                    ' Files ending in $$$ have their attributes reset to Normal first, so any
                    ' read-only, hidden or system flag does not stop Kill from removing them.
                    SetAttr(KihonFolder & "\" & fname, FileAttribute.Normal)
                End If

                Kill(KihonFolder & "\" & fname)
            Next
        End If

        ' A separate data folder gets the same sweep. For example, with KihonFolder C:\A and
        ' DATADRIVE D:\B, both folders are emptied and when the two are equal only one pass runs.
        If KihonFolder <> DATADRIVE Then
            '別フォルダを指定している場合
            FileListBox1.Refresh()
            FileListBox1.Path = DATADRIVE
            FileListBox1.Pattern = "*.*"

            If FileListBox1.Items.Count > 0 Then
                For item = 0 To FileListBox1.Items.Count - 1
                    fname = FileListBox1.Items(item).ToString

                    '取り消し線付きファイル対応
                    If Strings.Right(fname, 3) = "$$$" Then
                        SetAttr(DATADRIVE & "\" & fname, FileAttribute.Normal)
                    End If

                    Kill(DATADRIVE & "\" & fname)
                Next
            End If
        End If

        MessageBox.Show("完全削除が完了しました。" & vbCr & vbCr & _
                        "建築士事務所ＤＢⅢを、直ちに終了して、" & vbCr & _
                        "再度起動してください。" & vbCr & _
                        "デフォルトの状態で起動します。" & vbCr & vbCr, "完全削除完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        KankyoDataChk = False
        Me.Close()

    End Sub

    Private Sub Button変換ＤＢ_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button変換ＤＢ.Click
        ' The tabs and the register and cancel buttons stay disabled while the dialog and the
        ' whole import run synchronously. They are re-enabled once 読込操作 returns, including when
        ' the user cancels.
        TabControl1.Enabled = False
        Button登録.Enabled = False
        Buttonキャンセル.Enabled = False
        MessageBox.Show("「業務記録２.tdb」を指定して、" & vbCr & _
                        "「開く」ボタンを押して下さい。" & vbCr & vbCr & _
                        "それ以外を指定して、" & vbCr & _
                        "「開く」ボタンを押しても、" & vbCr & _
                        "処理はされません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        読込操作()
        TabControl1.Enabled = True
        Button登録.Enabled = True
        Buttonキャンセル.Enabled = True
    End Sub

    Private Sub 読込操作()
        Dim ReturnVal As DialogResult
        Dim path As String = ""

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True

        path = KihonFolder

        ' The dialog starts in DATADRIVE when it is set. Otherwise it starts in KihonFolder if
        ' that folder exists, and falls back to My Documents if not.
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(path) = True Then
                OpenFileDialog1.InitialDirectory = path
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE
        End If

        OpenFileDialog1.Filter = "インポート用ファイル(*.tdb)|*.tdb"
        OpenFileDialog1.FileName = ""

        ReturnVal = OpenFileDialog1.ShowDialog()

        If ReturnVal = Windows.Forms.DialogResult.OK Then
            path = OpenFileDialog1.FileName
            ' InStr only checks that the exported main file name appears anywhere in the chosen
            ' path. After that, only the folder is kept, so choosing C:\X\業務記録２.tdb makes every
            ' .tdb in C:\X a candidate for import.
            If InStr(path, "業務記録２.tdb") > 0 Then
                path = System.IO.Path.GetDirectoryName(path)
            Else
                MessageBox.Show("これは、エクスポートファイルではありません。", "注意", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            FileListBox1.Refresh()
            FileListBox1.Path = path
            ' ＤＢインポート reads both the folder and the file list from FileListBox1, so Path and
            ' Pattern must be set before the call.
            FileListBox1.Pattern = "*.tdb"
            ＤＢインポート()
        End If

    End Sub

    Private Sub ＤＢインポート()
        Dim ZumenNum As Integer = 0
        Dim path As String
        Dim item As Integer
        Dim Henkan As String

        'On Errorの場合は、想定外の変換エラーとして、各自の変数を使用しているため、ここ内に記述

        On Error GoTo Error1  '書込(on Error文で定義しないと、かなり酷いことになる)

        ' The connection opens 業務記録3.mdb in DATADRIVE only to see whether the 業務記録 table already
        ' holds rows. That row count decides whether to ask about initialising or appending.
        Dim myADOCn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim myADOCmd As System.Data.OleDb.OleDbCommand = myADOCn.CreateCommand()
        Dim myADODAdapter As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(myADOCmd)
        Dim myTable As New DataTable

        myADOCmd.CommandText = "SELECT * FROM 業務記録"

        'テーブル内容を取得
        myADODAdapter.Fill(myTable)

        If myTable.Rows.Count > 0 Then
            ' Yes replaces both databases (the daily-report one only when it exists) with the blank
            ' DF templates from the program folder. No
            ' leads to a second prompt, where Yes appends to the current data and No exits without
            ' changes.
            If MessageBox.Show("現在使用しているデータベースを初期化して、" & vbCr & _
                               "インポートします。" & vbCr & vbCr & _
                               "よろしいですか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                'YesNoの時は、Noの方がDefaultであるが、ここは変えて良し
                ' The templates are checked before anything is deleted: without one, the data stays.
                If Dir(Application.StartupPath & "\業務記録3DF.mdb") = "" OrElse Dir(Application.StartupPath & "\業務日報ＤＢ3DF.mdb") = "" Then GoTo Err
                ' The live database is deleted and replaced by a copy of the blank template from
                ' the program folder.
                Kill(DATADRIVE & "\業務記録3.mdb")
                System.IO.File.Copy(Application.StartupPath & "\業務記録3DF.mdb", DATADRIVE & "\業務記録3.mdb")
                ' The daily-report database is replaced only if the user already has one, so users
                ' without it do not gain one here.
                If Dir(DATADRIVE & "\業務日報ＤＢ3.mdb") <> "" Then
                    Kill(DATADRIVE & "\業務日報ＤＢ3.mdb")
                    System.IO.File.Copy(Application.StartupPath & "\業務日報ＤＢ3DF.mdb", DATADRIVE & "\業務日報ＤＢ3.mdb")
                End If
            ElseIf MessageBox.Show("現在使用しているデータベースに追加して、" & vbCr & _
                                   "インポートします。" & vbCr & vbCr & _
                                   "よろしいですか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                'YesNoの時は、Noの方がDefaultであるが、ここは変えて良し
                MessageBox.Show("何も行わず、終了します。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            ' With an empty 業務記録 table there is nothing to overwrite, so a single confirmation
            ' defaulting to No is enough.
            If MessageBox.Show("DATAをインポートします。" & vbCr & vbCr & _
                               "よろしいですか？", "インポート確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        myTable.Dispose()
        myADODAdapter.Dispose()
        myADOCn.Dispose()

        Cursor.Current = Cursors.WaitCursor

        ' A trailing backslash is removed so that joining with "\" & name gives a single
        ' separator. For example, a root path D:\ becomes D:, which yields D:\業務記録２.tdb.
        If Strings.Right(FileListBox1.Path, 1) = "\" Then
            path = Strings.Left(FileListBox1.Path, Len(FileListBox1.Path) - 1)
        Else
            path = FileListBox1.Path
        End If

        ' With no .tdb files in the folder, nothing is converted, no completion message appears
        ' and only the cursor is reset.
        If FileListBox1.Items.Count > 0 Then
            ProgressBar進捗.Minimum = 0
            ' Maximum equals the file count and Value is item + 1. With four files, the bar reads
            ' 1, 2, 3 and 4 and reaches full on the last file, including skipped names.
            ProgressBar進捗.Maximum = FileListBox1.Items.Count
            ProgressBar進捗.Value = 1
            Application.DoEvents()
            Panel進捗.Visible = True
            For item = 0 To FileListBox1.Items.Count - 1
                ProgressBar進捗.Value = item + 1
                ' HenkanChk is cleared before each file, so an earlier file's state cannot stop
                ' this one.
                HenkanChk = False
                Henkan = FileListBox1.Items(item).ToString
                ' Files are dispatched by exact name, and any other .tdb in the folder is passed
                ' over silently.
                If Henkan = "業務記録２.tdb" Then
                    Label進捗.Text = "業務記録２.tdb　変換中"
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    '業務記録
                    ZumenNum = 1
                    FileOpen(1, path & "\" & Henkan, OpenMode.Binary, OpenAccess.Read)

                    ' Records are read in binary into WorkData until end of file, or until field 1
                    ' is DBNull for this file type.
                    Do Until EOF(1)
                        FileGet(1, WorkData)
                        If IsDBNull(WorkData(1)) Then Exit Do
                        ＤＢ１追加()
                        If HenkanChk = True Then
                            Exit Do
                        End If
                    Loop

                    FileClose(1)
                    ' A failure reported by ＤＢ１追加 abandons the whole import at this point. Files
                    ' later in the list are not processed.
                    If HenkanChk = True Then GoTo Err     'エラーの場合

                ElseIf Henkan = "元請業者２.tdb" Then
                    Label進捗.Text = "元請業者２.tdb　変換中"
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    '元請業者
                    ZumenNum = 2
                    FileOpen(1, path & "\" & Henkan, OpenMode.Binary, OpenAccess.Read)

                    Do Until EOF(1)
                        FileGet(1, WorkData)
                        ' Supplier records are checked on field 0 rather than field 1.
                        If IsDBNull(WorkData(0)) Then Exit Do
                        ＤＢ２追加()
                        If HenkanChk = True Then
                            Exit Do
                        End If
                    Loop
                    FileClose(1)
                    If HenkanChk = True Then GoTo Err     'エラーの場合

                ElseIf Henkan = "施工業者２.tdb" Then
                    Label進捗.Text = "施工業者２.tdb　変換中"
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    '施工業者
                    ZumenNum = 3
                    FileOpen(1, path & "\" & Henkan, OpenMode.Binary, OpenAccess.Read)
                    Do Until EOF(1)
                        FileGet(1, WorkData)
                        If IsDBNull(WorkData(0)) Then Exit Do
                        ＤＢ３追加()
                        If HenkanChk = True Then
                            Exit Do
                        End If
                    Loop
                    FileClose(1)
                    If HenkanChk = True Then GoTo Err     'エラーの場合

                ElseIf Henkan = "業務日報ＤＢ２.tdb" Then
                    'Ｖｅｒ１．２．７以前の対応
                    Label進捗.Text = "業務日報ＤＢ２.tdb　変換中"
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    ' Without an existing 業務日報ＤＢ3.mdb in DATADRIVE, this file is skipped without a
                    ' message and ZumenNum keeps its previous value.
                    If Dir(DATADRIVE & "\業務日報ＤＢ3.mdb") = "" Then
                        '業務日報ＤＢ自体を必要としないユーザーの可能性がある。(まだリリースしていないので過去ではない)
                    Else
                        ZumenNum = 4
                        FileOpen(1, path & "\" & Henkan, OpenMode.Binary, OpenAccess.Read)
                        Do Until EOF(1)
                            FileGet(1, WorkData)
                            If IsDBNull(WorkData(0)) Then Exit Do
                            ＤＢ４追加()
                            If HenkanChk = True Then
                                Exit Do
                            End If
                        Loop
                        FileClose(1)
                        If HenkanChk = True Then GoTo Err     'エラーの場合
                    End If

                ElseIf Strings.Left(Henkan, 3) = "DBG" And Strings.Right(Henkan, 4) = ".tdb" Then
                    Label進捗.Text = Henkan & "　変換中"
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    'かと言って、ここに来ないのも確か、DATADRIVEは指定されていない筈だが・・・

                    If Dir(Application.StartupPath & "\業務日報3DF.mdb") = "" Then
                        'プログラム起動フォルダに存在しない(元データや、他のシステムにアタックした場合)。
                        '通常は、業務記録３DFも同時実施する為起こり得ない筈
                    Else
                        DBfilename = Strings.Left(Henkan, Len(Henkan) - 4) & ".mdb"

                        ' An existing target database is deleted and replaced with a blank
                        ' template copy, so each DBG import starts empty. A Kill that fails, such
                        ' as on a file in use, goes to Error1.
                        If Dir(DATADRIVE & "\" & DBfilename) = "" Then
                            System.IO.File.Copy(Application.StartupPath & "\業務日報3DF.mdb", DATADRIVE & "\" & DBfilename)
                        ElseIf Dir(DATADRIVE & "\" & DBfilename) <> "" Then
                            'ダブルクリックが、立ち上がっている時は、元から消せないし、作業中の物は作成できないので
                            'エラーになるまでやってみてとする
                            Kill(DATADRIVE & "\" & DBfilename)
                            System.IO.File.Copy(Application.StartupPath & "\業務日報3DF.mdb", DATADRIVE & "\" & DBfilename)
                        End If

                        '業務日報
                        ZumenNum = 5
                        FileOpen(1, path & "\" & Henkan, OpenMode.Binary, OpenAccess.Read)
                        Do Until EOF(1)
                            FileGet(1, WorkData)
                            ' Like 業務記録, this file type stops at a DBNull field 1.
                            If IsDBNull(WorkData(1)) Then Exit Do
                            ＤＢ５追加()
                            If HenkanChk = True Then
                                Exit Do
                            End If
                        Loop
                        FileClose(1)
                        If HenkanChk = True Then GoTo Err     'エラーの場合
                    End If
                End If
            Next item
            Panel進捗.Visible = False
            ' The completion message appears only after every listed file has been handled without
            ' error.
            MessageBox.Show("変換が終了しました。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Cursor.Current = Cursors.Default
        Exit Sub

Error1:
        ' Error1 is reached only through On Error, where file 1 may still be open. Jumps from the
        ' HenkanChk checks go straight to Err because they have already closed the file.
        FileClose(1)
Err:
        Panel進捗.Visible = False
        Cursor.Current = Cursors.Default
        ' HenkanChk is cleared here so that a later import does not begin in the failed state.
        HenkanChk = False
        ' ZumenNum stays 0 when the failure came before any file was converted, such as the
        ' database query or a missing template. In that case a generic message is shown, and
        ' values 1 to 5 name the file type that failed.
        If ZumenNum = 0 Then
            MessageBox.Show("変換中に、エラーが生じました。" & vbCr & vbCr & _
                            "変換を中止します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If ZumenNum = 1 Then
            MessageBox.Show("業務記録 変換中に、エラーが生じました。" & vbCr & vbCr & _
                            "変換を中止します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If ZumenNum = 2 Then
            MessageBox.Show("元請業者 変換中に、エラーが生じました。" & vbCr & vbCr & _
                            "変換を中止します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If ZumenNum = 3 Then
            MessageBox.Show("施工業者 変換中に、エラーが生じました。" & vbCr & vbCr & _
                            "変換を中止します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If ZumenNum = 4 Then
            MessageBox.Show("業務日報ＤＢ 変換中に、エラーが生じました。" & vbCr & vbCr & _
                            "変換を中止します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If ZumenNum = 5 Then
            MessageBox.Show("業務日報 変換中に、エラーが生じました。" & vbCr & vbCr & _
                            "変換を中止します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
