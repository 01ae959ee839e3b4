' Partial form code for two menu commands: opening a report file (.dbh) into the report grid, and
' running an import that then hands control back to the DBnomoto form. Opening first checks the
' sort checkbox and any unsaved changes. It then records in YomikomiChk how the new file joins the
' current rows: 1 replaces them, 3 appends after them, and 4 puts the new file before them. For
' mode 4 the current rows are first copied into WorkHoWorkData before the grid is cleared and
' data_read is called. After a file is read, its folder is kept in HoEtuDRIVE, to be used as the
' starting folder next time.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    Private Sub 開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click


        Dim READBUF As String
        Dim I As Integer
        Dim BtnResult As System.Windows.Forms.DialogResult
        Dim WrkDrv = ""

        ' Mode 1 (clear, then read) is the default and applies whenever the grid is empty, since
        ' no question is asked then.
        YomikomiChk = 1

        ' With an empty grid the sort box is quietly unchecked. With rows present, opening is
        ' refused while sorting is on.
        If DataGrid報告閲覧.Rows.Count = 0 And Check報告閲覧並替.Checked = True Then
            Check報告閲覧並替.Checked = False
        ElseIf DataGrid報告閲覧.Rows.Count > 0 And Check報告閲覧並替.Checked = True Then
            MessageBox.Show("「並替」にチェックがあるので、" & vbCr &
                            "「開く」に移ることができません。", "情報",
                             MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' HozonChk marks unsaved changes. Answering No stops here, before the mode or any control
        ' has been touched.
        If HozonChk = True Then
            If MessageBox.Show("ＤＡＴＡが変更された状態です。" & vbCr & vbCr &
                               "よろしいですか？", "確認",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) =
                                Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        If DataGrid報告閲覧.Rows.Count > 0 Then
            ' Yes gives mode 1 and No gives mode 2. Cancel or closing the box leaves without
            ' changes.
            Select Case MessageBox.Show("現在開いているＤＡＴＡがあります。" & vbCr & vbCr &
                                "「はい」・・・・・・破棄して、新規に読込" & vbCr &
                                "「いいえ」・・・・・現在開いているＤＡＴＡに追加" & vbCr &
                                "「キャンセル」・・・何もしない", "確認",
                                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case System.Windows.Forms.DialogResult.Yes
                    YomikomiChk = 1
                Case System.Windows.Forms.DialogResult.No
                    YomikomiChk = 2
                Case Else
                    Exit Sub
            End Select

            ' Mode 2 never stays set: the follow-up question turns it into 3 (after) or 4
            ' (before).
            If YomikomiChk = 2 Then
                BtnResult = MessageBox.Show("現在開いているＤＡＴＡの後に追加しますか？" & vbCr & vbCr &
                                            "「はい」・・・・・・後に追加します" & vbCr &
                                            "「いいえ」・・・・・前に追加します" & vbCr, "確認",
                                             MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If BtnResult = DialogResult.Yes Then
                    YomikomiChk = 3
                Else
                    YomikomiChk = 4
                End If

            End If
        End If

        ' Menu, grid and group box stay locked while the file dialog is open. They are unlocked
        ' again further down whether or not a file was chosen.
        MenuStrip1.Enabled = False
        DataGrid報告閲覧.Enabled = False
        GroupBox1.Enabled = False

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True

        ' The starting folder is the last opened folder if one is known. Otherwise it is
        ' KihonFolder if that exists, and My Documents as a last resort.
        WrkDrv = KihonFolder
        If HoEtuDRIVE = "" Then
            If IO.Directory.Exists(WrkDrv) = True Then
                OpenFileDialog1.InitialDirectory = WrkDrv
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = HoEtuDRIVE
        End If
        OpenFileDialog1.Filter = "報告用ﾌｧｲﾙ(*.dbh)|*.dbh"
        OpenFileDialog1.FileName = ""

        BtnResult = OpenFileDialog1.ShowDialog

        If BtnResult = Windows.Forms.DialogResult.OK Then

            ' Mode 1 clears the grid before reading. Mode 3 reads with the current rows still
            ' present.
            If YomikomiChk = 1 Then
                DataGrid報告閲覧.Rows.Clear()
                data_read()
            ElseIf YomikomiChk = 3 Then
                data_read()
            ElseIf YomikomiChk = 4 Then
                ' Mode 4 clears the whole 151×16 buffer (rows 0–150), then copies grid cells 1–16
                ' of at most 150 rows, trimmed, skipping cell 0. For example, 200 rows copy 150
                ' and set the count to 150, while 40 rows copy 40.
                For I = 0 To 150
                    For J As Integer = 0 To 15
                        WorkHoWorkData(I, J) = ""
                    Next
                Next
                WorkHoWorkDataCount = 0

                For I = 0 To DataGrid報告閲覧.Rows.Count - 1
                    If I = 150 Then
                        Exit For
                    End If
                    For J As Integer = 0 To 15 Step 1
                        WorkHoWorkData(I, J) = Trim$(DataGrid報告閲覧.Rows(I).Cells(J + 1).Value.ToString)
                    Next
                Next

                If DataGrid報告閲覧.Rows.Count > 150 Then
                    WorkHoWorkDataCount = 150
                Else
                    WorkHoWorkDataCount = DataGrid報告閲覧.Rows.Count
                End If

                DataGrid報告閲覧.Rows.Clear()
                data_read()
            End If

            ＤＡＴＡ変換()


            ' Keeps the folder of the chosen file without its trailing separator ("\" or "/"). For
            ' example, "C:\a\b\x.dbh" gives HoEtuDRIVE "C:\a\b" and FileName "x.dbh".
            HoEtuDRIVE = ""
            READBUF = OpenFileDialog1.FileName
            ' Mono の場合、フォルダ部分に \ と / が混ざることがあるので / にそろえる
            If InStr(READBUF, "/") > 0 Then READBUF = Replace(READBUF, "\", "/")
            ' After the replacement above, any "/" in the path makes "/" the separator; otherwise
            ' "\" is used.
            Dim Sep As String = If(InStr(READBUF, "/") > 0, "/", "\")
            ' Each pass moves the text up to and including the first separator into HoEtuDRIVE, so
            ' READBUF ends as the bare file name. Len(READBUF) passes are enough because each pass
            ' removes at least one character.
            For I = 0 To Len(READBUF)
                If InStr(READBUF, Sep) > 0 Then
                    HoEtuDRIVE = HoEtuDRIVE + Strings.Left(READBUF, InStr(READBUF, Sep))
                    READBUF = Mid(READBUF, InStr(READBUF, Sep) + 1)
                Else
                    Exit For
                End If
            Next
            HoEtuDRIVE = Strings.Left(HoEtuDRIVE, Len(HoEtuDRIVE) - 1)

            FileName = READBUF

            ' Delete and update become usable only once a file has been read.
            Button報告閲覧削除.Enabled = True
            Button報告閲覧更新.Enabled = True

            ' Both flags are reset only when a file was read.
            HozonChk = False
            HenkoChk = False
        End If

        ' This point is reached after both a chosen file and a cancelled dialog, so the controls
        ' are never left locked.
        MenuStrip1.Enabled = True
        DataGrid報告閲覧.Enabled = True
        GroupBox1.Enabled = True

        DataGrid報告閲覧.Focus()

    End Sub

    Private Sub インポートToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles インポートToolStripMenuItem.Click
        ' The import runs if HoEtuDataCount is nonzero or the export file exists in KihonFolder.
        ' The warning appears only when both are missing.
        If HoEtuDataCount = 0 And Dir(KihonFolder + "\報告閲覧エクスポート.dat") = "" Then
            MessageBox.Show("インポートするＤＡＴＡが、ありません。", "注意",
                             MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ＤＡＴＡインポート()

        ' After the import, the report panel on DBnomoto is hidden and that form's menus and
        ' panels are enabled again.
        DBnomoto.Panel報告閲覧.Visible = False
        DBnomoto.ファイルToolStripMenuItem.Enabled = True
        DBnomoto.検索ToolStripMenuItem.Enabled = True
        DBnomoto.印刷ToolStripMenuItem.Enabled = True
        DBnomoto.ヘルプToolStripMenuItem.Enabled = True
        DBnomoto.最初ToolStripMenuItem.Enabled = True
        DBnomoto.前ToolStripMenuItem.Enabled = True
        DBnomoto.次ToolStripMenuItem.Enabled = True
        DBnomoto.最後ToolStripMenuItem.Enabled = True
        DBnomoto.編集ToolStripMenuItem.Enabled = True
        DBnomoto.Panelベース.Enabled = True
        DBnomoto.Panel上下階枠.Enabled = True

        DataGrid報告閲覧.Focus()

    End Sub

End Class
