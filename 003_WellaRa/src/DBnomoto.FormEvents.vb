' Runs the record form that browses entries of the 業務記録 table in the Jet database 業務記録3.mdb under
' DATADRIVE. Load sizes and places the window, clamps the shared record pointer bMark to the
' highest 設計INDEX, resets the shared form flags, fills the combo lists, and then either loads a
' record or prepares an empty one. FormClosing asks about unsaved changes and hands control back
' to M_Menu or HoEtuHen. Search and Add both read the shared flags. Search sets DataKenChk before
' closing so that FormClosing skips its own prompts. Add sets Tuika_chk, which keeps the form from
' closing until the add is finished.
Imports System.Data.OleDb

Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    Private Sub DBnomoto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Mono raises Load again each time the window is re-created (ShowInTaskbar changes): the
        ' form is set up once, as on Windows. Mono then makes the controls' windows anew in the order of
        ' Controls, each on top of those before: the small buttons' panel, put last, stays above the menu.
        If LoadChk = True Then Panel上下階枠.SendToBack() : Exit Sub
        ' Set only after the guard above, so sizing, flag resets and combo filling run just on the
        ' first Load.
        LoadChk = True

        Me.Width = 1040

        'ﾓﾆﾀｰのﾜｰｷﾝｸﾞｴﾘｱを取り出します。
        Dim workRect As System.Drawing.Rectangle = System.Windows.Forms.SystemInformation.WorkingArea
        'フォームの中央部分に表示する
        If HoEtuHenFormChk = False Then
            ' Centres the form horizontally; on a 1920-pixel work area this gives Left = (1920 -
            ' 1040) / 2 = 440.
            Me.Left = (workRect.Width - Me.Width) / 2
        Else
            ' When opened from HoEtuHen the form goes in the left half. With a 1920 width, 1040 >
            ' 960, so Left is 0. With a 2560 width, Left = 1280 - 1040 = 240, so the right edge
            ' meets the screen centre.
            If Me.Width > workRect.Width / 2 Then
                Me.Left = 0
            Else
                Me.Left = workRect.Width / 2 - Me.Width
            End If
        End If
        'フォームの上部に表示する
        Me.Top = workRect.Top
        'フォームの大きさを設定する
        '上下左右の余白部分を除いた領域にあわせて大きさを変える
        If workRect.Height >= 790 Then
            ' Height is capped at 790 and shrinks to the work area on smaller screens.
            Me.Height = 790
        Else
            Me.Height = workRect.Height
        End If


        Dim Password1, Password2 As String

        Password1 = ""
        Password2 = ""

        ' GetSetting reads the per-user VB settings store and returns "" when the key is absent; a
        ' non-empty value reveals the export menu item and its separator.
        Password1 = GetSetting("JmsyrNet4", "User", "PassWord1", "")

        If Not Password1 = "" Then
            書類報酬エクスToolStripMenuItem.Visible = True
            ToolStripSeparator9.Visible = True
        End If

        ' Fill opens and closes the connection itself, so no explicit Open is needed; the objects
        ' are disposed by hand below.
        Dim Connection1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim Command1 As OleDbCommand = Connection1.CreateCommand
        Dim Adapter1 As New OleDbDataAdapter(Command1)
        Dim DataTable1 As New DataTable

        Command1.CommandText = "SELECT * FROM 業務記録 ORDER BY 設計INDEX ASC"
        Adapter1.Fill(DataTable1)

        ' With no rows there is nothing to show: bMark becomes 0 and every input group is disabled
        ' until the user starts with DATA追加.
        If DataTable1.Rows.Count = 0 Then
            bMark = 0
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
            GroupBox5.Enabled = False
            GroupBox6.Enabled = False
            GroupBox7.Enabled = False
            GroupBox10.Enabled = False
            TabControl1.Enabled = False

            MessageBox.Show("データベース内容が入力されていません。" & Chr(13) & "「DATA追加」ボタンを押して、始めます。" & Chr(13) & Chr(13) & "詳細は、ＨＰ掲載の操作説明書をご覧下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf DataTable1.Rows.Count > 0 Then
            ' Rows are sorted ascending, so the last row holds the largest 設計INDEX. For example, a
            ' bMark of 15 with a largest index of 12 becomes 12.
            If bMark > Val(DataTable1.Rows.Item(DataTable1.Rows.Count - 1).Item("設計INDEX")) Then
                bMark = Val(DataTable1.Rows.Item(DataTable1.Rows.Count - 1).Item("設計INDEX"))
            End If
            ' A zero bMark with rows present also jumps to the last record.
            If bMark = 0 Then 'ふとしたはずみので
                bMark = Val(DataTable1.Rows.Item(DataTable1.Rows.Count - 1).Item("設計INDEX"))
            End If
        End If

        DataTable1.Dispose()
        Adapter1.Dispose()
        Command1.Dispose()
        Connection1.Dispose()

        ' DBnomotoFormChk marks this form as open. Clearing the three transition flags means a
        ' later close runs the full check in FormClosing unless Search or another transition sets
        ' one.
        DataHenkouChk = False
        DBnomotoFormChk = True
        DBgyosyaFormChk = False
        DataLkidoChk = False
        DataKenChk = False
        DataWorkChk = False

        Panelベース.Top = 29
        Panelベース.Left = 5

        Panel上.Top = 0
        Panel上.Left = 0

        '編集用右側パネル
        Panel編集.Top = (Panelベース.Height - Panel編集.Height) / 2
        Panel編集.Left = (Panelベース.Width - Panel編集.Width) / 2

        '印刷ﾌﾟﾚﾋﾞｭｰ右側パネル
        Panel印刷.Top = (Panelベース.Height - Panel印刷.Height) / 2
        Panel印刷.Left = (Panelベース.Width - Panel印刷.Width) / 2

        Radio参照ページ.Checked = True
        Radio表示プレビュー.Checked = True

        Write_chk = False

        ' While Tuika_chk is True, FormClosing cancels every close, so it must start False.
        Tuika_chk = False

        MODORUTOKI = False

        If TextSentakuChk = True Then
            テキスト全選択ToolStripMenuItem.Checked = True
        Else
            テキスト全選択ToolStripMenuItem.Checked = False
        End If

        ' When HAYAIMONOGATI is False every add, update, backup and import entry is disabled, and
        ' 追加_Click also refuses to run.
        If HAYAIMONOGATI = False Then
            Button追加.Enabled = False
            Button更新.Enabled = False
            DATA追加ToolStripMenuItem.Enabled = False
            DATA更新ToolStripMenuItem.Enabled = False
            業務記録のバックアップToolStripMenuItem.Enabled = False
            業務記録BackDataからコピーToolStripMenuItem.Enabled = False
            設計INDEXの最適化ToolStripMenuItem.Enabled = False
            新確認申請DATA読込ToolStripMenuItem.Enabled = False
            FD申請DATA読込ToolStripMenuItem.Enabled = False
            読込ToolStripMenuItem.Enabled = False
            編集確認ToolStripMenuItem.Enabled = False
            全削除ToolStripMenuItem.Enabled = False
        Else
            hsd_chk() '端数処理DATAの読み込み
            保存ToolStripMenuItem.Enabled = False
        End If

        編集ToolStripMenuItem.Visible = False

        初期入力()

        ' A positive bMark points at an existing record to load; otherwise ＤＢ変更 is called instead.
        If bMark > 0 Then
            ＤＢ読込()
        Else
            ＤＢ変更()
        End If

        ' The link name is consumed once: the flag is cleared, and DataLinkNo 1–4 picks the text
        ' box, while any other number leaves all four unchanged.
        If DATALINK_chk = True Then
            DATALINK_chk = False
            Select Case DataLinkNo
                Case 1
                    Textリンク１.Text = DataLinkName
                Case 2
                    Textリンク２.Text = DataLinkName
                Case 3
                    Textリンク３.Text = DataLinkName
                Case 4
                    Textリンク４.Text = DataLinkName
            End Select
        End If

        ' Each list starts with an empty item so the field can be left blank.
        Combo用途地域.Items.Clear()
        Combo防火地域.Items.Clear()
        Combo日影規制.Items.Clear()
        Combo工事種別.Items.Clear()

        Combo用途地域.Items.Add("")
        Combo用途地域.Items.Add("第１種低層住居専用地域")
        Combo用途地域.Items.Add("第２種低層住居専用地域")
        Combo用途地域.Items.Add("第１種中高層住居専用地域")
        Combo用途地域.Items.Add("第２種中高層住居専用地域")
        Combo用途地域.Items.Add("第１種住居地域")
        Combo用途地域.Items.Add("第２種住居地域")
        Combo用途地域.Items.Add("準住居地域")
        Combo用途地域.Items.Add("近隣商業地域")
        Combo用途地域.Items.Add("商業地域")
        Combo用途地域.Items.Add("準工業地域")
        Combo用途地域.Items.Add("工業地域")
        Combo用途地域.Items.Add("工業専用地域")
        Combo用途地域.Items.Add("高層住居地域")
        Combo用途地域.Items.Add("指定なし")

        Combo防火地域.Items.Add("")
        Combo防火地域.Items.Add("防火地域")
        Combo防火地域.Items.Add("準防火地域")
        Combo防火地域.Items.Add("指定なし")

        Combo日影規制.Items.Add("")
        Combo日影規制.Items.Add("規制地域・日影図作成")
        Combo日影規制.Items.Add("規制地域・日影図なし")
        Combo日影規制.Items.Add("規制なし")

        Combo工事種別.Items.Add("")
        Combo工事種別.Items.Add("新築")
        Combo工事種別.Items.Add("増築")
        Combo工事種別.Items.Add("改築")
        Combo工事種別.Items.Add("用途変更")
        Combo工事種別.Items.Add("大規模修繕")
        Combo工事種別.Items.Add("大規模模様替")

        ComboFont.Items.Clear()
        ComboFont.Items.Add("ＭＳ ゴシック")
        ComboFont.Items.Add("ＭＳ 明朝")

        ' Fixes the stacking order: the edit panel is on top, the print panel below it, and the
        ' base panel at the back.
        Panel印刷.BringToFront()
        Panel編集.BringToFront()
        Panelベース.SendToBack()

        Panel上.Select()

        Panel報告閲覧.Left = 5
        Panel報告閲覧.Top = 140

        ' Sets fixed widths for the first four columns; the grid must already have at least four
        ' columns or the Item lookup throws.
        DataGridView報告閲覧.Columns().Item(0).Width = 50
        DataGridView報告閲覧.Columns().Item(1).Width = 100
        DataGridView報告閲覧.Columns().Item(2).Width = 100
        DataGridView報告閲覧.Columns().Item(3).Width = 315

        ' When shown for HoEtuHen, file, search, print, add and link actions are switched off.
        If HoEtuHenFormChk = True Then
            ファイルToolStripMenuItem.Enabled = False
            検索ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            Button業務日報.Enabled = False
            Button検索.Enabled = False
            Button追加.Enabled = False
            Buttonワーク.Enabled = False
            Buttonリンク１.Enabled = False
            Buttonリンク２.Enabled = False
            Buttonリンク３.Enabled = False
            Buttonリンク４.Enabled = False
        End If

    End Sub

    Private Sub DBnomoto_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A close caused by a move to another form (link, search or work) sets one of these flags,
        ' so none of the steps below run.
        If DataLkidoChk = False And DataKenChk = False And DataWorkChk = False Then

            ' Closing is refused outright while an addition is pending.
            If Tuika_chk = True Then
                e.Cancel = True
            Else

                ' The flag is cleared first so that only ＤＢ変更チェック can raise it for this check.
                DataHenkouChk = False
                ＤＢ変更チェック()

                If DataHenkouChk = True Then
                    ' Button2 (No) is the default, so pressing Enter keeps the form open.
                    If MessageBox.Show("DATAが変更されています。" & Chr(13) & Chr(13) & "終了しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                ' A second confirmation is asked when HoEtuDataCount is above zero.
                If HoEtuDataCount > 0 Then
                    If MessageBox.Show("報告・閲覧DATAが保存されています。" & Chr(13) & Chr(13) & "終了しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                ' The current record pointer is kept in KankyoSettei before the menu is restored.
                KankyoSettei(21) = bMark '閲覧順
                DATALINK_chk = False
                DBnomotoFormChk = False

                ' Returns to M_Menu centred vertically, shown in the taskbar, enabled and
                ' activated. When opened from HoEtuHen, that form is centred horizontally instead.
                If HoEtuHenFormChk = False Then
                    '画面中央に配置する 
                    Dim workRect As System.Drawing.Rectangle = System.Windows.Forms.SystemInformation.WorkingArea
                    M_Menu.Top = (workRect.Height - M_Menu.Height) / 2
                    M_Menu.ShowInTaskbar = True
                    M_Menu.Enabled = True
                    M_Menu.Activate()
                Else
                    Dim workRect As System.Drawing.Rectangle = System.Windows.Forms.SystemInformation.WorkingArea
                    HoEtuHen.Left = (workRect.Width - HoEtuHen.Width) / 2    'フォームの中央部分に表示する
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps an open child form above this one, checked in the order DBkensaku, DBgyosya, DATAlink,
    ''' XMLyomokomi; only the first open one is raised.
    ''' </summary>
    Private Sub DBnomoto_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If DBkensakuFormChk = True Then
            DBkensaku.BringToFront()
        ElseIf DBgyosyaFormChk = True Then
            DBgyosya.BringToFront()
        ElseIf DATAlinkFormChk = True Then
            DATAlink.BringToFront()
        ElseIf XMLyomokomiChk = True Then
            XMLyomokomi.BringToFront()
        End If

    End Sub

    Private Sub 検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索ToolStripMenuItem.Click, Button検索.Click

        DataHenkouChk = False
        ＤＢ変更チェック()

        ' Same unsaved-change check as FormClosing, but No only cancels the move to search.
        If DataHenkouChk = True Then
            If MessageBox.Show("DATAが変更されています。" & Chr(13) & Chr(13) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Set before Close so that FormClosing skips its prompts and the menu restore.
        DataKenChk = True

        DBkensaku.Show()
        Me.Close()

    End Sub

    Private Sub 追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DATA追加ToolStripMenuItem.Click, Button追加.Click

        ' Adding is refused when HAYAIMONOGATI is False, which Load also reflects by disabling the
        ' add controls.
        If HAYAIMONOGATI = False Then
            Exit Sub
        End If

        Dim Connection1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim Command1 As OleDbCommand = Connection1.CreateCommand
        Dim Adapter1 As New OleDbDataAdapter(Command1)
        Dim DataTable1 As New DataTable

        Command1.CommandText = "SELECT 設計INDEX FROM 業務記録 ORDER BY 設計INDEX ASC"
        Adapter1.Fill(DataTable1)

        Dim Tuika_bMake As String

        ' The new index is one past the largest. An empty table gives "1", and a last 設計INDEX of
        ' 27 gives "28" after implicit conversion to String.
        If DataTable1.Rows.Count = 0 Then
            Tuika_bMake = "1"
        Else
            Tuika_bMake = Val(DataTable1.Rows.Item(DataTable1.Rows.Count - 1).Item("設計INDEX")) + 1
        End If

        Dim DataCount As Integer = DataTable1.Rows.Count

        DataTable1.Dispose()
        Adapter1.Dispose()
        Command1.Dispose()
        Connection1.Dispose()

        ' Unless PassWord equals PassS & PassY & PassM, adding is stopped when the table holds
        ' exactly 10 records.
        If PassWord <> PassS & PassY & PassM And DataCount = 10 Then
            MessageBox.Show("現在、登録物件が１０件です。" & Chr(13) & Chr(13) & _
                            "これ以上、追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The record is written only by DATA更新 later; here the form is just prepared.
        If MessageBox.Show("DATAを追加する準備をします。" & Chr(13) & "入力後、「DATA更新」で、確定" & Chr(13) & _
            "しますので、必ず押して下さい。" & Chr(13) & Chr(13) & "よろしいですか？", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        GroupBox3.Enabled = True
        GroupBox4.Enabled = True
        GroupBox5.Enabled = True
        GroupBox6.Enabled = True
        GroupBox7.Enabled = True
        GroupBox10.Enabled = True
        TabControl1.Enabled = True

        ' From here FormClosing cancels any close until the addition is completed.
        Tuika_chk = True

        初期入力()
        ' The computed index is filled in after 初期入力 so that it stays in the new record's field.
        Text設計INDEX.Text = Tuika_bMake
        ' Navigation, search, backup, import, print and exit are disabled so that the pending
        ' record cannot be left by moving elsewhere.
        Button検索.Enabled = False
        Button追加.Enabled = False
        Buttonワーク.Enabled = False
        Button終了.Enabled = False
        DATA追加ToolStripMenuItem.Enabled = False
        DATA削除ToolStripMenuItem.Enabled = False
        業務記録のバックアップToolStripMenuItem.Enabled = False
        業務記録BackDataからコピーToolStripMenuItem.Enabled = False
        設計INDEXの最適化ToolStripMenuItem.Enabled = False
        FD申請DATA読込ToolStripMenuItem.Enabled = False
        編集DATAToolStripMenuItem.Enabled = False
        終了ToolStripMenuItem.Enabled = False
        検索ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        最初ToolStripMenuItem.Enabled = False
        前ToolStripMenuItem.Enabled = False
        次ToolStripMenuItem.Enabled = False
        最後ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False

    End Sub

End Class
