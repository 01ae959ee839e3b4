' A file browser form that fills ListView1 from "name;time" lines in ListBox1 or "time;name" lines
' in ListBox2, either in their stored order or reversed, and copies files dropped on the list into
' DirListBox1's folder. The name/date and ascending/descending radio pairs choose the source list
' and direction, mark the key column header with △ or ▽, and rebuild through re_flesh2 once
' SaisyoChk is True. When a dropped file's name already exists, the user can copy only if newer,
' overwrite, or cancel, and in a multi-file drop that answer can be kept for the rest. A click
' stores the chosen row's text in strTargetFileName, checked rows turn red, and a double click
' hands that file to the shell.
Partial Public Class SLMlinks
    Inherits System.Windows.Forms.Form

    Private Sub re_flesh2()

        Dim myFile As String

        Dim myIndex As Integer
        Dim myCnt As Integer

        ' Any runtime error jumps to L0, so the cursor is still restored and ListView1 keeps
        ' whatever rows were added before the failure.
        On Error GoTo L0

        ListView1.Items.Clear()

        ' The empty test is on FileListBox1, although the rows come from ListBox1 or ListBox2;
        ' with nothing in it the view stays cleared and the cursor is never changed.
        If FileListBox1.Items.Count = 0 Then
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Each row's icon is an index into ImageList1, looked up by extension below.
        ListView1.SmallImageList = Me.ImageList1

        ' A name sort reads ListBox1, whose entries start with the name; a date sort reads
        ' ListBox2, whose entries start with the time.
        If Me.Radio名前.Checked = True Then
            If Me.Radio昇順.Checked = True Then
                For myCnt = 0 To ListBox1.Items.Count - 1

                    ' ListBox1 entries are "name;timestamp". The text before the last ";" is the
                    ' file name and the rest is the time. An entry without ";" makes Left raise,
                    ' and control jumps to L0 with the list only partly filled.
                    myFile = Microsoft.VisualBasic.Left(ListBox1.Items.Item(myCnt).ToString, InStrRev(ListBox1.Items.Item(myCnt).ToString, ";") - 1)
                    ' The icon index is the position in ListBox3 of the exact last four characters
                    ' of the name, so "a.txt" looks up ".txt"; when there is no match
                    ' FindStringExact gives -1 and the row has no icon.
                    myIndex = ListBox3.FindStringExact(Microsoft.VisualBasic.Right(myFile, 4))

                    ListView1.Items.Add(myFile, myIndex)
                    ' Items(myCnt) is the row just added, because the view was cleared first and
                    ' rows are appended in loop order.
                    ListView1.Items(myCnt).SubItems.Add(Microsoft.VisualBasic.Mid(ListBox1.Items.Item(myCnt).ToString, InStrRev(ListBox1.Items.Item(myCnt).ToString, ";") + 1))
                Next
            ElseIf Me.Radio降順.Checked = True Then
                ' Descending walks the same list backwards, so the view shows the stored order
                ' reversed.
                For myCnt = ListBox1.Items.Count - 1 To 0 Step -1

                    myFile = Microsoft.VisualBasic.Left(ListBox1.Items.Item(myCnt).ToString, InStrRev(ListBox1.Items.Item(myCnt).ToString, ";") - 1)
                    myIndex = ListBox3.FindStringExact(Microsoft.VisualBasic.Right(myFile, 4))

                    ListView1.Items.Add(myFile, myIndex)
                    ' The row just added sits at Count-1-myCnt: with 3 entries, myCnt 2 fills row
                    ' 0 and myCnt 0 fills row 2.
                    ListView1.Items(ListBox1.Items.Count - 1 - myCnt).SubItems.Add(Microsoft.VisualBasic.Mid(ListBox1.Items.Item(myCnt).ToString, InStrRev(ListBox1.Items.Item(myCnt).ToString, ";") + 1))
                Next
            End If
        Else
            If Me.Radio昇順.Checked = True Then
                For myCnt = 0 To ListBox2.Items.Count - 1

                    ' Here the name is everything after the first ";", so it may itself contain
                    ' ";".
                    myFile = Microsoft.VisualBasic.Mid(ListBox2.Items.Item(myCnt).ToString, InStr(ListBox2.Items.Item(myCnt).ToString, ";") + 1)
                    myIndex = ListBox3.FindStringExact(Microsoft.VisualBasic.Right(myFile, 4))

                    ListView1.Items.Add(myFile, myIndex)
                    ' The time is the text before the first ";"; with no ";" Left gets -1, raises,
                    ' and the rebuild stops at L0.
                    ListView1.Items(myCnt).SubItems.Add(Microsoft.VisualBasic.Left(ListBox2.Items.Item(myCnt).ToString, InStr(ListBox2.Items.Item(myCnt).ToString, ";") - 1))
                Next
            ElseIf Me.Radio降順.Checked = True Then
                For myCnt = ListBox2.Items.Count - 1 To 0 Step -1

                    myFile = Microsoft.VisualBasic.Mid(ListBox2.Items.Item(myCnt).ToString, InStr(ListBox2.Items.Item(myCnt).ToString, ";") + 1)
                    myIndex = ListBox3.FindStringExact(Microsoft.VisualBasic.Right(myFile, 4))

                    ListView1.Items.Add(myFile, myIndex)
                    ' The same reversed row index as in the name branch, Count-1-myCnt.
                    ListView1.Items(ListBox2.Items.Count - 1 - myCnt).SubItems.Add(Microsoft.VisualBasic.Left(ListBox2.Items.Item(myCnt).ToString, InStr(ListBox2.Items.Item(myCnt).ToString, ";") - 1))
                Next
            End If
        End If
