' Gives the form's ten folder shortcuts and its file list: buttons 11 to 20 switch an edit mode in
' which a name and a folder path are stored in row Tag−11 of KojiFolda, and radio buttons 1 to 10
' open the stored folder. Switching drive or folder feeds DirListBox1 and then re_flesh, which
' rebuilds ListView1 from FileListBox1 with icons and modification times. SyosikiChk is True in
' normal mode and False while a button is being edited. DIRsaisyoChk holds off re_flesh while the
' drive is switched, so the list is built once, for the final folder.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices


Partial Public Class SLMlinks
    Inherits System.Windows.Forms.Form

#Region " 書式設定 "


    '***************************************************************
    '* プログラム名：  書式の設定
    '* 機能概要：      書式の設定をする
    '***************************************************************
    Private Sub 書式変更(sender As Object, e As System.EventArgs) Handles Button20.Click, Button19.Click, _
            Button18.Click, Button17.Click, Button16.Click, Button15.Click, Button14.Click, Button13.Click, _
                Button12.Click, Button11.Click
        ' wresult is True only when the user answers No, so the edit is cancelled before any
        ' control changes.
        Dim wresult As Boolean
        Dim wstr1 As String

        ' SyosikiChk True means normal mode, so this click enters edit mode; a second click while
        ' editing takes the Else branch and leaves it.
        If SyosikiChk Then
            wresult = (MessageBox.Show("選択したボタンの隣の設定を行います。" & vbCr & vbCr & _
                                   "設定が終了したら、同じボタンを押して下さい。" & vbCr & vbCr & _
                                     "よろしいですか？", "ドライブ・フォルダの設定", MessageBoxButtons.YesNo,
                                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No)
            If wresult Then Exit Sub


            ' The name box becomes editable and moves right, and the list drops to Top 168, to
            ' make room for the visible drive and folder pickers.
            Textフォルダ名.ReadOnly = False
            Textフォルダ名.Left = 268
            Textフォルダ名.Width = 228
            Label1.Visible = True
            ' These two flags are flipped before the Select below, which reads SyosikiChk to tell
            ' entering edit mode from leaving it.
            SyosikiChk = False
            SyosikiChk2 = True
            ' The height keeps the bottom edge at the same place: the form height minus 214 here,
            ' against minus 80 in normal mode, matches the 134-pixel shift in Top.
            ListView1.Left = 191
            ListView1.Top = 168
            ListView1.Height = Me.Height - 214
            DriveListBox1.Visible = True
            DirListBox1.Visible = True
            Radio1.Enabled = False
            Radio2.Enabled = False
            Radio3.Enabled = False
            Radio4.Enabled = False
            Radio5.Enabled = False
            Radio6.Enabled = False
            Radio7.Enabled = False
            Radio8.Enabled = False
            Radio9.Enabled = False
            Radio10.Enabled = False
            ' Every shortcut is locked during editing; the Select below re-enables only the
            ' clicked button, so it is the only way out of edit mode.
            Button11.Enabled = False
            Button12.Enabled = False
            Button13.Enabled = False
            Button14.Enabled = False
            Button15.Enabled = False
            Button16.Enabled = False
            Button17.Enabled = False
            Button18.Enabled = False
            Button19.Enabled = False
            Button20.Enabled = False

        Else

            Textフォルダ名.ReadOnly = True
            Textフォルダ名.Left = 191
            Textフォルダ名.Width = 305
            Label1.Visible = False
            SyosikiChk = True
            SyosikiChk2 = False
            ListView1.Left = 191
            ListView1.Top = 34
            ListView1.Height = Me.Height - 80
            DriveListBox1.Visible = False
            DirListBox1.Visible = False
            Radio1.Enabled = True
            Radio2.Enabled = True
            Radio3.Enabled = True
            Radio4.Enabled = True
            Radio5.Enabled = True
            Radio6.Enabled = True
            Radio7.Enabled = True
            Radio8.Enabled = True
            Radio9.Enabled = True
            Radio10.Enabled = True
            Button11.Enabled = True
            Button12.Enabled = True
            Button13.Enabled = True
            Button14.Enabled = True
            Button15.Enabled = True
            Button16.Enabled = True
            Button17.Enabled = True
            Button18.Enabled = True
            Button19.Enabled = True
            Button20.Enabled = True

            ' The edit colour is cleared from all ten buttons because the code does not keep track
            ' of which one was painted.
            Button11.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button12.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button13.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button14.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button15.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button16.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button17.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button18.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button19.BackColor = Color.FromKnownColor(KnownColor.Control)
            Button20.BackColor = Color.FromKnownColor(KnownColor.Control)

        End If


        ' Tag 11 to 20 picks the button and, through Tag−11, row 0 to 9 of KojiFolda; any other
        ' tag returns here with the layout already switched.
        Select Case sender.tag
            Case 11
                Button11.Enabled = True
                ' SyosikiChk False means edit mode has just started: the button is painted pink
                ' and the stored entry is loaded. Otherwise the Select falls through to saving.
                If SyosikiChk = False Then
                    Button11.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 12
                Button12.Enabled = True
                If SyosikiChk = False Then
                    Button12.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 13
                Button13.Enabled = True
                If SyosikiChk = False Then
                    Button13.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 14
                Button14.Enabled = True
                If SyosikiChk = False Then
                    Button14.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 15
                Button15.Enabled = True
                If SyosikiChk = False Then
                    Button15.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 16
                Button16.Enabled = True
                If SyosikiChk = False Then
                    Button16.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 17
                Button17.Enabled = True
                If SyosikiChk = False Then
                    Button17.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 18
                Button18.Enabled = True
                If SyosikiChk = False Then
                    Button18.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 19
                Button19.Enabled = True
                If SyosikiChk = False Then
                    Button19.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case 20
                Button20.Enabled = True
                If SyosikiChk = False Then
                    Button20.BackColor = Color.FromArgb(255, 192, 192)
                    GoTo set_folda
                End If
            Case Else
                Exit Sub
        End Select

        ' An empty or blank name saves nothing, so the old entry stays while the normal layout is
        ' restored.
        If Not Trim(Textフォルダ名.Text) = "" Then
            ' Column 0 of a row holds the display name and column 1 the folder path taken from
            ' DirListBox1. For example, Button13 writes row 2.
            KojiFolda(sender.tag - 11, 0) = Trim(Textフォルダ名.Text)
            KojiFolda(sender.tag - 11, 1) = DirListBox1.Path
            ' After saving, the box shows the path instead of the name, matching what the radio
            ' handler shows.
            Textフォルダ名.Text = DirListBox1.Path

            Select Case sender.tag
                Case 11
                    ' Setting Checked raises CheckedChanged, which opens the saved folder, but
                    ' only if this radio was not already checked.
                    Radio1.Text = KojiFolda(sender.tag - 11, 0)
                    Radio1.Checked = True
                Case 12
                    Radio2.Text = KojiFolda(sender.tag - 11, 0)
                    Radio2.Checked = True
                Case 13
                    Radio3.Text = KojiFolda(sender.tag - 11, 0)
                    Radio3.Checked = True
                Case 14
                    Radio4.Text = KojiFolda(sender.tag - 11, 0)
                    Radio4.Checked = True
                Case 15
                    Radio5.Text = KojiFolda(sender.tag - 11, 0)
                    Radio5.Checked = True
                Case 16
                    Radio6.Text = KojiFolda(sender.tag - 11, 0)
                    Radio6.Checked = True
                Case 17
                    Radio7.Text = KojiFolda(sender.tag - 11, 0)
                    Radio7.Checked = True
                Case 18
                    Radio8.Text = KojiFolda(sender.tag - 11, 0)
                    Radio8.Checked = True
                Case 19
                    Radio9.Text = KojiFolda(sender.tag - 11, 0)
                    Radio9.Checked = True
                Case 20
                    Radio10.Text = KojiFolda(sender.tag - 11, 0)
                    Radio10.Checked = True
            End Select
        End If
        Exit Sub

set_folda:
        ' The stored name goes into the now-editable box, so the user can keep or change it.
        Textフォルダ名.Text = KojiFolda(sender.tag - 11, 0)

        ' An empty path column means the row was never saved, and the pickers fall back to the
        ' drive of the startup folder.
        If Not KojiFolda(sender.tag - 11, 1) = "" Then

            ' Dir with vbDirectory returns an empty string when nothing matches, and that is the
            ' existence test used here.
            wstr1 = Dir(KojiFolda(sender.tag - 11, 1), vbDirectory)

            If wstr1 = "" Then

                MessageBox.Show("指定されたフォルダが、見つかりませんでした。" & vbCr & vbCr & _
                                       "デフォルトのフォルダを表示します。", "情報", MessageBoxButtons.OK,
                                                  MessageBoxIcon.Information)
                ' The name is cleared when the folder is missing, so saving needs a name to be
                ' typed again.
                Textフォルダ名.Text = ""
                DriveListBox1.Drive = Application.StartupPath
            Else
                ' Changing the drive makes DirListBox1 show the drive root and raise Change. The
                ' flag makes that Change skip re_flesh until the real path is set on the next
                ' lines.
                DIRsaisyoChk = True
                ' The first two characters give the drive; the folder list takes the whole path.
                DriveListBox1.Drive = Strings.Left(KojiFolda(sender.tag - 11, 1), 2)
                DIRsaisyoChk = False
                ' With the flag off, setting the path raises DirListBox1 Change once and refreshes
                ' the list for the stored folder.
                DirListBox1.Path = KojiFolda(sender.tag - 11, 1)
            End If
        Else
            DriveListBox1.Drive = Application.StartupPath
        End If

        ' The list is refreshed again here, so it also matches the folder shown when the path was
        ' empty or missing.
        Call re_flesh()
        Exit Sub

    End Sub

#End Region

    ''' <summary>
    ''' Fills KankyoSettei with default settings, kept as strings; only the indexes listed are set,
    ''' and display settings start empty.
    ''' </summary>
    Private Sub 初期環境設定()

        KankyoSettei(0) = "" '表示フォント
        KankyoSettei(1) = "" '表示フォントサイズ
        KankyoSettei(2) = "" '表示強調スタイル
        KankyoSettei(3) = "" '表示色
        KankyoSettei(5) = "" 'フォームの場所x
        KankyoSettei(6) = "" 'フォームの場所y
        KankyoSettei(7) = "" 'フォームの大きさX
        KankyoSettei(8) = "" 'フォームの大きさY
        KankyoSettei(10) = "1" 'アイコン表示
        KankyoSettei(11) = "1" 'デフォルトアイコン使用
        KankyoSettei(15) = "1" '初期表示フォルダ位置
        KankyoSettei(20) = "0" 'バックグランドフォルダチェック
        KankyoSettei(30) = "0" 'ドライブ・フォルダ監視
        ' The monitoring interval default is "5" seconds, which 環境設定読込 turns into 5 with Val.
        KankyoSettei(31) = "5" 'ドライブ・フォルダ監視間隔(秒)
        KankyoSettei(32) = "0" '常駐

    End Sub

    ''' <summary>
    ''' Converts the monitoring, interval and resident settings from strings to numbers with Val,
    ''' which gives 0 for text that does not start with a number.
    ''' </summary>
    Private Sub 環境設定読込()

        ' Any error jumps to L0, which tells the user to delete the saved settings and start with
        ' the defaults; the variables assigned before the error keep their new values.
        On Error GoTo L0

        Kansi = Val(KankyoSettei(30)) 'ドライブ・フォルダ監視
        KansiKankaku = Val(KankyoSettei(31)) 'ドライブ・フォルダ監視間隔(秒)
        JojiKansi = Val(KankyoSettei(32)) '常駐
        Exit Sub

L0:     MessageBox.Show("環境設定の読込に不具合が生じました。" & vbCr & vbCr & _
                        "環境設定の内容を削除し、デフォルトの状態で起動するように" & vbCr & _
                        "しましょう。" & vbCr & vbCr & _
                        "「ファイル」の「環境設定削除」より操作可能", "環境設定読込", MessageBoxButtons.OK,
                                                  MessageBoxIcon.Exclamation)

    End Sub


#Region " ドライブフォルダの選択 "
    '***************************************************************
    '* プログラム名：  ドライブフォルダの選択
    '* 機能説明：　ドライブ・フォルダの選択を変更した時の処理
    '***************************************************************
    Private Sub ドライブフォルダの選択(sender As Object, e As System.EventArgs) Handles Radio10.CheckedChanged, Radio9.CheckedChanged,
        Radio8.CheckedChanged, Radio7.CheckedChanged, Radio6.CheckedChanged, Radio5.CheckedChanged, Radio4.CheckedChanged, Radio3.CheckedChanged,
            Radio2.CheckedChanged, Radio1.CheckedChanged

        Dim wstr1 As String

        ' CheckedChanged also fires on the radio being unchecked, so only the newly checked one
        ' acts.
        If sender.Checked = False Then Exit Sub

        ' This reads KojiFolda by the radio's Tag with no offset, so Radio1 must carry Tag 0 to
        ' read the row that Button11 writes. A radio with an empty path does nothing.
        If Not KojiFolda(sender.tag, 1) = "" Then

            wstr1 = Dir(KojiFolda(sender.tag, 1), vbDirectory)

            If wstr1 = "" Then

                MessageBox.Show("指定されたフォルダが、見つかりませんでした。" & vbCr & vbCr & _
                                            "デフォルトのフォルダを表示します。", "情報", MessageBoxButtons.OK,
                                                   MessageBoxIcon.Information)
                ' For a missing folder the box shows only the drive, and WORKdrive is not updated.
                DriveListBox1.Drive = Application.StartupPath
                Textフォルダ名.Text = DriveListBox1.Drive
            Else
                ' The same pattern as in 書式変更: the drive change is kept from refreshing, and the
                ' path assignment then refreshes once.
                DIRsaisyoChk = True
                DriveListBox1.Drive = Strings.Left(KojiFolda(sender.tag, 1), 2)
                DIRsaisyoChk = False
                DirListBox1.Path = KojiFolda(sender.tag, 1)

                ' WORKdrive records the row of the shortcut last opened.
                WORKdrive = sender.tag
                Textフォルダ名.Text = KojiFolda(sender.tag, 1)
            End If
        End If


    End Sub
#End Region

#Region " フォルダー変更 "
    '***************************************************************
    '* プログラム名：  フォルダー変更
    '* 機能説明：　フォルダの選択を変更した時の処理
    '***************************************************************
    Private Sub DirListBox1_Change(sender As System.Object, e As System.EventArgs) Handles DirListBox1.Change
        ' DIRsaisyoChk is True only between a drive change and the path assignment that follows it
        ' in the shortcut handlers.
        If DIRsaisyoChk = True Then Exit Sub
        Call re_flesh()
    End Sub
#End Region

#Region " ドライブ変更 "
    '***************************************************************
    '* プログラム名：  ドライブ変更
    '* 機能説明：　ドライブの選択を変更した時の処理
    '***************************************************************
    Private Sub DriveListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles DriveListBox1.SelectedIndexChanged
        ' Any drive change moves the folder list to that drive, and its Change event refreshes the
        ' file list unless DIRsaisyoChk is set.
        DirListBox1.Path = DriveListBox1.Drive
    End Sub

#End Region

#Region " Re-flesh "
    '***************************************************************
    '* プログラム名：  Re-flesh
    '* 機能説明：　指定されたドライブ・フォルダー内のファイル名一覧を表示する
    '***************************************************************
    Private Sub re_flesh()

        ' Any error ends the refresh with a message, and the list may be left partly filled.
        On Error GoTo err1

        ' FileListBox1 is the source of file names for everything below; setting its Path reloads
        ' it from the folder selected in DirListBox1.
        FileListBox1.Refresh()                 'ファイル名・ファイル一覧にｾｯﾄ
        FileListBox1.Path = DirListBox1.Path   'フォルダ名を変更する

        ' A root such as C:\ ends in a backslash, so it is cut to C:, and adding "\" and a name
        ' then gives one separator rather than two.
        If Strings.Right(DirListBox1.Path, 1) = "\" Then
            DRIVE_PATH = Strings.Left(DirListBox1.Path, Len(DirListBox1.Path) - 1)
        Else
            DRIVE_PATH = DirListBox1.Path
        End If

        ' ImageList1 and ListBox3 are cleared together because their indexes must stay paired.
        ListView1.Items.Clear()
        ImageList1.Images.Clear()

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()

        ' An empty folder returns here, after clearing, so the list is shown empty.
        If FileListBox1.Items.Count = 0 Then
            Exit Sub
        End If

        ' Lets the form repaint the cleared list before the slower icon and time work begins.
        Application.DoEvents()

        Dim img, i, ii, ff As Integer
        Dim path1, FILE_NAME As String
        Dim Icon As System.Drawing.Icon
        Dim startTime As Single

        '第１アイテム画像設定
        If Check画像.Checked = True Then
            ' ff counts the icons added; while it is 0, ListBox3 is empty and the duplicate check
            ' is skipped.
            ff = 0
            For i = 1 To FileListBox1.Items.Count
                If ff > 0 Then
                    For ii = 0 To ListBox3.Items.Count - 1
                        ' The last four characters serve as the file-type key, e.g. ".txt" for
                        ' a.txt but "jpeg" for b.jpeg; a key already in ListBox3 skips the icon
                        ' extraction.
                        If ListBox3.Items(ii).ToString = Strings.Right(FileListBox1.Items(i - 1).ToString, 4) Then
                            GoTo LOOOOOOP
                        End If
                    Next
                End If
                ' The key and the icon are added in the same step, so the key at index n in
                ' ListBox3 names the image at index n in ImageList1.
                ListBox3.Items.Add(Strings.Right(FileListBox1.Items(i - 1).ToString, 4))
                path1 = DRIVE_PATH & "\" & FileListBox1.Items(i - 1).ToString
                ' The icon is taken from the first file of each type and reused for every other
                ' file with the same last four characters.
                Icon = Drawing.Icon.ExtractAssociatedIcon(path1)
                PictureBox3.Image = Icon.ToBitmap
                ' The bitmap copy survives in PictureBox3 and ImageList1, so the icon handle can
                ' be released here.
                Icon.Dispose()
                ImageList1.Images.Add(PictureBox3.Image)
                ff = ff + 1
LOOOOOOP:
            Next
        End If

        '名前順など並び順設定
        For i = 1 To FileListBox1.Items.Count
            ' FILE_NAME1, FILE_TIME1 and FILE_NAME2 are form fields, so their last values remain
            ' after the refresh.
            FILE_NAME1 = FileListBox1.Items(i - 1).ToString
            FILE_TIME1 = FileDateTime(DRIVE_PATH & "\" & FileListBox1.Items(i - 1).ToString)
            ' Times are made fixed-width, so their text order follows time order: a date-only
            ' value of 10 characters such as yyyy/MM/dd gets " 00:00:00".
            If Len(Trim(FILE_TIME1)) = 10 Then
                FILE_TIME1 = FILE_TIME1 & " 00:00:00"
            Else
                If Len(FILE_TIME1) = 18 Then
                    ' An 18-character value has a one-digit hour: yyyy/MM/dd 9:05:00 becomes
                    ' yyyy/MM/dd 09:05:00, 19 characters, like the rest.
                    FILE_TIME1 = Strings.Left(FILE_TIME1, 10) & " 0" & Mid(FILE_TIME1, 12)
                End If
            End If
            ' ListBox1 holds name;time for name order and ListBox2 holds time;name for time order;
            ' the order shown later follows these lists' item order.
            FILE_NAME2 = FILE_NAME1 & ";" & FILE_TIME1
            ListBox1.Items.Add(FILE_NAME2)

            FILE_NAME2 = FILE_TIME1 & ";" & FILE_NAME1

            ListBox2.Items.Add(FILE_NAME2)
        Next
        If BGworkChk = True Then
            startTime = Microsoft.VisualBasic.Timer
            For ff = 0 To 100
                startTime = 0
                Do Until Microsoft.VisualBasic.Timer - startTime > 1
                Loop
                If BGworkChk = False Then Exit For
            Next
        End If

        ' When Check画像 is off, ImageList1 and ListBox3 stay empty, FindStringExact returns -1, and
        ' items are added with no image.
        ListView1.SmallImageList = ImageList1

        If Radio名前.Checked = True Then
            If Radio昇順.Checked = True Then
                For i = 0 To ListBox1.Items.Count - 1
                    ' ListBox1 holds name;time, so the name is the text before the last semicolon
                    ' and the time is after it.
                    FILE_NAME = Strings.Left(ListBox1.Items(i).ToString, InStrRev(ListBox1.Items(i).ToString, ";") - 1)
                    ' The image index is the position of the file's four-character key in
                    ' ListBox3, which matches its icon's position in ImageList1.
                    img = ListBox3.FindStringExact(Strings.Right(FILE_NAME, 4))
                    ListView1.Items.Add(FILE_NAME, img)
                    ListView1.Items(i).SubItems.Add(Mid(ListBox1.Items(i).ToString, InStrRev(ListBox1.Items(i).ToString, ";") + 1))
                Next
            Else
                If Radio降順.Checked = True Then
                    ' Reading ListBox1 from the end gives descending order. The new item sits at
                    ' Count−1−i: with 5 entries, i = 4 fills item 0.
                    For i = ListBox1.Items.Count - 1 To 0 Step -1
                        FILE_NAME = Strings.Left(ListBox1.Items(i).ToString, InStrRev(ListBox1.Items(i).ToString, ";") - 1)
                        img = ListBox3.FindStringExact(Strings.Right(FILE_NAME, 4))
                        ListView1.Items.Add(FILE_NAME, img)
                        ListView1.Items(ListBox1.Items.Count - 1 - i).SubItems.Add(Mid(ListBox1.Items(i).ToString, InStrRev(ListBox1.Items(i).ToString, ";") + 1))
                    Next
                End If
            End If
        Else
            If Radio昇順.Checked = True Then
                For i = 0 To ListBox2.Items.Count - 1
                    ' In time;name strings the time has no semicolon, so the first semicolon
                    ' splits them even when the file name has one.
                    FILE_NAME = Mid(ListBox2.Items(i).ToString, InStr(ListBox2.Items(i).ToString, ";") + 1)
                    img = ListBox3.FindStringExact(Strings.Right(FILE_NAME, 4))
                    ListView1.Items.Add(FILE_NAME, img)
                    ' The time, the text before the first semicolon, becomes the second column.
                    ListView1.Items(i).SubItems.Add(Strings.Left(ListBox2.Items(i).ToString, InStr(ListBox2.Items(i).ToString, ";") - 1))
                Next
            Else
                If Radio降順.Checked = True Then
                    For i = ListBox2.Items.Count - 1 To 0 Step -1
                        FILE_NAME = Mid(ListBox2.Items(i).ToString, InStr(ListBox2.Items(i).ToString, ";") + 1)
                        img = ListBox3.FindStringExact(Strings.Right(FILE_NAME, 4))
                        ListView1.Items.Add(FILE_NAME, img)
                        ' Same index mapping as the name branch: with 3 entries, i = 2 fills item
                        ' 0 and i = 0 fills item 2. If neither order button is checked, no item is
                        ' added.
                        ListView1.Items(ListBox2.Items.Count - 1 - i).SubItems.Add(Strings.Left(ListBox2.Items(i).ToString, InStr(ListBox2.Items(i).ToString, ";") - 1))
                    Next
                End If
            End If
        End If

        Exit Sub

err1:
        ' Err.Description is shown so the user sees which file or step failed.
        MessageBox.Show("ファイル一覧の表示中に不具合が生じました。" & vbCr & vbCr & _
                        Err.Description, "情報", MessageBoxButtons.OK,
                                                  MessageBoxIcon.Exclamation)

    End Sub

#End Region

End Class
