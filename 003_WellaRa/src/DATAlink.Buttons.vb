' Event handlers for a file browser form with up to two panes, each made of a drive list, a folder
' list and a file ListView. The project combo box moves the first pane to a folder from the
' KOJIFOLDA table. The rename, delete, refresh, select-all and sort controls each act on one pane:
' DRIVE_PATH with strTargetFileName for the first, and DRIVE_PATH2 with strTargetFileName2 for the
' second. The target name comes from a single selected row or from the list's Click handler. The
' DATA, search and settings buttons pass state to DBnomoto or DBkensaku through shared flags and
' then close this form. Files dropped on the first list are copied into its current folder, and
' name clashes are settled per file or for the whole batch as newer-only or overwrite.
Imports System.IO
Partial Public Class DATAlink
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Walks the KOJIFOLDA rows looking for one whose name matches the combo text. On a match whose
    ''' folder exists, it records the project name in CNAME and KOJIMEI and moves the drive and
    ''' folder lists there. If no row matches, the handler simply ends; a missing folder, or any
    ''' runtime error raised during the lookup, jumps to L1.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        'コンボボックス１にデータＬＩＳＴにある工事名と同じものがある場合は、そのフォルダを表示する。
        On Error GoTo L1
        Dim MaruPath As String          'コンボボックスの文字列を格納する
        Dim ShojiRet As String
        Dim L As Integer
        ' Column 0 holds the project name and column 1 its folder, including the drive letter.
        For L = 0 To UBound(KOJIFOLDA) '工事と、それに対応するＷD入力フォルダ一覧順繰りにコンボＢOXの値に返してチェックする
            If ComboBox1.Text = KOJIFOLDA(L, 0) Then
                MaruPath = KOJIFOLDA(L, 1) 'Location
                ' Dir with FileAttribute.Directory returns the folder's name when it exists and an
                ' empty string when it does not, so an empty result is treated as a missing
                ' folder.
                ShojiRet = Dir(MaruPath, FileAttribute.Directory) '移動するフォルダが見付からない場合は、Errオブジェクトがかかる
                If ShojiRet = "" Then GoTo L1
                CNAME = KOJIFOLDA(L, 0)
                KOJIMEI = KOJIFOLDA(L, 0)
                ' DIRsaisyoChk is True only while the drive is being switched and is cleared
                ' before the folder path is set, so anything that reads it during the drive change
                ' sees True.
                DIRsaisyoChk = True
                ' The drive is set first from the first two characters, then the folder list takes
                ' the whole path.
                DriveListBox1.Drive = Strings.Left(KOJIFOLDA(L, 1), 2)
                DIRsaisyoChk = False
                DirListBox1.Path = KOJIFOLDA(L, 1)
                Exit Sub
            End If
        Next L
        Exit Sub
L1:
        ' L still indexes the row that matched, or the row being checked when an error was raised,
        ' so the message names that project and folder. The combo then reverts to CNAME, the last
        ' project reached successfully, and the drive returns to KihonFolder.
        MessageBox.Show(KOJIFOLDA(L, 0) + vbCr + vbCr + KOJIFOLDA(L, 1) + vbCr + vbCr + "フォルダが、ここにはありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ComboBox1.Text = CNAME
        DriveListBox1.Drive = KihonFolder
    End Sub

    ''' <summary>
    ''' Leaves for DBnomoto. When HAYAIMONOGATI is True, the settings button is enabled and the
    ''' folder differs from defolt_drive, the user is asked to confirm first, with No as the default
    ''' button; answering No keeps this form open.
    ''' </summary>
    Private Sub ButtonＤＡＴＡ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＤＡＴＡ.Click
        '（動作処理　スタート）
        If HAYAIMONOGATI = True Then '(直ぐに実行する物がある場合は、下がり、無い場合は下へ流れる)
            If Button設定.Enabled = True Then 'リンクシート処理後は、ドライブが変わっていても、処理を下へ流す
                If DirListBox1.Path <> defolt_drive Then
                    If MessageBox.Show("ドライブ・フォルダが変更されています。" + vbCr + vbCr + "移動してよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                End If
            End If
        End If
        ' DataLinkName is kept only when MODORUTOKI is True; otherwise it is cleared before
        ' DBnomoto opens.
        If MODORUTOKI = False Then DataLinkName = ""
        DATALINK_chk = False 'リンク確認モード
        DBidoChk = True 'DBnomotoCHECK
        ' DBnomoto is shown before this form closes, and the flags above are already set by the
        ' time it is shown.
        DBnomoto.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same confirmation rule as the DATA button, but opens DBkensaku and leaves
    ''' DataLinkName and DATALINK_chk untouched.
    ''' </summary>
    Private Sub Button検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button検索.Click
        '(ＤＢkensakuへ移動）
        '（動作　スタート）
        If HAYAIMONOGATI = True Then
            If Button設定.Enabled = True Then
                If DirListBox1.Path <> defolt_drive Then
                    If MessageBox.Show("ドライブ・フォルダが変更されています。" + vbCr + vbCr + "移動してよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                End If
            End If
        End If
        DBidoChk = True
        DBkensaku.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works only while HAYAIMONOGATI is True, and asks first with Yes as the default. The current
    ''' folder path goes into one of DBnomoto's four link boxes or into DataLinkName, depending on
    ''' Tuika_chk, MODORUTOKI and DATAUMU_chk, and then becomes the new defolt_drive.
    ''' </summary>
    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click

        '（動作　スタート）
        If HAYAIMONOGATI = False Then Exit Sub
        If MessageBox.Show("ＤＡＴＡリンクを編集します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        If Tuika_chk = True Then
            ' DataLinkNo picks which of the four link boxes receives the path; any value outside 1
            ' to 4 writes no box.
            Select Case DataLinkNo
                Case 1
                    DBnomoto.Textリンク１.Text = DirListBox1.Path
                Case 2
                    DBnomoto.Textリンク２.Text = DirListBox1.Path
                Case 3
                    DBnomoto.Textリンク３.Text = DirListBox1.Path
                Case 4
                    DBnomoto.Textリンク４.Text = DirListBox1.Path
            End Select
            DataLinkName = "" '追加されます
        Else
            ' Outside add mode, MdoruSetteiChk and DATALINK_chk are both set True whichever branch
            ' below is taken.
            MdoruSetteiChk = True
            DATALINK_chk = True 'リンク確認モード
            ' The comparison binds before And, so this reads MODORUTOKI And (DATAUMU_chk = True);
            ' both must be True for the path to go into a link box.
            If MODORUTOKI And DATAUMU_chk = True Then
                Select Case DataLinkNo
                    Case 1
                        DBnomoto.Textリンク１.Text = DirListBox1.Path
                    Case 2
                        DBnomoto.Textリンク２.Text = DirListBox1.Path
                    Case 3
                        DBnomoto.Textリンク３.Text = DirListBox1.Path
                    Case 4
                        DBnomoto.Textリンク４.Text = DirListBox1.Path
                End Select
            Else
                ' Otherwise the path is carried in DataLinkName only when MODORUTOKI is True, and
                ' DataLinkName is cleared when it is not.
                If MODORUTOKI Then
                    DataLinkName = DirListBox1.Path
                Else
                    DataLinkName = ""
                End If
            End If
        End If
        ' Storing the path here makes later DATA and search clicks compare against this folder, so
        ' they do not ask for confirmation while DirListBox1 still shows it.
        defolt_drive = DirListBox1.Path
        Me.Close()
    End Sub

    Private Sub Button終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button終了.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Renames the file named by strTargetFileName in DRIVE_PATH. With exactly one row selected,
    ''' that row's text is taken; with several rows selected, the name last stored by
    ''' ListView1_Click or an earlier action is used.
    ''' </summary>
    Private Sub Buttonリネーム_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonリネーム.Click
        '（ファイルのリネーム）
        If ListView1.SelectedItems.Count = 0 Then
            MessageBox.Show("ファイルが選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Dim S_ファイル名 As String
            ' FileAttribute.Normal does not find hidden or system files, so such a file counts as
            ' missing and nothing happens.
            If ListView1.SelectedItems.Count = 1 Then strTargetFileName = ListView1.SelectedItems(0).Text
            ' If Dir does not find the file, the handler ends without any message.
            S_ファイル名 = Dir(DRIVE_PATH + "\" + strTargetFileName, FileAttribute.Normal)
            If S_ファイル名 <> "" Then
                Dim FILENAME As String
                ' InputBox returns an empty string both for a blank entry and for Cancel, so
                ' either one leaves the name unchanged.
                FILENAME = InputBox("変更するファイル名を入力してください。", "ファイル名変更", strTargetFileName)
                If FILENAME = "" Then
                    MessageBox.Show("ファイル名は、変更されません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Try
                    ' RenameFile takes the new name alone, not a path, so the file stays in
                    ' DRIVE_PATH. Failures such as a name that already exists or invalid
                    ' characters are shown, and the handler ends before the refresh.
                    My.Computer.FileSystem.RenameFile(DRIVE_PATH + "\" + strTargetFileName, FILENAME)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                MessageBox.Show("ファイル名を変更しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' re_flesh is the same routine the first pane's refresh button calls.
                re_flesh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the first rename handler for the second pane, using ListView2, DRIVE_PATH2,
    ''' strTargetFileName2 and re_flesh11.
    ''' </summary>
    Private Sub Buttonリネーム2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonリネーム2.Click
        '（ファイルのリネーム）
        If ListView2.SelectedItems.Count = 0 Then
            MessageBox.Show("ファイルが選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Dim S_ファイル名 As String
            If ListView2.SelectedItems.Count = 1 Then strTargetFileName2 = ListView2.SelectedItems(0).Text
            S_ファイル名 = Dir(DRIVE_PATH2 + "\" + strTargetFileName2, FileAttribute.Normal)
            If S_ファイル名 <> "" Then
                Dim FILENAME As String
                FILENAME = InputBox("変更するファイル名を入力してください。", "ファイル名変更", strTargetFileName2)
                If FILENAME = "" Then
                    MessageBox.Show("ファイル名は、変更されません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Try
                    My.Computer.FileSystem.RenameFile(DRIVE_PATH2 + "\" + strTargetFileName2, FILENAME)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                MessageBox.Show("ファイル名を変更しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                re_flesh11()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The refresh buttons call re_flesh for the first pane and re_flesh11 for the second; the
    ''' rename, delete and drop handlers end with the same calls.
    ''' </summary>
    Private Sub Buttonリフレッシュ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonリフレッシュ.Click
        re_flesh()
    End Sub

    Private Sub Buttonリフレッシュ2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonリフレッシュ2.Click
        re_flesh11()
    End Sub

    ''' <summary>
    ''' Deletes one file from DRIVE_PATH after a confirmation whose default button is No. The target
    ''' name is resolved as in the rename handler, and a file that Dir cannot find is skipped
    ''' without a message.
    ''' </summary>
    Private Sub Button削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button削除.Click
        If ListView1.SelectedItems.Count = 0 Then
            MessageBox.Show("ファイルが選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Dim S_ファイル名 As String
            If ListView1.SelectedItems.Count = 1 Then strTargetFileName = ListView1.SelectedItems(0).Text
            S_ファイル名 = Dir(DRIVE_PATH + "\" + strTargetFileName, FileAttribute.Normal)
            If S_ファイル名 <> "" Then
                If MessageBox.Show("選択されているファイルを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                ' Kill removes the file outright rather than moving it to the recycle bin.
                Kill(DRIVE_PATH + "\" + strTargetFileName)
                MessageBox.Show("ファイルを削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                re_flesh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the first delete handler for ListView2, DRIVE_PATH2 and strTargetFileName2,
    ''' refreshed through re_flesh11.
    ''' </summary>
    Private Sub Button削除2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button削除2.Click
        If ListView2.SelectedItems.Count = 0 Then
            MessageBox.Show("ファイルが選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Dim S_ファイル名 As String
            If ListView2.SelectedItems.Count = 1 Then strTargetFileName2 = ListView2.SelectedItems(0).Text
            S_ファイル名 = Dir(DRIVE_PATH2 + "\" + strTargetFileName2, FileAttribute.Normal)
            If S_ファイル名 <> "" Then
                If MessageBox.Show("選択されているファイルを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                Kill(DRIVE_PATH2 + "\" + strTargetFileName2)
                MessageBox.Show("ファイルを削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                re_flesh11()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts ZSLMnet.exe from the program's startup folder through the shared objProcess field,
    ''' whose FileName is set again on every click; when the file is absent, an error message is
    ''' shown instead.
    ''' </summary>
    Private Sub ButtonＳＬＭ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＳＬＭ.Click
        Dim S_ファイル名 As String
        S_ファイル名 = Dir(Application.StartupPath + "\ZSLMnet.exe", FileAttribute.Normal)
        If S_ファイル名 <> "" Then
            objProcess.StartInfo.FileName = IO.Path.Combine(Application.StartupPath, "ZSLMnet.exe")
            objProcess.Start()
        Else
            MessageBox.Show("ＳＬＭ（ZSLMnet.exe）が、" + vbCr + "フォルダの中にありません。" + vbCr + vbCr + "作業を中止します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Handles both Radio名前 and Radio日付, so a single switch fires it for each of the two buttons.
    ''' The sort column's header gets △ for ascending or ▽ for descending, and the other header
    ''' loses its arrow. The active button is tinted (192, 255, 255), and the other returns to the
    ''' Control color.
    ''' </summary>
    Private Sub Radio表示１_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio名前.CheckedChanged, Radio日付.CheckedChanged
        '（並べ順字（昇順））
        If Radio名前.Checked = True Then
            Radio名前.BackColor = Color.FromArgb(192, 255, 255)
            Radio日付.BackColor = Color.FromKnownColor(KnownColor.Control)
            If Radio昇順.Checked = True Then
                ListView1.Columns(0).Text = "   File Name  △"
            Else
                ListView1.Columns(0).Text = "   File Name  ▽"
            End If
            ListView1.Columns(1).Text = "   Date & Time"
        Else
            Radio名前.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio日付.BackColor = Color.FromArgb(192, 255, 255)
            If Radio昇順.Checked = True Then
                ListView1.Columns(1).Text = "   Date & Time  △"
            Else
                ListView1.Columns(1).Text = "   Date & Time  ▽"
            End If
            ListView1.Columns(0).Text = "   File Name"
        End If
        ' The list is re-sorted through re_flesh2 only while SaisyoChk is True; otherwise only the
        ' headers and colors change.
        If SaisyoChk = True Then re_flesh2()
    End Sub

    ''' <summary>
    ''' Same header and color logic for the second pane's name/date buttons, re-sorting through
    ''' re_flesh12.
    ''' </summary>
    Private Sub Radio表示３_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio名前2.CheckedChanged, Radio日付2.CheckedChanged
        '（並べ順字（昇順））
        If Radio名前2.Checked = True Then
            Radio名前2.BackColor = Color.FromArgb(192, 255, 255)
            Radio日付2.BackColor = Color.FromKnownColor(KnownColor.Control)
            If Radio昇順2.Checked = True Then
                ListView2.Columns(0).Text = "   File Name  △"
            Else
                ListView2.Columns(0).Text = "   File Name  ▽"
            End If
            ListView2.Columns(1).Text = "   Date & Time"
        Else
            Radio名前2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio日付2.BackColor = Color.FromArgb(192, 255, 255)
            If Radio昇順2.Checked = True Then
                ListView2.Columns(1).Text = "   Date & Time  △"
            Else
                ListView2.Columns(1).Text = "   Date & Time  ▽"
            End If
            ListView2.Columns(0).Text = "   File Name"
        End If
        If SaisyoChk = True Then re_flesh12()
    End Sub

    ''' <summary>
    ''' Handles the ascending/descending pair for ListView1. Only the header of the active sort
    ''' column is rewritten with the new arrow; the other header keeps the plain text that the
    ''' name/date handler gave it.
    ''' </summary>
    Private Sub Radio表示２_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio昇順.CheckedChanged, Radio降順.CheckedChanged
        '（並べ順字（昇　降順））
        If Radio昇順.Checked = True Then
            Radio昇順.BackColor = Color.FromArgb(192, 255, 255)
            Radio降順.BackColor = Color.FromKnownColor(KnownColor.Control)
            If Radio名前.Checked = True Then
                ListView1.Columns(0).Text = "   File Name  △"
            Else
                ListView1.Columns(1).Text = "   Date & Time  △"
            End If
        Else
            Radio昇順.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio降順.BackColor = Color.FromArgb(192, 255, 255)
            If Radio名前.Checked = True Then
                ListView1.Columns(0).Text = "   File Name  ▽"
            Else
                ListView1.Columns(1).Text = "   Date & Time  ▽"
            End If
        End If
        If SaisyoChk = True Then re_flesh2()
    End Sub

    ''' <summary>
    ''' Second-pane counterpart of the ascending/descending handler, re-sorting through re_flesh12
    ''' under the same SaisyoChk condition.
    ''' </summary>
    Private Sub Radio表示４_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio昇順2.CheckedChanged, Radio降順2.CheckedChanged
        '（並べ順字（昇　降順））
        If Radio昇順2.Checked = True Then
            Radio昇順2.BackColor = Color.FromArgb(192, 255, 255)
            Radio降順2.BackColor = Color.FromKnownColor(KnownColor.Control)
            If Radio名前2.Checked = True Then
                ListView2.Columns(0).Text = "   File Name  △"
            Else
                ListView2.Columns(1).Text = "   Date & Time  △"
            End If
        Else
            Radio昇順2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio降順2.BackColor = Color.FromArgb(192, 255, 255)
            If Radio名前2.Checked = True Then
                ListView2.Columns(0).Text = "   File Name  ▽"
            Else
                ListView2.Columns(1).Text = "   Date & Time  ▽"
            End If
        End If
        If SaisyoChk = True Then re_flesh12()
    End Sub

    ''' <summary>
    ''' Restores the default size and position of the form and its controls after a confirmation
    ''' whose default button is No.
    ''' </summary>
    Private Sub Buttonフォーム_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonフォーム.Click
        If MessageBox.Show("フォームを、初期状態に戻します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        '（フォームサイズ）
        Dim objRect As Rectangle = SystemInformation.WorkingArea
        Dim frmWidth As Integer = Me.Width
        ' The left edge is computed from the width before resizing. For example, a 1920-pixel
        ' working area and a 520-pixel form give (1920 - 520) / 2 = 700. The division yields a
        ' Double that is rounded to the nearest even integer on assignment, so 700.5 becomes 700.
        Dim frmLeft As Integer = (objRect.Width - frmWidth) / 2
        Me.Left = frmLeft
        Me.Top = objRect.Top

        ' DATAformChk selects the layout. False gives a single pane in a form 427 pixels high.
        ' True gives a 520-pixel form with the first folder list and ListView each 100 pixels
        ' shorter, and the second drive list, folder list and ListView placed below them.
        If DATAformChk = False Then
            Me.Height = 427
            Me.Width = 520
            DriveListBox1.Width = 177
            DirListBox1.Width = 177
            ComboBox1.Left = 191
            ListView1.Left = 191
            ComboBox1.Width = 262
            ListView1.Width = 305
            DirListBox1.Height = 200
            ListView1.Height = 347
            Panel1.Top = 240
        Else
            Me.Height = 520
            Me.Width = 520
            DriveListBox1.Width = 177 'DriveListBox1の幅
            DirListBox1.Width = 177   'DirListBox1の幅
            ComboBox1.Left = 191
            ListView1.Left = 191
            ComboBox1.Width = 262
            ListView1.Width = 305  'ListView1の幅
            DirListBox1.Height = 100 'DirListBox1の高さ
            ListView1.Height = 247 'ListView1の高さ
            Panel1.Top = 140
            DriveListBox2.Top = 295
            DriveListBox2.Width = 177
            DirListBox2.Top = 320
            DirListBox2.Width = 177
            DirListBox2.Height = 89
            ListView2.Top = 295
            ListView2.Left = 191
            ListView2.Width = 305
            ListView2.Height = 180
            Panel2.Top = 415
        End If

        ' FraWidth3 and FraHeight4 are set to the default folder-list width and second ListView
        ' height in both layouts.
        FraWidth3 = 177
        FraHeight4 = 180
        '（コラムの幅変更）
        ListView1.Columns(0).Width = (ListView1.Width / 2) '全体幅の半分にする
        ListView1.Columns(1).Width = (ListView1.Width / 2) '全体幅の半分にする
        ListView2.Columns(0).Width = (ListView1.Width / 2) '全体幅の半分にする
        ListView2.Columns(1).Width = (ListView1.Width / 2) '全体幅の半分にする
    End Sub

    ''' <summary>
    ''' Toggles the whole first list. If any row is checked, every row is unchecked and deselected;
    ''' if none is, every row is checked and selected and the list takes focus. An empty list passes
    ''' through both loops unchanged.
    ''' </summary>
    Private Sub Button選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button選択.Click
        Dim L As Integer
        '（ボタンチェックによる表示枠）
        If ListView1.CheckedItems.Count > 0 Then
            For L = 0 To ListView1.Items.Count - 1
                ListView1.Items(L).Selected = False
                ListView1.Items(L).Checked = False
            Next L
        Else
            For L = 0 To ListView1.Items.Count - 1
                ListView1.Items(L).Selected = True
                ListView1.Items(L).Checked = True
            Next L
            ListView1.Select()
        End If
    End Sub

    ''' <summary>
    ''' Second-pane counterpart, toggling every row of ListView2 in the same way.
    ''' </summary>
    Private Sub Button選択2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button選択2.Click
        Dim L As Integer
        '（ボタンチェックによる表示枠）
        If ListView2.CheckedItems.Count > 0 Then
            For L = 0 To ListView2.Items.Count - 1
                ListView2.Items(L).Selected = False
                ListView2.Items(L).Checked = False
            Next L
        Else
            For L = 0 To ListView2.Items.Count - 1
                ListView2.Items(L).Selected = True
                ListView2.Items(L).Checked = True
            Next L
            ListView2.Select()
        End If
    End Sub

    ''' <summary>
    ''' Tracks the file that the other handlers act on. When a single row is selected and nothing is
    ''' checked, its name is stored in strTargetFileName; the loop exits after its first pass, so it
    ''' reads only item 0 of the selection.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        '（Clickイベント追加）
        Dim L As Integer
        If ListView1.Items.Count = 0 Then Exit Sub
        If ListView1.SelectedItems.Count = 1 And ListView1.CheckedItems.Count = 0 Then
            For L = 0 To ListView1.SelectedItems.Count - 1
                strTargetFileName = ListView1.SelectedItems(L).Text
                Exit For
            Next L
        Else
            ' With several rows selected, each click flips the check mark of every selected row.
            ' When one row is selected while other rows are checked, nothing changes.
            If ListView1.SelectedItems.Count > 1 Then
                For L = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(L).Selected = True Then
                        If ListView1.Items(L).Checked = True Then
                            ListView1.Items(L).Checked = False
                        Else
                            ListView1.Items(L).Checked = True
                        End If
                    End If
                Next L
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same selection and check tracking for ListView2, storing the name in strTargetFileName2.
    ''' </summary>
    Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.Click
        '（Clickイベント追加）
        Dim L As Integer
        If ListView2.Items.Count = 0 Then Exit Sub
        If ListView2.SelectedItems.Count = 1 And ListView2.CheckedItems.Count = 0 Then
            For L = 0 To ListView2.SelectedItems.Count - 1
                strTargetFileName2 = ListView2.SelectedItems(L).Text
                Exit For
            Next L
        Else
            If ListView2.SelectedItems.Count > 1 Then
                For L = 0 To ListView2.Items.Count - 1
                    If ListView2.Items(L).Selected = True Then
                        If ListView2.Items(L).Checked = True Then
                            ListView2.Items(L).Checked = False
                        Else
                            ListView2.Items(L).Checked = True
                        End If
                    End If
                Next L
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a file only when at most one row is selected; with no row selected, the name stored
    ''' earlier in strTargetFileName is used.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        'ファイルを開く
        If ListView1.SelectedItems.Count > 1 Then Exit Sub
        If ListView1.SelectedItems.Count = 1 Then strTargetFileName = ListView1.SelectedItems(0).Text
        ' The selected row's file opens with its associated program. Afterwards all checks and
        ' selections are cleared.
        OpenWithShell(DRIVE_PATH + "\" + strTargetFileName)

        Dim L As Integer
        For L = 0 To ListView1.Items.Count - 1
            ListView1.Items(L).Checked = False
            ListView1.Items(L).Selected = False
        Next L
    End Sub

    ''' <summary>
    ''' Second-pane counterpart, opening DRIVE_PATH2 plus strTargetFileName2 and then clearing
    ''' ListView2's checks and selections.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        'ファイルを開く
        If ListView2.SelectedItems.Count > 1 Then Exit Sub
        If ListView2.SelectedItems.Count = 1 Then strTargetFileName2 = ListView2.SelectedItems(0).Text
        OpenWithShell(DRIVE_PATH2 + "\" + strTargetFileName2)

        Dim L As Integer
        For L = 0 To ListView2.Items.Count - 1
            ListView2.Items(L).Checked = False
            ListView2.Items(L).Selected = False
        Next L
    End Sub

    ''' <summary>
    ''' Copies files dropped onto ListView1 into the folder shown in DirListBox1. ListBox4 holds the
    ''' dropped paths for the loops below.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        Dim filePath As String
        ListBox4.Items.Clear()
        'ドラッグアンドドロップされたデータを配列で取得
        Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        ' Paths on this host are separated by "/"; the code below splits on "\", so the dropped
        ' paths and the target folder are given "\" (MONO_IOMAP maps it back).
        data = Array.ConvertAll(data, Function(f) f.Replace("/", "\"))
        ListBox4.Items.AddRange(data)
        'データの無い場合は、中止
        If ListBox4.Items.Count = 0 Then Exit Sub
        '次に、投入されたファイルフォルダーから最後の\を削除する。
        If Strings.Right(DirListBox1.Path, 1) = "\" Then
            ' A root such as "D:\" becomes "D:", so joining it with "\" below does not double the
            ' separator.
            filePath = Strings.Left(DirListBox1.Path, Len(DirListBox1.Path) - 1)
        Else
            filePath = DirListBox1.Path
        End If
        filePath = filePath.Replace("/", "\")
        '次に、データをフォルダーの分離し単一化する（追加があるときは、改修ができる）
        Dim FolderPath As String
        ' Only the first dropped path decides the source folder; items from other folders in the
        ' same drop still go through the copy loop.
        FolderPath = ListBox4.Items(0).ToString
        Dim KARAFOLDA As String = ""
        Dim ChanGoMoji As String
        Dim L As Integer
        Dim K As Integer
        ' Builds the folder of the first dropped item by joining every part up to and including
        ' its last backslash. For "D:\A\B\x.txt" this gives "D:\A\B\", which is trimmed below to
        ' "D:\A\B".
        For L = 0 To Len(FolderPath) 'Exit for
            '(初回チェックは、フォルダーまで)
            If InStr(FolderPath, "\") > 0 Then
                KARAFOLDA = KARAFOLDA + Strings.Left(FolderPath, InStr(FolderPath, "\"))
                FolderPath = Mid(FolderPath, InStr(FolderPath, "\") + 1)
            Else
                Exit For
            End If
        Next L
        ' If the first item's folder equals filePath, the whole drop is ignored.
        KARAFOLDA = Strings.Left(KARAFOLDA, Len(KARAFOLDA) - 1)
        If KARAFOLDA = filePath Then Exit Sub
        ' KAKUNIN_MODO records how name clashes are handled. 0 asks each time, 1 copies newer
        ' files without asking, 2 asks per file and then copies only newer ones, 3 overwrites
        ' without asking, and 4 asks per file before overwriting.
        Dim KAKUNIN_MODO As Integer
        KAKUNIN_MODO = 0
        For L = 0 To ListBox4.Items.Count - 1
            'ListBox4の内容を単一化する
            FolderPath = ListBox4.Items(L).ToString '通常用の_MATOMEと退避フォルダー
            ChanGoMoji = ListBox4.Items(L).ToString
            ' Strips every leading folder part, leaving the bare file name, e.g. "x.txt".
            For K = 0 To Len(ChanGoMoji) 'Exit for
                If InStr(ChanGoMoji, "\") = 0 Then Exit For
                ChanGoMoji = Mid(ChanGoMoji, InStr(ChanGoMoji, "\") + 1)
            Next K
            ' Dropped folders are skipped, so only files are copied.
            If Directory.Exists(FolderPath) Then Continue For
            ' A name not yet present in the target folder is copied without asking, using
            ' File.Copy without the overwrite flag.
            If Dir(filePath + "\" + ChanGoMoji, FileAttribute.Normal) = "" Then
                File.Copy(FolderPath, filePath + "\" + ChanGoMoji)
            Else
                If KAKUNIN_MODO = 0 Then
                    Select Case MessageBox.Show(ChanGoMoji & vbCr & "同名のファイルがあります。" & vbCr & vbCr & _
                                                    "ファイルのタイムスタンプで、" + vbCr + _
                                                    "新しい場合複写　：　「はい」" + vbCr + _
                                                    "上書き複写　　　：　「いいえ」" + vbCr + _
                                                    "全ての複写を中止：　「キャンセル」" + vbCr, _
                                    "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        Case System.Windows.Forms.DialogResult.Yes
                            ' The apply-to-all question appears only when more than one item was
                            ' dropped; with a single item, KAKUNIN_MODO stays 0.
                            If ListBox4.Items.Count > 1 Then
                                If MessageBox.Show("タイムスタンプが新しい場合、全て複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                    KAKUNIN_MODO = 1
                                Else
                                    KAKUNIN_MODO = 2
                                End If
                            End If
                            ' Last-write times are compared, not creation times. Continue For
                            ' moves on to the next dropped item when the source is not newer.
                            If File.GetLastWriteTime(FolderPath) <= File.GetLastWriteTime(filePath + "\" + ChanGoMoji) Then Continue For
                            File.Copy(FolderPath, filePath + "\" + ChanGoMoji, True)
                        Case System.Windows.Forms.DialogResult.No
                            If ListBox4.Items.Count > 1 Then
                                If MessageBox.Show("全て上書き複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                    KAKUNIN_MODO = 3
                                Else
                                    KAKUNIN_MODO = 4
                                End If
                            End If
                            File.Copy(FolderPath, filePath + "\" + ChanGoMoji, True)
                        ' Cancel, or closing the box, stops copying the remaining items. Files
                        ' already copied stay in place, and re_flesh is still called afterwards.
                        Case Else
                            Exit For
                    End Select
                Else
                    ' The comparison is strictly greater, so a source with the same last-write
                    ' time as the existing file is not copied.
                    If KAKUNIN_MODO = 1 Then
                        If File.GetLastWriteTime(FolderPath) > File.GetLastWriteTime(filePath + "\" + ChanGoMoji) Then
                            File.Copy(FolderPath, filePath + "\" + ChanGoMoji, True)
                        End If
                    ElseIf KAKUNIN_MODO = 2 Then
                        If MessageBox.Show(ChanGoMoji & vbCr & "同名のファイルがあります。" & vbCr & vbCr & _
                                   "ファイルのタイムスタンプが新しい場合、" + vbCr + "複写しますか？", _
                                    "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            If File.GetLastWriteTime(FolderPath) > File.GetLastWriteTime(filePath + "\" + ChanGoMoji) Then
                                File.Copy(FolderPath, filePath + "\" + ChanGoMoji, True)
                            End If
                        End If
                    ElseIf KAKUNIN_MODO = 3 Then
                        File.Copy(FolderPath, filePath + "\" + ChanGoMoji, True)
                    ElseIf KAKUNIN_MODO = 4 Then
                        If MessageBox.Show(ChanGoMoji & vbCr & "同名のファイルがあります。" & vbCr & vbCr & _
                                    "上書き複写しますか？", _
                                    "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            File.Copy(FolderPath, filePath + "\" + ChanGoMoji, True)
                        End If
                    End If
                End If
            End If
        Next L
        ' DoEvents lets pending window messages be handled before re_flesh runs.
        Application.DoEvents()
        re_flesh()
    End Sub

End Class
