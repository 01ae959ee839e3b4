' Runs a two-pane file browser form. Each pane has a drive list, a directory list and a ListView
' that shows the files of the chosen directory with their timestamps and, if turned on, shell
' icons. Choosing a drive sets the directory list path, and its Change event rebuilds that pane
' through re_flesh or re_flesh11. Those methods read the directory through a hidden FileListBox,
' stage "name;time" and "time;name" strings in hidden list boxes, then copy them into the ListView
' in the order the radio buttons select; re_flesh2 and re_flesh12 redo only that last copy. The
' mouse handlers let the user drag the vertical splitter next to the directory column and, when
' DATAformChk is True, the horizontal splitter between the two panes.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class DATAlink
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a splitter drag only for a left-button press inside one of the two splitter zones. It
    ''' records the start geometry of every control that DATAlink_MouseMove shifts, so each move is
    ''' worked out from these fixed originals rather than from controls that have already moved.
    ''' </summary>
    Private Sub DATAlink_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        '境界線移動用：境界線付近で左ボタンが押されたらドラッグ開始
        If e.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
        ' The first zone is the vertical gap between the drive/directory column and the
        ' ComboBox/ListView column, from the top of ListView1 to 45 pixels above the form's
        ' bottom. The second zone is tested only when DATAformChk is True and is the horizontal
        ' gap between ListView1 and ListView2, spanning both columns.
        If (e.X > DriveListBox1.Left + DriveListBox1.Width And e.X < ComboBox1.Left And e.Y > ListView1.Top And e.Y < Me.Height - 45) Or
           (DATAformChk = True And e.X > DriveListBox1.Left And e.X < ComboBox1.Left + ComboBox1.Width And e.Y > ListView1.Top + ListView1.Height And e.Y < ListView2.Top) Then
            IsDragging = True
            ' DiffPoint keeps the press point, and every later size or position is its recorded
            ' origin plus the mouse offset from this point.
            DiffPoint = New Point(e.X, e.Y)
            '現在の位置と大きさを記憶
            DirListWidth = DirListBox1.Width
            ListViewLeft = ListView1.Left
            ListViewWidth = ListView1.Width
            FraHeight1 = ListView1.Height
            FraHeight2 = ListView2.Height
            FraTop2 = ListView2.Top
            FraTop3 = Panel1.Top
            FraTop6 = DirListBox2.Top
        End If
    End Sub

    ''' <summary>
    ''' When no drag is active, this only sets the hover cursor. During a drag, the cursor picked on
    ''' hover decides which splitter moves, so the zone tests here must match those in
    ''' DATAlink_MouseDown.
    ''' </summary>
    Private Sub DATAlink_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If (IsDragging = False) Then
            'マウスカーソルが境界線付近にあるかを調べて、
            'その境界線に応じたカーソルに設定
            If e.X > DriveListBox1.Left + DriveListBox1.Width And e.X < ComboBox1.Left And e.Y > ListView1.Top And e.Y < Me.Height - 45 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.SizeWE
            ElseIf DATAformChk = True And e.X > DriveListBox1.Left And e.X < ComboBox1.Left + ComboBox1.Width And e.Y > ListView1.Top + ListView1.Height And e.Y < ListView2.Top Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.SizeNS
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        Else
            'ドラッグ中
            'ボタンが押されていることを調べる
            If (System.Windows.Forms.Control.MouseButtons And System.Windows.Forms.MouseButtons.Left) <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
            ' The drag direction is read back from Cursor.Current, which the hover branch set to
            ' SizeWE or SizeNS before the button went down.
            If System.Windows.Forms.Cursor.Current Is System.Windows.Forms.Cursors.SizeWE Then
                '境界線の位置とマウスカーソルのX座標の差分だけ、境界線を移動
                If DirListWidth + e.X - DiffPoint.X > 177 And ListViewWidth - e.X + DiffPoint.X > 200 Then
                    ' Each control moves by e.X - DiffPoint.X from its recorded original. The move
                    ' is applied only if the left column stays wider than 177 pixels and the
                    ' ListView wider than 200. For example, with DirListWidth 200 and a drag of
                    ' -30 the column would be 170, so nothing changes and the splitter stops
                    ' there.
                    DriveListBox1.Width = DirListWidth + e.X - DiffPoint.X
                    DirListBox1.Width = DirListWidth + e.X - DiffPoint.X
                    ComboBox1.Left = ListViewLeft + e.X - DiffPoint.X
                    ComboBox1.Width = ListViewWidth - e.X + DiffPoint.X
                    ListView1.Left = ListViewLeft + e.X - DiffPoint.X
                    ListView1.Width = ListViewWidth - e.X + DiffPoint.X
                    DriveListBox2.Width = DirListWidth + e.X - DiffPoint.X
                    DirListBox2.Width = DirListWidth + e.X - DiffPoint.X
                    ListView2.Left = ListViewLeft + e.X - DiffPoint.X
                    ListView2.Width = ListViewWidth - e.X + DiffPoint.X
                    ' The width reached is kept in a form field so it outlasts this drag.
                    FraWidth3 = DirListBox1.Width               '現在の幅を記憶
                End If
            ElseIf System.Windows.Forms.Cursor.Current Is System.Windows.Forms.Cursors.SizeNS Then
                '境界線の位置とマウスカーソルのY座標の差分だけ、境界線を移動
                If (FraHeight1 + e.Y - DiffPoint.Y > 210) And (FraHeight2 - e.Y + DiffPoint.Y > 150) Then

                    ' This is applied only if ListView1 stays taller than 210 pixels and ListView2
                    ' taller than 150. ListView1 grows by the vertical offset while ListView2
                    ' shrinks by the same amount, and the lower pane's panel, drive list and
                    ' directory list shift with the boundary.
                    ListView1.Height = FraHeight1 + e.Y - DiffPoint.Y
                    Panel1.Top = FraTop3 + e.Y - DiffPoint.Y
                    ' Each directory list height comes from the top of the panel below it minus a
                    ' 6-pixel gap, so it must be set after the panel and list tops have moved.
                    DirListBox1.Height = Panel1.Top - 6 - DirListBox1.Top
                    ListView2.Top = FraTop2 + e.Y - DiffPoint.Y
                    ListView2.Height = FraHeight2 - e.Y + DiffPoint.Y
                    DriveListBox2.Top = FraTop2 + e.Y - DiffPoint.Y
                    DirListBox2.Top = FraTop6 + e.Y - DiffPoint.Y
                    DirListBox2.Height = Panel2.Top - 6 - DirListBox2.Top
                    FraHeight4 = ListView2.Height       '現在の高さを記憶
                End If
            End If
        End If
    End Sub

    Private Sub DATAlink_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        '境界線移動用：
        'ドラッグ終了
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Ends the drag, so the next MouseMove goes back to choosing a hover cursor.
            IsDragging = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the first pane each time its directory changes, unless DIRsaisyoChk is True, in
    ''' which case the change is ignored.
    ''' </summary>
    Private Sub DirListBox1_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DirListBox1.Change
        If DIRsaisyoChk = True Then
            Exit Sub
        End If
        re_flesh()             '2020/09/08サブルーチン化
    End Sub


    Private Sub DriveListBox1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DriveListBox1.SelectedIndexChanged
        ' Setting the path raises DirListBox1.Change, which is how a drive choice reaches
        ' re_flesh.
        DirListBox1.Path = DriveListBox1.Drive
    End Sub

    ''' <summary>
    ''' Second-pane counterpart of DirListBox1_Change, rebuilding through re_flesh11.
    ''' </summary>
    Private Sub DirListBox2_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DirListBox2.Change
        If DIRsaisyoChk = True Then
            Exit Sub
        End If
        re_flesh11()
    End Sub


    Private Sub DriveListBox2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DriveListBox2.SelectedIndexChanged
        DirListBox2.Path = DriveListBox2.Drive
    End Sub
    ''' <summary>
    ''' Toggles whether the form stays above other windows. The button image switches between
    ''' PictureBox1 and PictureBox2, and the colour and tooltip change to match.
    ''' </summary>
    Private Sub Check表示前後_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check表示前後.CheckedChanged
        'チェックが入った時
        If Check表示前後.Checked = True Then
            Check表示前後.Image = PictureBox1.Image
            Check表示前後.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Check表示前後.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            ToolTip1.SetToolTip(Check表示前後, "前表示")
            Me.TopMost = True
        Else
            '非チェックの時
            Check表示前後.Image = PictureBox2.Image
            Check表示前後.FlatStyle = System.Windows.Forms.FlatStyle.Standard
            Check表示前後.BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Control)
            ToolTip1.SetToolTip(Check表示前後, "後表示")
            Me.TopMost = False
        End If
    End Sub
    ''' <summary>
    ''' Turns icon display on or off. The new state takes effect only when a pane is rebuilt,
    ''' because re_flesh and re_flesh11 read Check画像 while they extract icons.
    ''' </summary>
    Private Sub Check画像_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check画像.CheckedChanged
        'チェックが入った時
        If Check画像.Checked = True Then
            Check画像.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Check画像.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        Else
            '非チェックの時
            Check画像.FlatStyle = System.Windows.Forms.FlatStyle.Standard
            Check画像.BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Control)
        End If
        ' A rebuild happens only when SaisyoChk is True, and the second pane is rebuilt only when
        ' DATAformChk is True.
        If SaisyoChk = True Then
            re_flesh()             '2020/09/08サブルーチン化
            If DATAformChk = True Then
                re_flesh11()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the first pane from disk. It points FileListBox1 at the chosen directory and clears
    ''' every staging list, then builds one icon per distinct file-name ending when icons are on.
    ''' Each file's name and timestamp are staged twice, in ListBox1 and ListBox2, and ListView1 is
    ''' filled in the order set by Radio名前 and Radio昇順/Radio降順. Any error jumps to L0.
    ''' </summary>
    Private Sub re_flesh()
        '以下はアイコンと日付の表示
        On Error GoTo L0
        FileListBox1.Refresh()
        FileListBox1.Path = DirListBox1.Path
        ' DRIVE_PATH is stored without a trailing backslash, so a root such as "C:\" becomes "C:"
        ' and DRIVE_PATH & "\" & name later builds exactly one separator.
        If VB.Right(DirListBox1.Path, 1) = "\" Then
            DRIVE_PATH = VB.Left(DirListBox1.Path, Len(DirListBox1.Path) - 1)
        Else
            DRIVE_PATH = DirListBox1.Path
        End If
        'SmallIcons を使うので File の名前と Date は抜き出して、非表示列に保持
        'ListBox1に "FILE_NAME" : "DATE" を更新

        ListView1.Items.Clear()
        ImageList1.Images.Clear()
        ImageList2.Images.Clear()        '05/09/12

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        '連続名前を抜く
        ListBox3.Items.Clear()
        '連続名前を抜く終わり

        If FileListBox1.Items.Count = 0 Then
            ' For an empty directory the method returns with ListView1 and all staging lists
            ' already cleared.
            Exit Sub
        End If

        ' Lets pending window messages run before the per-file work below, which can be slow for
        ' large directories.
        System.Windows.Forms.Application.DoEvents()    '他のイベントプロシージャ等に制御を渡す。時間がかかる処理の場合使う。
        Dim Index As Integer
        Dim X As Integer
        Dim icon As System.Drawing.Icon


        If Check画像.Checked = True Then
            Dim path_title_sub As String
            ' ListBox3 and ImageList1 are filled in step, so an ending's position in ListBox3 is
            ' also its icon's index in ImageList1. Files are grouped by their last four
            ' characters. For "a.txt", "b.txt" and "c.bmp", icons are extracted only for "a.txt"
            ' and "c.bmp", giving ".txt" index 0 and ".bmp" index 1.
            For X = 1 To FileListBox1.Items.Count
                ' The duplicate lookup is skipped for the first file because ListBox3 was just
                ' cleared.
                If (X > 1) Then
                    '20201019
                    Index = ListBox3.FindStringExact((VB.Right(FileListBox1.Items(X - 1).ToString, 4)))

                    If Index <> -1 Then
                        Continue For 'X
                    End If
                End If
                ListBox3.Items.Add(VB.Right(FileListBox1.Items(X - 1).ToString, 4))

                path_title_sub = DRIVE_PATH & "\" & FileListBox1.Items(X - 1).ToString
                ' ExtractAssociatedIcon returns the icon the shell associates with this file's
                ' type. Only its bitmap copy is kept, and the icon itself is disposed once that
                ' copy is in the list.
                icon = System.Drawing.Icon.ExtractAssociatedIcon(path_title_sub)
                ImageList1.Images.Add(icon.ToBitmap)
                icon.Dispose()
            Next X
        End If

        'FileListBox1に "FILE_NAME" 'DirListBox1は ChangeでFileName未だ得られず
        For X = 1 To FileListBox1.Items.Count
            FILE_NAME1 = FileListBox1.Items(X - 1).ToString
            ' The FileDateTime value is converted to a string here. The two branches below pad it
            ' to one fixed length, so that every timestamp lines up character by character.
            FILE_TIME1 = (FileDateTime(DRIVE_PATH & "\" & FileListBox1.Items(X - 1).ToString))
            If Len(Trim(FILE_TIME1)) = 10 Then
                FILE_TIME1 = FILE_TIME1 & " 00:00:00"
            ElseIf Len(FILE_TIME1) = 18 Then
                ' Length 10 means a date with no time part, so midnight is appended. Length 18
                ' means a one-digit hour, so a zero is inserted after the 10-character date and
                ' its space; a time part "9:07:02" becomes "09:07:02", giving 19 characters.
                FILE_TIME1 = VB.Left(FILE_TIME1, 10) & " 0" & Mid(FILE_TIME1, 12)
            End If
            ' The name comes first here, for the by-name order. It is split back out at the last
            ' ";".
            FILE_NAME2 = FILE_NAME1 & ";" & FILE_TIME1     'ver1.043
            '通常の並び
            ListBox1.Items.Add(FILE_NAME2)
            ' In this date-first copy the timestamp comes first, so readers split it at the first
            ' ";", and any ";" in the file name stays within the name part.
            FILE_NAME2 = FILE_TIME1 & ";" & FILE_NAME1
            '日付順の並び
            ListBox2.Items.Add(FILE_NAME2)
        Next X

        ''表示の遅延
        If BGworkChk = True Then
            ' Runs only while BGworkChk is True. The loop repeats at most 101 times and exits as
            ' soon as BGworkChk is no longer True.
            Dim b As Single
            b = VB.Timer
            Dim cnt As Integer

            For cnt = 0 To 100
                b = 0
                Do
                Loop Until (VB.Timer - b > 1)
                If BGworkChk <> True Then
                    Exit For
                End If
            Next cnt
        End If

        '一度バッファに書き込んでからListView1にコピーする
        '時間短縮のため。
        ListView1.SmallImageList = ImageList1
        ' Each row's image index is found by looking up the name's last four characters in
        ' ListBox3. When Check画像 is off, ListBox3 is empty, the lookup returns -1 and the rows
        ' show no icon.
        Dim Ziku As Integer
        Dim cnt1 As Integer
        Dim FileNamex As String
        ' Radio名前 selects the name-first list ListBox1, and otherwise the date-first ListBox2 is
        ' used. Radio昇順 or Radio降順 picks the walk direction, and if neither is checked no rows are
        ' added.
        If (Radio名前.Checked = True) Then
            If Radio昇順.Checked = True Then
                For cnt1 = 0 To ListBox1.Items.Count - 1
                    FileNamex = VB.Left(ListBox1.Items(cnt1).ToString, InStrRev(ListBox1.Items(cnt1).ToString, ";") - 1)
                    Ziku = ListBox3.FindStringExact(VB.Right(FileNamex, 4))
                    ListView1.Items.Add(FileNamex, Ziku)
                    ' The timestamp, taken after the last ";", becomes the row's first subitem.
                    ListView1.Items(cnt1).SubItems.Add(Mid(ListBox1.Items(cnt1).ToString, InStrRev(ListBox1.Items(cnt1).ToString, ";") + 1))
                Next
            ElseIf Radio降順.Checked = True Then
                ' The descending loops walk the staging list from its end, so the row just added
                ' has index Count-1-cnt1. With 3 entries, cnt1 = 2 fills row 0 and cnt1 = 0 fills
                ' row 2.
                For cnt1 = ListBox1.Items.Count - 1 To 0 Step -1
                    FileNamex = VB.Left(ListBox1.Items(cnt1).ToString, InStrRev(ListBox1.Items(cnt1).ToString, ";") - 1)
                    Ziku = ListBox3.FindStringExact(VB.Right(FileNamex, 4))
                    ListView1.Items.Add(FileNamex, Ziku)
                    ListView1.Items(ListBox1.Items.Count - 1 - cnt1).SubItems.Add(Mid(ListBox1.Items(cnt1).ToString, InStrRev(ListBox1.Items(cnt1).ToString, ";") + 1))
                Next
            End If
        Else
            If Radio昇順.Checked = True Then
                For cnt1 = 0 To ListBox2.Items.Count - 1
                    ' In date-first entries the name is everything after the first ";", and the
                    ' timestamp is everything before it.
                    FileNamex = Mid(ListBox2.Items(cnt1).ToString, InStr(ListBox2.Items(cnt1).ToString, ";") + 1)
                    Ziku = ListBox3.FindStringExact(VB.Right(FileNamex, 4))
                    ListView1.Items.Add(FileNamex, Ziku)
                    ListView1.Items(cnt1).SubItems.Add(VB.Left(ListBox2.Items(cnt1).ToString, InStr(ListBox2.Items(cnt1).ToString, ";") - 1))
                Next
            ElseIf Radio降順.Checked = True Then
                For cnt1 = ListBox2.Items.Count - 1 To 0 Step -1
                    FileNamex = Mid(ListBox2.Items(cnt1).ToString, InStr(ListBox2.Items(cnt1).ToString, ";") + 1)
                    Ziku = ListBox3.FindStringExact(VB.Right(FileNamex, 4))
                    ListView1.Items.Add(FileNamex, Ziku)
                    ListView1.Items(ListBox2.Items.Count - 1 - cnt1).SubItems.Add(VB.Left(ListBox2.Items(cnt1).ToString, InStr(ListBox2.Items(cnt1).ToString, ";") - 1))
                Next
            End If
        End If
' L0 is reached both after an error and on normal completion. Err.Number is 0 in the second case,
' so a message appears only when something failed.
L0:
        If Err.Number <> 0 Then MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Refills ListView1 from the staging lists left by the last re_flesh, without rereading the
    ''' directory or extracting icons, so the sort radio buttons apply to the current rows with the
    ''' existing ImageList1 indexes. Any error jumps to L0, which only restores the default cursor
    ''' and shows no message.
    ''' </summary>
    Private Sub re_flesh2()
        ''ListView1に一度に代入
        On Error GoTo L0

        ListView1.Items.Clear()
        ' Tests FileListBox1 rather than the staging lists. After re_flesh on an empty directory,
        ' both are empty together.
        If FileListBox1.Items.Count <> 0 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ListView1.SmallImageList = ImageList1


            Dim Ziku As Integer
            Dim cnt1 As Integer
            Dim FileNamex As String
            If (Radio名前.Checked = True) Then
                If Radio昇順.Checked = True Then
                    For cnt1 = 0 To ListBox1.Items.Count - 1
                        FileNamex = VB.Left(ListBox1.Items(cnt1).ToString, InStrRev(ListBox1.Items(cnt1).ToString, ";") - 1)
                        Ziku = ListBox3.FindStringExact(VB.Right(FileNamex, 4))
                        ListView1.Items.Add(FileNamex, Ziku)
                        ListView1.Items(cnt1).SubItems.Add(Mid(ListBox1.Items(cnt1).ToString, InStrRev(ListBox1.Items(cnt1).ToString, ";") + 1))
                    Next
                ElseIf Radio降順.Checked = True Then
                    For cnt1 = ListBox1.Items.Count - 1 To 0 Step -1
                        FileNamex = VB.Left(ListBox1.Items(cnt1).ToString, InStrRev(ListBox1.Items(cnt1).ToString, ";") - 1)
                        Ziku = ListBox3.FindStringExact(VB.Right(FileNamex, 4))
                        ListView1.Items.Add(FileNamex, Ziku)
                        ListView1.Items(ListBox1.Items.Count - 1 - cnt1).SubItems.Add(Mid(ListBox1.Items(cnt1).ToString, InStrRev(ListBox1.Items(cnt1).ToString, ";") + 1))
                    Next
                End If
            Else
                If Radio昇順.Checked = True Then
                    For cnt1 = 0 To ListBox2.Items.Count - 1
                        FileNamex = Mid(ListBox2.Items(cnt1).ToString, InStr(ListBox2.Items(cnt1).ToString, ";") + 1)
                        Ziku = ListBox3.FindStringExact(VB.Right(FileNamex, 4))
                        ListView1.Items.Add(FileNamex, Ziku)
                        ListView1.Items(cnt1).SubItems.Add(VB.Left(ListBox2.Items(cnt1).ToString, InStr(ListBox2.Items(cnt1).ToString, ";") - 1))
                    Next
                ElseIf Radio降順.Checked = True Then
                    For cnt1 = ListBox2.Items.Count - 1 To 0 Step -1
                        FileNamex = Mid(ListBox2.Items(cnt1).ToString, InStr(ListBox2.Items(cnt1).ToString, ";") + 1)
                        Ziku = ListBox3.FindStringExact(VB.Right(FileNamex, 4))
                        ListView1.Items.Add(FileNamex, Ziku)
                        ListView1.Items(ListBox2.Items.Count - 1 - cnt1).SubItems.Add(VB.Left(ListBox2.Items(cnt1).ToString, InStr(ListBox2.Items(cnt1).ToString, ";") - 1))
                    Next
                End If
            End If
        End If

L0:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Second-pane copy of re_flesh. It uses FileListBox2, DRIVE_PATH2, ListBox11/12/13, ImageList3
    ''' and ListView2, and takes its order from Radio名前2, Radio昇順2 and Radio降順2. Staging formats,
    ''' padding and index rules are the same as in the first pane.
    ''' </summary>
    Private Sub re_flesh11()
        '以下はアイコンと日付の表示
        On Error GoTo L0
        FileListBox2.Refresh()
        FileListBox2.Path = DirListBox2.Path
        If VB.Right(DirListBox2.Path, 1) = "\" Then
            DRIVE_PATH2 = VB.Left(DirListBox2.Path, Len(DirListBox2.Path) - 1)
        Else
            DRIVE_PATH2 = DirListBox2.Path
        End If
        'SmallIcons を使うので File の名前と Date は抜き出して、非表示列に保持
        'ListBox11に "FILE_NAME" : "DATE" を更新

        ListView2.Items.Clear()
        ImageList3.Images.Clear()
        ImageList4.Images.Clear()        '05/09/12

        ListBox11.Items.Clear()
        ListBox12.Items.Clear()

        '連続名前を抜く
        ListBox13.Items.Clear()
        '連続名前を抜く終わり

        If FileListBox2.Items.Count = 0 Then
            Exit Sub
        End If

        System.Windows.Forms.Application.DoEvents()    '他のイベントプロシージャ等に制御を渡す。時間がかかる処理の場合使う。
        Dim Index As Integer
        Dim N As Integer
        Dim X As Integer
        Dim icon As System.Drawing.Icon


        If Check画像.Checked = True Then
            Dim path_title_sub As String
            N = 0
            ' ListBox13 positions match ImageList3 indexes in the same way ListBox3 matches
            ' ImageList1.
            For X = 1 To FileListBox2.Items.Count
                If (X > 1) Then
                    '20201019
                    Index = ListBox13.FindStringExact((VB.Right(FileListBox2.Items(X - 1).ToString, 4)))

                    If Index <> -1 Then
                        Continue For 'X
                    End If
                End If
                ListBox13.Items.Add(VB.Right(FileListBox2.Items(X - 1).ToString, 4))

                path_title_sub = DRIVE_PATH2 & "\" & FileListBox2.Items(X - 1).ToString
                icon = System.Drawing.Icon.ExtractAssociatedIcon(path_title_sub)
                ImageList3.Images.Add(icon.ToBitmap)
                icon.Dispose()
            Next X
        End If
        'FileListBox2に "FILE_NAME" 'DirListBox2は ChangeでFileName未だ得られず
        For X = 1 To FileListBox2.Items.Count
            FILE_NAME3 = FileListBox2.Items(X - 1).ToString
            ' Padded exactly as in re_flesh, so the timestamps of both panes share one layout.
            FILE_TIME3 = (FileDateTime(DRIVE_PATH2 & "\" & FileListBox2.Items(X - 1).ToString))
            If Len(Trim(FILE_TIME3)) = 10 Then
                FILE_TIME3 = FILE_TIME3 & " 00:00:00"
            ElseIf Len(FILE_TIME3) = 18 Then
                FILE_TIME3 = VB.Left(FILE_TIME3, 10) & " 0" & Mid(FILE_TIME3, 12)
            End If
            FILE_NAME4 = FILE_NAME3 & ";" & FILE_TIME3     'ver1.043
            '通常の並び
            ListBox11.Items.Add(FILE_NAME4)
            FILE_NAME4 = FILE_TIME3 & ";" & FILE_NAME3
            '日付順の並び
            ListBox12.Items.Add(FILE_NAME4)
        Next X

        ''表示の遅延
        If BGworkChk = True Then
            Dim b As Single
            b = VB.Timer
            Dim cnt As Integer

            For cnt = 0 To 100
                b = 0
                Do
                Loop Until (VB.Timer - b > 1)
                If BGworkChk <> True Then
                    Exit For
                End If
            Next cnt
        End If

        '一度バッファに書き込んでからListView2にコピーする
        '時間短縮のため。
        ListView2.SmallImageList = ImageList3
        Dim Ziku As Integer
        Dim cnt1 As Integer
        Dim FileNamex As String
        If (Radio名前2.Checked = True) Then
            If Radio昇順2.Checked = True Then
                For cnt1 = 0 To ListBox11.Items.Count - 1
                    FileNamex = VB.Left(ListBox11.Items(cnt1).ToString, InStrRev(ListBox11.Items(cnt1).ToString, ";") - 1)
                    Ziku = ListBox13.FindStringExact(VB.Right(FileNamex, 4))
                    ListView2.Items.Add(FileNamex, Ziku)
                    ListView2.Items(cnt1).SubItems.Add(Mid(ListBox11.Items(cnt1).ToString, InStrRev(ListBox11.Items(cnt1).ToString, ";") + 1))
                Next
            ElseIf Radio降順2.Checked = True Then
                ' As in the first pane, the row just added here has index Count-1-cnt1.
                For cnt1 = ListBox11.Items.Count - 1 To 0 Step -1
                    FileNamex = VB.Left(ListBox11.Items(cnt1).ToString, InStrRev(ListBox11.Items(cnt1).ToString, ";") - 1)
                    Ziku = ListBox13.FindStringExact(VB.Right(FileNamex, 4))
                    ListView2.Items.Add(FileNamex, Ziku)
                    ListView2.Items(ListBox11.Items.Count - 1 - cnt1).SubItems.Add(Mid(ListBox11.Items(cnt1).ToString, InStrRev(ListBox11.Items(cnt1).ToString, ";") + 1))
                Next
            End If
        Else
            If Radio昇順2.Checked = True Then
                For cnt1 = 0 To ListBox12.Items.Count - 1
                    FileNamex = Mid(ListBox12.Items(cnt1).ToString, InStr(ListBox12.Items(cnt1).ToString, ";") + 1)
                    Ziku = ListBox13.FindStringExact(VB.Right(FileNamex, 4))
                    ListView2.Items.Add(FileNamex, Ziku)
                    ListView2.Items(cnt1).SubItems.Add(VB.Left(ListBox12.Items(cnt1).ToString, InStr(ListBox12.Items(cnt1).ToString, ";") - 1))
                Next
            ElseIf Radio降順2.Checked = True Then
                For cnt1 = ListBox12.Items.Count - 1 To 0 Step -1
                    FileNamex = Mid(ListBox12.Items(cnt1).ToString, InStr(ListBox12.Items(cnt1).ToString, ";") + 1)
                    Ziku = ListBox13.FindStringExact(VB.Right(FileNamex, 4))
                    ListView2.Items.Add(FileNamex, Ziku)
                    ListView2.Items(ListBox12.Items.Count - 1 - cnt1).SubItems.Add(VB.Left(ListBox12.Items(cnt1).ToString, InStr(ListBox12.Items(cnt1).ToString, ";") - 1))
                Next
            End If
        End If
' As in re_flesh, a message box appears only when an error occurred.
L0:
        If Err.Number <> 0 Then MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Second-pane counterpart of re_flesh2. It refills ListView2 from ListBox11, ListBox12 and
    ''' ListBox13 without reading the disk.
    ''' </summary>
    Private Sub re_flesh12()
        ''ListView2に一度に代入
        On Error GoTo L0

        ListView2.Items.Clear()
        If FileListBox2.Items.Count <> 0 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ListView2.SmallImageList = ImageList3


            Dim Ziku As Integer
            Dim cnt1 As Integer
            Dim FileNamex As String
            If (Radio名前2.Checked = True) Then
                If Radio昇順2.Checked = True Then
                    For cnt1 = 0 To ListBox11.Items.Count - 1
                        FileNamex = VB.Left(ListBox11.Items(cnt1).ToString, InStrRev(ListBox11.Items(cnt1).ToString, ";") - 1)
                        Ziku = ListBox13.FindStringExact(VB.Right(FileNamex, 4))
                        ListView2.Items.Add(FileNamex, Ziku)
                        ListView2.Items(cnt1).SubItems.Add(Mid(ListBox11.Items(cnt1).ToString, InStrRev(ListBox11.Items(cnt1).ToString, ";") + 1))
                    Next
                ElseIf Radio降順2.Checked = True Then
                    For cnt1 = ListBox11.Items.Count - 1 To 0 Step -1
                        FileNamex = VB.Left(ListBox11.Items(cnt1).ToString, InStrRev(ListBox11.Items(cnt1).ToString, ";") - 1)
                        Ziku = ListBox13.FindStringExact(VB.Right(FileNamex, 4))
                        ListView2.Items.Add(FileNamex, Ziku)
                        ListView2.Items(ListBox11.Items.Count - 1 - cnt1).SubItems.Add(Mid(ListBox11.Items(cnt1).ToString, InStrRev(ListBox11.Items(cnt1).ToString, ";") + 1))
                    Next
                End If
            Else
                If Radio昇順2.Checked = True Then
                    For cnt1 = 0 To ListBox12.Items.Count - 1
                        FileNamex = Mid(ListBox12.Items(cnt1).ToString, InStr(ListBox12.Items(cnt1).ToString, ";") + 1)
                        Ziku = ListBox13.FindStringExact(VB.Right(FileNamex, 4))
                        ListView2.Items.Add(FileNamex, Ziku)
                        ListView2.Items(cnt1).SubItems.Add(VB.Left(ListBox12.Items(cnt1).ToString, InStr(ListBox12.Items(cnt1).ToString, ";") - 1))
                    Next
                ElseIf Radio降順2.Checked = True Then
                    For cnt1 = ListBox12.Items.Count - 1 To 0 Step -1
                        FileNamex = Mid(ListBox12.Items(cnt1).ToString, InStr(ListBox12.Items(cnt1).ToString, ";") + 1)
                        Ziku = ListBox13.FindStringExact(VB.Right(FileNamex, 4))
                        ListView2.Items.Add(FileNamex, Ziku)
                        ListView2.Items(ListBox12.Items.Count - 1 - cnt1).SubItems.Add(VB.Left(ListBox12.Items(cnt1).ToString, InStr(ListBox12.Items(cnt1).ToString, ";") - 1))
                    Next
                End If
            End If
        End If

' Reached on success and on error alike, so the wait cursor set above is replaced either way.
L0:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default     'Set the Arrow Mouse
    End Sub

    ''' <summary>
    ''' Recolours every row, not just the one whose check changed: checked rows turn red and the
    ''' rest use the normal window-text colour.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If ListView1.Items.Count > 0 Then
            Dim cnt As Integer
            For cnt = 0 To ListView1.Items.Count - 1
                If ListView1.Items(cnt).Checked = True Then
                    ListView1.Items(cnt).ForeColor = System.Drawing.Color.Red
                Else
                    ListView1.Items(cnt).ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
                End If
            Next cnt
        End If
    End Sub

    ''' <summary>
    ''' Same recolouring for ListView2, skipped entirely while DATAsaisyoChk is True.
    ''' </summary>
    Private Sub ListView2_ItemChecked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView2.ItemChecked
        If DATAsaisyoChk = True Then
            Exit Sub
        End If
        If ListView2.Items.Count > 0 Then
            Dim cnt As Integer
            For cnt = 0 To ListView2.Items.Count - 1
                If ListView2.Items(cnt).Checked = True Then
                    ListView2.Items(cnt).ForeColor = System.Drawing.Color.Red
                Else
                    ListView2.Items(cnt).ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
                End If
            Next cnt
        End If
    End Sub

End Class
