Partial Public Class ATForm
    Inherits System.Windows.Forms.Form

#Region "宛名の追加・修正・表示"

    ''' <summary>
    ''' 宛先タブの表示内容を、InsatuDATA の InsatuNO - 1 行へ入れる（列は 追加Button と同じ）。
    ''' </summary>
    Private Sub RenzokuInsatu1()

        ' 宛名追加のあと何も入力しなかった時は、最後の行を空欄で上書きしない。
        If TuikaDataChk = True And TextBox1.Text = "" And TextBox2.Text = "" And TextBox3.Text = "" And _
           TextBox4.Text = "" And TextBox5.Text = "" Then Exit Sub

        ' Writes into row InsatuNO - 1, so InsatuNO must be at least 1. TextBox1 to 3 go to
        ' columns 2 to 4, and TextBox4 and 5 go to columns 0 and 1. RenzokuInsatu2 reads the same
        ' columns back, so change both together.
        InsatuDATA(InsatuNO - 1, 2) = TextBox1.Text
        InsatuDATA(InsatuNO - 1, 3) = TextBox2.Text
        InsatuDATA(InsatuNO - 1, 4) = TextBox3.Text
        InsatuDATA(InsatuNO - 1, 0) = TextBox4.Text
        InsatuDATA(InsatuNO - 1, 1) = TextBox5.Text
        InsatuDATA(InsatuNO - 1, 5) = 敬称Combo.Text

    End Sub

    ''' <summary>
    ''' InsatuDATA の InsatuNO - 1 行を、宛先タブの入力欄と宛名ラベルのプレビューに表示する。
    ''' </summary>
    Private Sub RenzokuInsatu2()

        TextBox1.Text = InsatuDATA(InsatuNO - 1, 2)
        TextBox2.Text = InsatuDATA(InsatuNO - 1, 3)
        TextBox3.Text = InsatuDATA(InsatuNO - 1, 4)
        TextBox4.Text = InsatuDATA(InsatuNO - 1, 0)
        TextBox5.Text = InsatuDATA(InsatuNO - 1, 1)
        敬称Combo.Text = InsatuDATA(InsatuNO - 1, 5)

        ' The preview labels show the stored row, not the text boxes, so they change only after
        ' the row has been written.
        Label30.Text = InsatuDATA(InsatuNO - 1, 2)
        Label31.Text = InsatuDATA(InsatuNO - 1, 3)
        Label32.Text = InsatuDATA(InsatuNO - 1, 4)
        Label33.Text = InsatuDATA(InsatuNO - 1, 0)
        ' Name 2 and the honorific are joined with a full-width space into one preview line, which
        ' MojiNagasaChk measures as a single item.
        Label34.Text = InsatuDATA(InsatuNO - 1, 1) & "　" & InsatuDATA(InsatuNO - 1, 5)
        ' The enclosure note is not stored in InsatuDATA. It comes straight from 在中Combo, so it is
        ' the same for every entry.
        Label35.Text = 在中Combo.Text

    End Sub

    ''' <summary>
    ''' 表示中の宛名の各項目（プレビュー Label30～35）が、印刷のフォント・サイズ・位置でラベルに
    ''' 収まるかを調べ、はみ出す項目を赤で示す（プレビューと宛先タブの入力欄）。
    ''' </summary>
    Private Sub MojiNagasaChk()

        ' These arrays are parallel. Index N pairs a preview label, its input control, its font,
        ' its size combo and row N of SyuturyokuSettei, in the order postal code, address 1,
        ' address 2, name 1, name 2 with honorific, and enclosure note.
        Dim Moji() As Label = {Label30, Label31, Label32, Label33, Label34, Label35}
        Dim Nyuryoku() As Control = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, 在中Combo}
        ' 印刷と同じフォント（住所２は住所のフォント）とサイズ
        Dim FontMei() As String = {Label14.Text, Label15.Text, Label15.Text, Label16.Text, Label17.Text, Label18.Text}
        Dim FontSize() As ComboBox = {ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5, ComboBox6}

        For N As Integer = 0 To 5
            Dim Hamidasi As Boolean = False
            ' Blank text, or a size that Val reads as 0 or less (non-numeric text included), skips
            ' the measurement and leaves the item uncoloured.
            If Trim(Moji(N).Text) <> "" And Val(FontSize(N).Text) > 0 Then
                Dim F1 As New Font(FontMei(N), CSng(Val(FontSize(N).Text)), FontStyle.Regular)
                Dim sz As Size = TextRenderer.MeasureText(Moji(N).Text, F1)
                F1.Dispose()
                ' 画面のピクセル × MMPI = mm。位置（mm）＋文字の幅・高さがラベルの横・縦の長さを超えるか。
                Hamidasi = Val(SyuturyokuSettei(N, 2)) + sz.Width * MMPI > LabelNagasa(2) Or _
                           Val(SyuturyokuSettei(N, 3)) + sz.Height * MMPI > LabelNagasa(3)
            End If
            ' Overflow in either direction marks the item. A 10 mm position plus text measuring 80
            ' mm gives 90 mm, which turns red on a label 86 mm wide.
            If Hamidasi = True Then
                Moji(N).ForeColor = Color.Red
                Nyuryoku(N).ForeColor = Color.Red
            Else
                ' Color.Empty makes each control fall back to its inherited colour, so an item
                ' that fits again loses the red.
                Moji(N).ForeColor = Color.Empty
                Nyuryoku(N).ForeColor = Color.Empty
            End If
        Next

    End Sub

    ''' <summary>
    ''' 新しい宛名の入力を、一覧の最後に始める。入力中の新しい宛名があれば、先に最後へ加える
    ''' （移動と同じ）。追加した宛名は、移動・追加Button・次の宛名追加で一覧に入る。
    ''' </summary>
    Private Sub 宛名追加ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 宛名追加ToolStripMenuItem.Click

        ' A pending entry with text in any of the five boxes is counted first. Count and position
        ' both grow by one, and RenzokuInsatu1 writes it to the new last row. A pending entry with
        ' all five boxes blank is dropped.
        If TuikaDataChk = True Then
            If TextBox1.Text <> "" Or _
                   TextBox2.Text <> "" Or _
                   TextBox3.Text <> "" Or _
                   TextBox4.Text <> "" Or _
                   TextBox5.Text <> "" Then
                InsatuCount = InsatuCount + 1
                InsatuNO = InsatuNO + 1
                RenzokuInsatu1()
            End If
        End If

        ' The move handlers copy the text boxes back only while tab 0 is selected.
        TabControl1.SelectedIndex = 0
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        敬称Combo.Text = "様"

        ' 追加Button・移動の TuikaDataChk の処理は、InsatuNO + 1 行目（最後の次）に入れる。
        InsatuNO = InsatuCount
        TuikaDataChk = True

        ' With 3 entries this shows 3 / 3 while the fourth is typed. Moving forward or to the last
        ' entry then counts it and shows 4 / 4.
        Label13.Text = InsatuNO & " / " & InsatuCount
        Label49.Text = InsatuNO & " / " & InsatuCount
        Label72.Text = InsatuNO & " / " & InsatuCount

        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' 表示中の宛名を、入力欄の内容に書き換える。
    ''' </summary>
    Private Sub 宛名修正ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 宛名修正ToolStripMenuItem.Click

        ' 入力中の新しい宛名は、修正ではなく追加で入れる。
        If InsatuCount = 0 Or TuikaDataChk = True Then Exit Sub
        ' Button2 (No) is the default, so Enter cancels.
        If MessageBox.Show("表示内容で、修正します。" & vbCr & vbCr & _
        "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                 Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Writes the text boxes into the shown row, then reloads them so the preview labels show
        ' the corrected entry before the overflow check.
        RenzokuInsatu1()
        RenzokuInsatu2()

        MojiNagasaChk()

    End Sub

#End Region

#Region "タブ・ラベル割付"

    ''' <summary>
    ''' タブを移る時、そのタブで直した内容を、他のタブと印刷・終了時の保存が読む所へ入れる：
    ''' 宛先タブの表示内容を InsatuDATA へ、宛名ラベルタブのフォント（Label14～18）・サイズ
    ''' （ComboBox1～6）・位置（TextBox7～18）・印字補正（TextBox19, 20）を SyuturyokuSettei と
    ''' TopPrnHosei, LeftPrnHosei へ。プレビューも新しい内容で表示し直す。
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click

        ' A pending new entry is not written to InsatuDATA here. It stays in the text boxes.
        If InsatuCount > 0 And TuikaDataChk = False Then
            RenzokuInsatu1()
            RenzokuInsatu2()
        End If

        ' Row N follows the item order of MojiNagasaChk. Column 0 holds the font name, 1 the size
        ' text, 2 the horizontal position and 3 the vertical position.
        SyuturyokuSettei(0, 0) = Label14.Text
        SyuturyokuSettei(1, 0) = Label15.Text
        SyuturyokuSettei(2, 0) = Label15.Text       '住所２は住所のフォント
        SyuturyokuSettei(3, 0) = Label16.Text
        SyuturyokuSettei(4, 0) = Label17.Text
        SyuturyokuSettei(5, 0) = Label18.Text

        SyuturyokuSettei(0, 1) = ComboBox1.Text
        SyuturyokuSettei(1, 1) = ComboBox2.Text
        SyuturyokuSettei(2, 1) = ComboBox3.Text
        SyuturyokuSettei(3, 1) = ComboBox4.Text
        SyuturyokuSettei(4, 1) = ComboBox5.Text
        SyuturyokuSettei(5, 1) = ComboBox6.Text

        ' These must be stored before MojiNagasaChk runs at the end, because it reads positions
        ' from SyuturyokuSettei while it reads sizes straight from the combos.
        SyuturyokuSettei(0, 2) = TextBox7.Text
        SyuturyokuSettei(0, 3) = TextBox8.Text
        SyuturyokuSettei(1, 2) = TextBox9.Text
        SyuturyokuSettei(1, 3) = TextBox10.Text
        SyuturyokuSettei(2, 2) = TextBox11.Text
        SyuturyokuSettei(2, 3) = TextBox12.Text
        SyuturyokuSettei(3, 2) = TextBox13.Text
        SyuturyokuSettei(3, 3) = TextBox14.Text
        SyuturyokuSettei(4, 2) = TextBox15.Text
        SyuturyokuSettei(4, 3) = TextBox16.Text
        SyuturyokuSettei(5, 2) = TextBox17.Text
        SyuturyokuSettei(5, 3) = TextBox18.Text

        TopPrnHosei = Val(TextBox19.Text)
        LeftPrnHosei = Val(TextBox20.Text)

        DefKankyo2()
        ラベル割付Picture.Refresh()
        MojiNagasaChk()

    End Sub

    ''' <summary>
    ''' 左に1枚のラベル（0.7倍、プレビューの Label30～35 が乗る）、右に用紙の2列×6段を描き、
    ''' 印刷を始める位置 LabelIchi の枠に色を付ける。枠は ラベル割付Picture_MouseUp の当たり判定と同じ
    ''' （幅90×高さ40、LeL・ToL ずらし）。
    ''' </summary>
    Private Sub ラベル割付Picture_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ラベル割付Picture.Paint

        With e.Graphics

            ' Dividing by MMPI turns mm into pixels. The single label is drawn 5 mm in, at 0.7 of
            ' its width and height.
            .FillRectangle(Brushes.White, CInt(5 / MMPI), CInt(5 / MMPI), _
                CInt(LabelNagasa(2) * 0.7 / MMPI), CInt(LabelNagasa(3) * 0.7 / MMPI))

            For N As Integer = 1 To 12
                ' Frames run left to right, then down. For N = 5, (4 Mod 2) = 0 and 4 \ 2 = 2,
                ' giving x 315 + LeL and y 35 + ToL + 80.
                Dim Waku As New Rectangle(315 + LeL + ((N - 1) Mod 2) * 90, 35 + ToL + ((N - 1) \ 2) * 40, 90, 40)
                ' If LabelIchi is outside 1 to 12, every frame stays white.
                If N = LabelIchi Then
                    .FillRectangle(Brushes.PaleTurquoise, Waku)
                Else
                    .FillRectangle(Brushes.White, Waku)
                End If
                .DrawRectangle(Pens.Black, Waku)
                ' The number is drawn after the fill and the border so it stays visible, 3 pixels
                ' inside the frame's corner.
                .DrawString(CStr(N), Me.Font, Brushes.Gray, Waku.X + 3, Waku.Y + 3)
            Next

        End With

    End Sub

#End Region

End Class
