' Two handlers of this form: one opens DBnomoto in a limited mode after a notice and moves this
' form sideways, the other copies WorkHoWorkData back into HoWorkData and repaints the grid. Both
' use state shared outside these handlers.
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    Private Sub ＤＡＴＡ起動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＤＡＴＡ起動ToolStripMenuItem.Click
        If DBnomotoFormChk = False Then   '重複Formの生成は認めない
            MessageBox.Show("「ＤＡＴＡ」を起動しますが、" _
                          + vbCr _
                          + "使用を制限します。" _
                          + vbCr _
                          + vbCr _
                          + "「ＤＡＴＡ」を通常使用する場合は、" _
                          + vbCr _
                          + "トップ画面から、選択してください。" _
                          + vbCr _
                         , "情報" _
                         , MessageBoxButtons.OK _
                         , MessageBoxIcon.Information _
                         , MessageBoxDefaultButton.Button1 _
                         )
            '　起動画面を表示する、画面の中央
            ' ワーキングエリアのサイズの取得
            Dim r As Rectangle = SystemInformation.WorkingArea
            ' Only Left changes. A form wider than half the working area goes to the right edge,
            ' otherwise its left edge goes to the middle: with a 1920-wide area, an 800-wide form
            ' gets 960 and a 1200-wide one gets 720.
            If Me.Width > r.Width / 2 Then
                Me.Left = r.Width - Me.Width
            Else
                Me.Left = r.Width / 2
            End If
            ButtonChk = True
            DBnomoto.Show()
        End If
    End Sub



    Private Sub Button元に戻す_Click(sender As System.Object, e As System.EventArgs) Handles Button元に戻す.Click
        Dim Result As DialogResult
        Dim ii As Integer
        Dim jj As Integer
        Dim i As Integer
        Dim k As Integer
        Result = MessageBox.Show("並び替え前の状態に戻します。" _
                       + vbCr _
                       + vbCr _
                       + "よろしいですか？" _
                       , "確認" _
                       , MessageBoxButtons.YesNo _
                       , MessageBoxIcon.Question _
                       , MessageBoxDefaultButton.Button1)
        If Result = Windows.Forms.DialogResult.Yes Then
            ' All 151 by 16 cells are copied back, whatever HoWorkDataCount is.
            For ii = 0 To 150
                For jj = 0 To 15
                    HoWorkData(ii, jj) = WorkHoWorkData(ii, jj)
                Next
            Next
            ' Only the first HoWorkDataCount rows are repainted, and array column k goes to grid
            ' column k+1, so column 0 is left as it is.
            For i = 0 To HoWorkDataCount - 1
                For k = 0 To 15
                    Me.DataGrid報告閲覧.Rows(i).Cells(k + 1).Value = HoWorkData(i, k)
                Next
            Next
            ' The grid is now in its pre-sort order, so the sort box is cleared.
            Me.Check報告閲覧並替.Checked = False
        End If
    End Sub
End Class