' Reached both when the loops finish and through On Error.
L0:
        Cursor.Current = Cursors.Default    ' カーソルを元に戻す

    End Sub

    ' ソート順
    Private Sub Radio表示１_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio名前.CheckedChanged, Radio日付.CheckedChanged
        ' The key column gets the direction mark and the other header is reset to plain text, so
        ' only one column ever shows △ or ▽ after this handler.
        If Radio名前.Checked = True Then
            Radio名前.BackColor = Color.FromArgb(192, 255, 255)
            Radio日付.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)

            If Radio昇順.Checked = True Then
                ListView1.Columns(0).Text = "   File Name  △"
            Else
                ListView1.Columns(0).Text = "   File Name  ▽"
            End If
            ListView1.Columns(1).Text = "   Date & Time"
        Else
            Radio名前.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio日付.BackColor = Color.FromArgb(192, 255, 255)
            If Radio昇順.Checked = True Then
                ListView1.Columns(1).Text = "   Date & Time  △"
            Else
                ListView1.Columns(1).Text = "   Date & Time  ▽"
            End If
            ListView1.Columns(0).Text = "   File Name"
        End If
        ' Until SaisyoChk is True a change only updates colors and headers; afterwards every
        ' change rebuilds the list.
        If SaisyoChk = True Then re_flesh2()
    End Sub

    'ソート方向
    Private Sub Radio表示２_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio降順.CheckedChanged, Radio昇順.CheckedChanged
        ' Only the active key column's header is rewritten; the other header keeps the plain text
        ' set by the key handler.
        If Radio昇順.Checked = True Then
            Radio昇順.BackColor = Color.FromArgb(192, 255, 255)
            Radio降順.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            If Radio名前.Checked = True Then
                ListView1.Columns(0).Text = "   File Name  △"
            Else
                ListView1.Columns(1).Text = "   Date & Time  △"
            End If
        Else
            Radio昇順.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio降順.BackColor = Color.FromArgb(192, 255, 255)

            If Radio名前.Checked = True Then
                ListView1.Columns(0).Text = "   File Name  ▽"
            Else
                ListView1.Columns(1).Text = "   Date & Time  ▽"
            End If
        End If
        ' The rebuild reads both radio pairs, so it reflects the new direction together with the
        ' current key.
        If SaisyoChk = True Then re_flesh2()
    End Sub

    ' フォームを、初期状態に戻します。
    Private Sub Buttonフォーム_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Buttonフォーム.Click
        Dim myMsg As DialogResult
        Dim myCtrs As Rectangle
        ' Button2 (No) is the default, so Enter leaves the layout unchanged.
        myMsg = MessageBox.Show("フォームを、初期状態に戻します。" + vbCr + vbCr + "よろしいですか？", _
                                "確認", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If myMsg = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        myCtrs = SystemInformation.WorkingArea

        ' The form is centred across the working area's width and set to its top edge: with a
        ' width of 1920 and a form width of 520 this gives Left 700, assigned before Width is
        ' reset to 520.
        Me.Left = (myCtrs.Width - Me.Width) / 2
        Me.Top = myCtrs.Top
        Me.Height = 427
        Me.Width = 520

        ' The four right-hand controls are aligned at x 191 and 305 wide, which fits the 520 form
        ' width set above.
        Textフォルダ名.Left = 191
        ListView1.Left = 191
        DriveListBox1.Left = 191
        DirListBox1.Left = 191

        Textフォルダ名.Width = 305
        ListView1.Width = 305
        DriveListBox1.Width = 305
        DirListBox1.Width = 305

    End Sub

    ' 全て選択
    Private Sub Button選択_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button選択.Click
        Dim myCnt As Integer

        ' This toggles: if any row is checked, every row is unchecked and deselected; otherwise
        ' all rows are checked and selected. Each Checked change raises ItemChecked, which
        ' recolors the rows.
        If ListView1.CheckedItems.Count > 0 Then
            For myCnt = 0 To ListView1.Items.Count - 1
                ListView1.Items(myCnt).Selected = False
                ListView1.Items(myCnt).Checked = False
            Next
        Else
            For myCnt = 0 To ListView1.Items.Count - 1
                ListView1.Items(myCnt).Selected = True
                ListView1.Items(myCnt).Checked = True
            Next
            ' Focus moves to the list so the selection highlight shows.
            ListView1.Select()
        End If
    End Sub

    '絶対前表示・常時前表示
    Private Sub Check表示前後_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check表示前後.CheckedChanged
        ' Checked keeps the form above other windows through TopMost; the button's image comes
        ' from PictureBox1 when on and PictureBox2 when off.
        If Check表示前後.Checked = True Then
            Check表示前後.Image = PictureBox1.Image
            Check表示前後.FlatStyle = FlatStyle.Popup
            Check表示前後.BackColor = Color.FromArgb(192, 255, 255)

            Me.ToolTip1.SetToolTip(Check表示前後, "前表示")
            Me.TopMost = True
        Else
            Check表示前後.Image = PictureBox2.Image
            Check表示前後.FlatStyle = FlatStyle.Standard
            Check表示前後.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)

            Me.ToolTip1.SetToolTip(Check表示前後, "後表示")
            Me.TopMost = False
        End If
    End Sub

    ' 小画像表示
    Private Sub Check画像_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check画像.CheckedChanged
        If Check画像.Checked = True Then
            Check画像.FlatStyle = FlatStyle.Popup
            Check画像.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Check画像.FlatStyle = FlatStyle.Standard
            Check画像.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        End If
        ' This toggle calls re_flesh rather than re_flesh2, and only once SaisyoChk is True.
        If SaisyoChk = True Then re_flesh()
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        Dim myCnt As Integer

        If ListView1.Items.Count <= 0 Then
            Exit Sub
        End If

        ' Every row is recolored on each event, not just e.Item: checked rows are red and the rest
        ' use the window text color.
        For myCnt = 0 To ListView1.Items.Count - 1
            If ListView1.Items(myCnt).Checked Then
                ListView1.Items(myCnt).ForeColor = Color.Red
            Else
                ListView1.Items(myCnt).ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
            End If
        Next
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim Ci As Integer

        If ListView1.Items.Count = 0 Then Exit Sub
        ' While SyosikiChk2 is True, clicks change neither the target name nor the checks.
        If SyosikiChk2 = True Then Exit Sub

        ' A single selection with no checked rows records that row's text in strTargetFileName;
        ' the loop exits on its first pass.
        If ListView1.SelectedItems.Count = 1 And ListView1.CheckedItems.Count = 0 Then
            For Ci = 0 To ListView1.SelectedItems.Count - 1
                strTargetFileName = ListView1.SelectedItems.Item(Ci).Text
                Exit For
            Next
        Else
            ' With several rows selected, each selected row's check is flipped, so checked ones
            ' clear and unchecked ones set, and each flip raises ItemChecked.
            If ListView1.SelectedItems.Count > 1 Then
                For Ci = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(Ci).Selected Then
                        If ListView1.Items(Ci).Checked Then
                            ListView1.Items(Ci).Checked = False
                        Else
                            ListView1.Items(Ci).Checked = True
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim myCnt As Integer

        ' A double click acts only when PassWord equals the literal compared here.
        If Me.PassWord <> "YOUR_PASSWORD_HERE" Then Exit Sub

        ' Several selected rows cancel the open. With none selected, strTargetFileName keeps the
        ' name from the last click.
        If ListView1.SelectedItems.Count > 1 Then Exit Sub
        If ListView1.SelectedItems.Count = 1 Then strTargetFileName = ListView1.SelectedItems(0).Text

        ' The shell opens the file with its associated program: the selected row's file.
        ' Mono's shell does not open a document: elsewhere than on Windows xdg-open does, given the
        ' "/" path as one quoted argument.
        If Environment.OSVersion.Platform <> PlatformID.Unix Then
            ' The path is DRIVE_PATH joined to the row's file name with "\".
            System.Diagnostics.Process.Start(Me.DRIVE_PATH + "\" + strTargetFileName)
        Else
            System.Diagnostics.Process.Start("xdg-open", "'" & (Me.DRIVE_PATH + "/" + strTargetFileName).Replace("\", "/").Replace("'", "'\''") & "'")
        End If

        ' After opening, every check and selection is cleared, which also resets the colors
        ' through ItemChecked.
        For myCnt = 0 To ListView1.Items.Count - 1
            ListView1.Items(myCnt).Checked = False
            ListView1.Items(myCnt).Selected = False
        Next
    End Sub

    'ファイルのコピー

    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        ' Only a left press records the point; any release clears it back to Point.Empty.
        If e.Button = Windows.Forms.MouseButtons.Left Then mouseDownPoint = New Point(e.X, e.Y)
    End Sub
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        mouseDownPoint = Point.Empty
    End Sub
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop

        '  ドロップされたファイル名一覧を取得とコピー先
        ListBox4.Items.Clear()
        Dim strFileName As String
        Dim strCopyTo As String
        Dim FileName() As String

        ' GetData returns an Object that is assigned to a String array; DragEnter allows only file
        ' drops.
        FileName = e.Data.GetData(DataFormats.FileDrop, False)   '(ファイル名を取得)

        ' Paths on this host are separated by "/"; the code below splits on "\", so the dropped
        ' paths and the target folder are given "\" (MONO_IOMAP maps it back).
        FileName = Array.ConvertAll(FileName, Function(f) f.Replace("/", "\"))
        ' ListBox4 holds the dropped paths for the rest of this handler and is cleared at the
        ' start of each drop.
        ListBox4.Items.AddRange(FileName)

        If ListBox4.Items.Count = 0 Then Exit Sub

        ' A trailing "\" is removed so that strCopyTo & "\" & name has one separator: "C:\"
        ' becomes "C:".
        If Microsoft.VisualBasic.Right(Me.DirListBox1.Path, 1) = "\" Then
            strCopyTo = Microsoft.VisualBasic.Left(Me.DirListBox1.Path, Len(Me.DirListBox1.Path) - 1)
        Else
            strCopyTo = Me.DirListBox1.Path
        End If
        strCopyTo = strCopyTo.Replace("/", "\")

        '------------------------------------------------------------
        '選択されたフォルダ(ディレクトリ)がドロップされたファイルの
        '保存されているフォルダである場合...
        '------------------------------------------------------------
        Dim strFileName2 As String
        Dim strFolder As String
        Dim int3 As Integer

        ' Only the first dropped path is used to find the source folder.
        strFileName = Me.ListBox4.Items.Item(0).ToString
        strFileName2 = ""

        ' This keeps everything up to the last "\" of the first dropped file. "C:\a\b.txt"
        ' gives "C:\a\", and the next step trims it to "C:\a".
        For intj As Integer = 0 To Len(strFileName)
            If InStr(strFileName, "\") > 0 Then
                strFileName2 += Microsoft.VisualBasic.Left(strFileName, InStr(strFileName, "\"))
                strFileName = Microsoft.VisualBasic.Mid(strFileName, InStr(strFileName, "\") + 1)
            Else
                Exit For
            End If
        Next

        ' This drops the final "\" so the folder can be compared with strCopyTo, which was trimmed
        ' the same way.
        strFileName2 = Microsoft.VisualBasic.Left(strFileName2, Len(strFileName2) - 1)

        ' Dropping files into the folder they came from copies nothing. The test is an exact,
        ' case-sensitive string match.
        If strFileName2 = strCopyTo Then
            Exit Sub
        End If

        ' int3 holds the batch answer: 0 asks at each clash, 1 silently copies newer files, 2 asks
        ' about each newer copy, 3 overwrites all, 4 asks about each overwrite.
        int3 = 0

        For intj As Integer = 0 To Me.ListBox4.Items.Count - 1

            strFileName = Me.ListBox4.Items.Item(intj).ToString

            strFolder = Me.ListBox4.Items.Item(intj).ToString
            ' This strips through the last "\" to leave the bare file name, for example
            ' "C:\a\b.txt" gives "b.txt".
            For intk As Integer = 0 To Len(strFolder)
                If InStr(strFolder, "\") = 0 Then
                    Exit For
                End If
                strFolder = Mid(strFolder, InStr(strFolder, "\") + 1)
            Next

            ' Dropped folders are skipped; only files are copied.
            If System.IO.Directory.Exists(strFileName) Then GoTo L100
            ' Dir returning "" means no file of that name exists in the target, so a plain copy
            ' without overwrite is made.
            If Dir(strCopyTo & "\" & strFolder) = "" Then
                System.IO.File.Copy(strFileName, strCopyTo & "\" & strFolder)
                GoTo L100
            Else
                If int3 = 0 Then
                    Select Case MessageBox.Show(strFolder + vbCr + _
                                            "同名のファイルがあります。" + vbCr + vbCr + _
                                            "ファイルのタイムスタンプで、" + vbCr + _
                                            "新しい場合複写　：　「はい」" + vbCr + _
                                            "上書き複写　　　：　「いいえ」" + vbCr + _
                                            "全ての複写を中止：　「キャンセル」" + vbCr, _
                                            "確認", MessageBoxButtons.YesNoCancel, _
                                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                        Case Windows.Forms.DialogResult.Yes
                            ' The "apply to all" question is asked only when more than one path
                            ' was dropped; with one file int3 stays 0.
                            If ListBox4.Items.Count > 1 Then
                                If MessageBox.Show("タイムスタンプが新しい場合、全て複写しますか？", "確認", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                    int3 = 1
                                Else
                                    int3 = 2
                                End If
                            End If
                            ' "Newer" means a strictly later last-write time, not creation time.
                            ' Equal times do not copy.
                            If System.IO.File.GetLastWriteTime(strFileName) > System.IO.File.GetLastWriteTime(strCopyTo & "\" & strFolder) Then
                                System.IO.File.Copy(strFileName, strCopyTo & "\" & strFolder, True)
                            End If

                        Case Windows.Forms.DialogResult.No
                            If ListBox4.Items.Count > 1 Then
                                If MessageBox.Show("全て上書き複写しますか？", "確認", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                    int3 = 3
                                Else
                                    int3 = 4
                                End If
                            End If
                            System.IO.File.Copy(strFileName, strCopyTo & "\" & strFolder, True)

                        Case Else
                            ' Cancel stops the loop and leaves files already copied in place; the
                            ' list is still refreshed below.
                            Exit For
                    End Select

                ElseIf int3 = 1 Then
                    ' Choice 1 copies with no prompt, but only when the source's last-write time
                    ' is strictly later.
                    If System.IO.File.GetLastWriteTime(strFileName) > System.IO.File.GetLastWriteTime(strCopyTo & "\" & strFolder) Then
                        System.IO.File.Copy(strFileName, strCopyTo & "\" & strFolder, True)
                    End If

                ElseIf int3 = 2 Then
                    If MessageBox.Show(strFolder + vbCr + _
                                            "同名のファイルがあります。" + vbCr + vbCr + _
                                            "ファイルのタイムスタンプが新しい場合、" + vbCr + _
                                            "複写しますか？", "確認", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        If System.IO.File.GetLastWriteTime(strFileName) > System.IO.File.GetLastWriteTime(strCopyTo & "\" & strFolder) Then
                            System.IO.File.Copy(strFileName, strCopyTo & "\" & strFolder, True)
                        End If
                    End If

                ElseIf int3 = 3 Then
                    ' Choice 3 overwrites every clashing file without asking.
                    System.IO.File.Copy(strFileName, strCopyTo & "\" & strFolder, True)

                ElseIf int3 = 4 Then
                    If MessageBox.Show(strFolder + vbCr + _
                                            "同名のファイルがあります。" + vbCr + vbCr + _
                                            "上書き複写しますか？", "確認", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        System.IO.File.Copy(strFileName, strCopyTo & "\" & strFolder, True)
                    End If

                End If
            End If
L100:
        Next
        ' Pending window messages are processed before re_flesh is called.
        Application.DoEvents()
        re_flesh()

    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter

        'ドラッグ中のデータがファイルかどうかを調べる

        'ファイルの場合はコピーのカーソル

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            e.Effect = DragDropEffects.Copy  ' 表示コピー
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

End Class
