' Copies files dragged from outside the form into the folder currently shown in DirListBox2 when
' they are dropped on ListView2, asking the user what to do when a name already exists. DragEnter
' on either list view accepts only file drops. The dropped paths are staged in ListBox14, each
' file is copied or skipped according to a mode chosen through dialogs, and re_flesh11 runs once
' the loop ends. MouseDown stores a left-button press position in the shared mouseDownPoint and
' MouseUp clears it.
Imports System.IO

Partial Public Class DATAlink
    Inherits System.Windows.Forms.Form

    'マウスのドラッグ開始位置を記憶する
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        ' Only a left press records a start point; any other button resets it to Point.Empty, the
        ' same value MouseUp leaves behind.
        If e.Button = MouseButtons.Left Then mouseDownPoint = New Point(e.X, e.Y) Else mouseDownPoint = Point.Empty
    End Sub

    Private Sub ListView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDown
        If e.Button = MouseButtons.Left Then mouseDownPoint = New Point(e.X, e.Y) Else mouseDownPoint = Point.Empty
    End Sub

    ''' <summary>
    ''' Directories in the drop are skipped, and only files copy into the DirListBox2 folder, which
    ''' is flattened to its last path segment.
    ''' </summary>
    Private Sub ListView2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView2.DragDrop
        Dim i As Integer
        Dim w As Integer
        Dim spath As String
        Dim fullfile As String
        Dim filename As String
        Dim filedate As String
        Dim files As String()
        ' Conflict mode: 0 asks with the full dialog; 1 copies newer files without asking; 2 asks
        ' per file, newer only; 3 overwrites without asking; 4 asks per file before overwriting.
        Dim still As Integer

        ' Cleared first so the list holds only this drop's paths.
        ListBox14.Items.Clear()

        'ドロップされたすべてのファイル名を取得する
        files = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        ' Paths on this host are separated by "/"; the code below splits on "\", so the dropped
        ' paths and the target folder are given "\" (MONO_IOMAP maps it back).
        files = Array.ConvertAll(files, Function(f) f.Replace("/", "\"))
        'すべてのファイルのパスを取得
        ListBox14.Items.AddRange(files)

        ' An empty drop ends here with nothing copied or refreshed.
        If ListBox14.Items.Count = 0 Then Exit Sub

        ' The trailing separator is removed so spath has the same form as the trimmed source
        ' folder it is compared with, for example "C:\dst\" becomes "C:\dst".
        If Microsoft.VisualBasic.Right(Me.DirListBox2.Path, 1) = "\" Then
            spath = Microsoft.VisualBasic.Left(Me.DirListBox2.Path, Len(Me.DirListBox2.Path) - 1)
        Else
            spath = Me.DirListBox2.Path
        End If
        spath = spath.Replace("/", "\")

        ' Only the first dropped item's folder is taken as the source folder of the whole drop.
        fullfile = ListBox14.Items(0).ToString
        filedate = ""

        ' Keeps everything up to the last separator. For example, "C:\a\b.txt" gives "C:\a\"
        ' here and "C:\a" after the trim.
        For i = 0 To Len(fullfile)
            If InStr(fullfile, "\") <= 0 Then Exit For
            filedate = filedate & Microsoft.VisualBasic.Left(fullfile, InStr(fullfile, "\"))
            fullfile = Mid(fullfile, InStr(fullfile, "\") + 1)
        Next
        filedate = Microsoft.VisualBasic.Left(filedate, Len(filedate) - 1)

        ' A drop from the target folder itself is ignored, so files are never copied onto
        ' themselves.
        If filedate = spath Then Exit Sub

        still = 0

        For i = 0 To ListBox14.Items.Count - 1

            fullfile = ListBox14.Items(i).ToString
            filename = ListBox14.Items(i).ToString
            ' Strips each leading segment until no separator is left, so "C:\a\b.txt" gives
            ' "b.txt".
            For w = 0 To Len(filename)
                If InStr(filename, "\") = 0 Then Exit For
                filename = Mid(filename, InStr(filename, "\") + 1)
            Next
            If Directory.Exists(fullfile) Then Continue For
            ' Dir returns an empty string when no file matches, so the plain copy without
            ' overwrite only runs for new names.
            If Dir(spath & "\" & filename) = "" Then
                File.Copy(fullfile, spath & "\" & filename)
            Else
                If still = 0 Then
                    ' Yes copies only when the source is newer, No overwrites, and Cancel or
                    ' closing the dialog stops the remaining copies.
                    Select Case MessageBox.Show(filename & vbCr & "同名のファイルがあります。" & vbCr & vbCr & "ファイルのタイムスタンプで、" & vbCr & "新しい場合複写　：　「はい」" & vbCr & "上書き複写　　　：　「いいえ」" & vbCr & "全ての複写を中止：　「キャンセル」" & vbCr, "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        Case Windows.Forms.DialogResult.Yes
                            ' The follow-up question appears only for multi-item drops; its answer
                            ' sets the mode so later conflicts skip this dialog. A single-file
                            ' drop keeps mode 0.
                            If ListBox14.Items.Count > 1 Then
                                If MessageBox.Show("タイムスタンプが新しい場合、全て複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                    still = 1
                                Else
                                    still = 2
                                End If
                            End If
                            ' Newer is judged by last write time, not creation time.
                            If File.GetLastWriteTime(fullfile) > File.GetLastWriteTime(spath & "\" & filename) Then
                                File.Copy(fullfile, spath & "\" & filename, True)
                            End If
                        Case Windows.Forms.DialogResult.No
                            If ListBox14.Items.Count > 1 Then
                                If MessageBox.Show("全て上書き複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                    still = 3
                                Else
                                    still = 4
                                End If
                            End If
                            File.Copy(fullfile, spath & "\" & filename, True)
                        Case Else
                            ' Leaving the loop still reaches the refresh below, so files copied
                            ' before the cancel are shown.
                            Exit For
                    End Select
                ElseIf still = 1 Then
                    If File.GetLastWriteTime(fullfile) > File.GetLastWriteTime(spath & "\" & filename) Then
                        File.Copy(fullfile, spath & "\" & filename, True)
                    End If
                ElseIf still = 2 Then
                    ' Mode 2 offers only Yes or No for each file, so the remaining copies can no
                    ' longer be cancelled as a group.
                    If MessageBox.Show(filename & vbCr & "同名のファイルがあります。" & vbCr & vbCr & "ファイルのタイムスタンプが新しい場合、" & vbCr & "複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        If File.GetLastWriteTime(fullfile) > File.GetLastWriteTime(spath & "\" & filename) Then
                            File.Copy(fullfile, spath & "\" & filename, True)
                        End If
                    End If
                ElseIf still = 3 Then
                    File.Copy(fullfile, spath & "\" & filename, True)
                ElseIf still = 4 Then
                    If MessageBox.Show(filename & vbCr & "同名のファイルがあります。" & vbCr & vbCr & "上書き複写しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        File.Copy(fullfile, spath & "\" & filename, True)
                    End If
                End If

            End If
        Next

        ' Lets pending window messages, such as repaints after the dialogs close, run before the
        ' refresh.
        Application.DoEvents()

        re_flesh11()

    End Sub

    ''' <summary>
    ''' Any drag that is not a file drop gets None, so the control does not accept it.
    ''' </summary>
    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ListView2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView2.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    ''' <summary>
    ''' Clearing the point ends the press that MouseDown recorded.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        '記憶しているマウスのドラッグ開始位置を解除する
        mouseDownPoint = System.Drawing.Point.Empty
    End Sub

    Private Sub ListView2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseUp
        '記憶しているマウスのドラッグ開始位置を解除する
        mouseDownPoint = System.Drawing.Point.Empty
    End Sub
End Class
