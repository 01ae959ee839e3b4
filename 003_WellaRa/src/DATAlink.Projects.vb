' Drives the DATAlink form's two file panes and its editor for the property-name list. The editor
' works on KOJIFOLDA, a 20-row table whose column 0 is the name and column 1 the folder path. A
' toggle button shows or hides a second drive, folder and list pane under the first and resizes
' both. The edit mode locks the browsing controls while names are renamed or deleted. Leaving edit
' mode reloads ComboBox1 and points pane 1 at the first row's folder.
Partial Public Class DATAlink
    Inherits System.Windows.Forms.Form



    Private Sub ListView1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles ListView1.QueryContinueDrag
        ' KeyState bit 2 is the right mouse button, so pressing it during a drag cancels the drag.
        If (e.KeyState And 2) = 2 Then
            e.Action = DragAction.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Applies the same right-button cancel rule to the second pane.
    ''' </summary>
    Private Sub ListView2_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles ListView2.QueryContinueDrag
        If (e.KeyState And 2) = 2 Then

            e.Action = DragAction.Cancel
        End If
    End Sub

    ''' <summary>
    ''' DATAformChk records whether the second pane is shown, and each click flips between the two
    ''' layouts.
    ''' </summary>
    Private Sub Button表示追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button表示追加.Click
        If DATAformChk = False Then
            DATAformChk = True
            DATAsaisyoChk = True


            ' A height of at least 520 leaves room for both panes, because the sizes below are
            ' taken from Me.Height.
            If (Me.Height < 520) Then
                Me.Height = 520
            End If

            Button表示追加.Image = PictureBox12.Image
            ToolTip1.SetToolTip(Button表示追加, "DATA表示の減少")

            DriveListBox2.Visible = True
            DirListBox2.Visible = True
            ListView2.Visible = True
            Panel2.Visible = True

            ' The first list gives up the space below it to the second pane. For example, with
            ' Height 600 and FraHeight4 200, ListView1 gets a height of 307 and ListView2 a top of
            ' 355.
            ListView1.Height = Me.Height - FraHeight4 - 93

            Panel1.Top = ListView1.Top + ListView1.Height - Panel1.Height
            DirListBox1.Height = Panel1.Top - DirListBox1.Top - 6

            ListView2.Top = Me.Height - FraHeight4 - 45
            ListView2.Height = FraHeight4
            ListView2.Left = ListView1.Left
            ListView2.Width = ListView1.Width

            DriveListBox2.Top = ListView2.Top
            DriveListBox2.Width = DriveListBox1.Width

            Panel2.Top = ListView2.Top + ListView2.Height - Panel2.Height

            DirListBox2.Top = DriveListBox2.Top + 25
            DirListBox2.Height = Panel2.Top - DirListBox2.Top - 6
            DirListBox2.Width = DirListBox1.Width

            ' DATAsaisyoChk stays True only while the new pane is laid out and refreshed, and is
            ' cleared afterwards.
            re_flesh11()


            DATAsaisyoChk = False

        Else

            DATAformChk = False

            Button表示追加.Image = PictureBox11.Image
            ToolTip1.SetToolTip(Button表示追加, "DATA表示の追加")

            DriveListBox2.Visible = False
            DirListBox2.Visible = False
            ListView2.Visible = False
            Panel2.Visible = False


            ' Restores the single-pane layout, with the first pane's controls stretched back over
            ' the full form height.
            Panel1.Top = Me.Height - 187
            DirListBox1.Height = Me.Height - Panel1.Height - DriveListBox1.Height - 66

            ListView1.Height = Me.Height - 80

        End If

    End Sub

    Private Sub Button同画面_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button同画面.Click
        ' Only copies when the paths differ, so a needless refresh is skipped.
        If (DirListBox2.Path <> DirListBox1.Path) Then

            DriveListBox2.Drive = DriveListBox1.Drive
            DirListBox2.Path = DirListBox1.Path
            re_flesh11()

        End If

    End Sub

    Private Sub Button物件編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button物件編集.Click
        Dim i As Integer
        Dim j As Integer
        ' The browsing controls are hidden or disabled so the table cannot be browsed while names
        ' are edited.
        GroupBox物件削除.Visible = True
        ComboBox1.Enabled = False
        Button物件編集.Enabled = False
        DriveListBox1.Enabled = False
        DirListBox1.Visible = False
        ListView1.Visible = False
        Panel1.Visible = False

        DriveListBox2.Enabled = False
        DirListBox2.Enabled = False
        ListView2.Enabled = False
        Panel2.Enabled = False
        Button物件編集.Enabled = False

        ListBox物件削除.Items.Clear()

        j = 0
        ' Lists the non-empty names from all 20 rows in row order.
        Do
            If KOJIFOLDA(j, 0) <> "" Then
                ListBox物件削除.Items.Add(KOJIFOLDA(j, 0))
            End If
            j = j + 1
        Loop Until j > 19

    End Sub

    '物件編集戻る
    Private Sub Button物件戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button物件戻る.Click
        Dim i As Integer
        GroupBox物件削除.Visible = False
        ComboBox1.Enabled = True
        Button物件編集.Enabled = True
        DriveListBox1.Enabled = True
        DirListBox1.Visible = True
        ListView1.Visible = True
        Panel1.Visible = True
        DriveListBox2.Enabled = True
        DirListBox2.Enabled = True
        ListView2.Enabled = True
        Panel2.Enabled = True
        Button物件編集.Enabled = True
        ComboBox1.Items.Clear()
        i = 0
        ' Rebuilds the combo from the edited table, which may now have fewer or renamed entries.
        Do
            If Not KOJIFOLDA(i, 0) = "" Then
                ComboBox1.Items.Add(KOJIFOLDA(i, 0))
            End If
            i = i + 1
        Loop Until (i > 19)

        ComboBox1.Text = KOJIFOLDA(0, 0)

        DIRsaisyoChk = True
        ' Takes the drive from the first two characters of the row-0 path, for example "C:" from
        ' "C:\Work". DIRsaisyoChk is True only while the drive is set, and is cleared before the
        ' path is assigned.
        Me.DriveListBox1.Drive = Microsoft.VisualBasic.Left(KOJIFOLDA(0, 1), 2)
        DIRsaisyoChk = False
        Me.DirListBox1.Path = KOJIFOLDA(0, 1)
    End Sub

    Private Sub ListBox物件削除_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox物件削除.SelectedIndexChanged
        ' With no selection the index is -1 and PitemSelected stays empty, which the delete and
        ' rename buttons treat as "nothing selected".
        PindexSelected = ListBox物件削除.SelectedIndex
        PitemSelected = ""
        If Not ListBox物件削除.SelectedItem Is Nothing Then
            PitemSelected = ListBox物件削除.SelectedItem.ToString()
        End If

    End Sub

    Private Sub Button物件削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button物件削除.Click
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim KOJIFOLDA_(,) As String
        ReDim KOJIFOLDA_(19, 1)
        If PitemSelected <> "" Then

            If MessageBox.Show("" & PitemSelected & vbCr & "を、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                ' The list index is used as the table row. This works because the table keeps its
                ' non-empty rows packed from row 0, and the compaction below restores that.
                KOJIFOLDA(PindexSelected, 0) = ""

                ListBox物件削除.Items.RemoveAt(PindexSelected)

                ' Copies the remaining rows into KOJIFOLDA_ in their order, with k counting them.
                ' For example, deleting B from A,B,C leaves A and C in rows 0 and 1 and row 2
                ' empty.
                i = 0
                Do
                    If KOJIFOLDA(i, 0) <> "" Then
                        For j = 0 To 1
                            KOJIFOLDA_(k, j) = KOJIFOLDA(i, j)
                        Next j
                        k = k + 1
                    End If
                    i = i + 1
                Loop Until i > 19

                For i = 0 To 19
                    For j = 0 To 1
                        KOJIFOLDA(i, j) = ""
                    Next j
                Next i

                For i = 0 To k - 1
                    For j = 0 To 1
                        KOJIFOLDA(i, j) = KOJIFOLDA_(i, j)
                    Next j
                Next i

            End If
        Else
            MessageBox.Show("物件名が、選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If

    End Sub

    Private Sub Button物件名変更_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button物件名変更.Click

        Dim strSetubi As String
        Dim i As Integer
        Dim j As Integer

        If PitemSelected <> "" Then

            ' InputBox returns an empty string on Cancel, so cancelling falls into the "not
            ' changed" path.
            strSetubi = InputBox("変更する物件名を入力してください。", "物件名変更", PitemSelected)

            If Trim(strSetubi) = "" Then
                MessageBox.Show("物件名は、変更されません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf Trim(strSetubi) = PitemSelected Then
                MessageBox.Show("物件名は、変更されません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Only the name column changes, and the folder path in column 1 is kept.
            KOJIFOLDA(PindexSelected, 0) = Trim(strSetubi)


            ListBox物件削除.Items.Clear()
            j = 0
            Do
                If KOJIFOLDA(j, 0) <> "" Then
                    ListBox物件削除.Items.Add(KOJIFOLDA(j, 0))
                End If
                j = j + 1
            Loop Until j > 19

            MessageBox.Show("物件名を変更しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("物件名が、選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If
    End Sub


End Class
