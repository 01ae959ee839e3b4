' Holds two menu and button handlers of the DBnomoto form that hand data to separate tools. One
' switches the menus into a restricted state and then shows or brings forward the HoEtuHen form.
' HoEtuHenFormChk decides whether that form gets a first display or a reactivation. The other
' handler writes six trimmed text-box values to SyoruiExport.DAT under TempPath, one per line, for
' another program to import.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Drawing2D



Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the menu item and both ＨＥＳ起動 buttons. It first enables the listed menus and
    ''' controls, then at the end disables ファイル, 検索, 印刷 and 編集 plus the 業務日報, 検索, 追加, ワーク and リンク
    ''' buttons. The net state leaves 最初, 前, 次, 最後, ヘルプ and the 報告閲覧 items usable.
    ''' </summary>
    Private Sub 報告閲覧編集ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 報告閲覧編集ToolStripMenuItem.Click, ButtonＨＥＳ起動.Click, ButtonＨＥＳ起動A.Click
        Panel報告閲覧.Visible = False

        ファイルToolStripMenuItem.Enabled = True
        検索ToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        最初ToolStripMenuItem.Enabled = True
        前ToolStripMenuItem.Enabled = True
        次ToolStripMenuItem.Enabled = True
        最後ToolStripMenuItem.Enabled = True
        編集ToolStripMenuItem.Enabled = True
        Panelベース.Enabled = True
        Button報告閲覧用DATA保存.Enabled = True
        Button報告閲覧用DATA確認.Enabled = True
        ButtonＨＥＳ起動A.Enabled = True

        報告閲覧作成ToolStripMenuItem.Enabled = True
        報告閲覧用DATA確認ToolStripMenuItem.Enabled = True
        報告閲覧編集ToolStripMenuItem.Enabled = True
        ToolTip1.SetToolTip(Me.Button報告閲覧用DATA保存, "報告閲覧用DATA保存")
        ToolTip1.SetToolTip(Me.Button報告閲覧用DATA確認, "報告閲覧用DATA確認")

        ' When the flag is False, HoEtuHen is shown fresh beside this form; otherwise it is only
        ' activated.
        If HoEtuHenFormChk = False Then
            MessageBox.Show("「ＨＥＳ」を起動しますが、" & Chr(13) & _
                            "「ＤＡＴＡ」は使用を制限します。" & Chr(13) & Chr(13) & _
                            "「ＤＡＴＡ」を通常使用する場合は、" & Chr(13) & _
                            "トップ画面から、選択してください。" & Chr(13), _
                            "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Dim wa As Rectangle
            Dim wI As Integer
            wa = SystemInformation.WorkingArea
            ' Places this form so its right edge sits at the middle of the working area. For
            ' example, a width of 1920 and a form width of 800 give Left 160. A form wider than
            ' half the area goes to Left 0 instead.
            If Me.Width > wa.Width / 2 Then
                wI = 0
            Else
                wI = wa.Width / 2 - Me.Width
            End If
            Me.Left = wI
            HoEtuHen.Show()
        Else
            ' The export notice appears only when HoEtuDataCount is positive.
            If HoEtuDataCount > 0 Then
                MessageBox.Show("ＤＡＴＡをエクスポートします。" & Chr(13) & Chr(13) & _
                                "「ＨＥＳ」の「ファイル」「インポート」で、" & Chr(13) & _
                                "読込できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            HoEtuHen.Activate()

        End If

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

    End Sub

    Private Sub 書類報酬エクスToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 書類報酬エクスToolStripMenuItem.Click
        Dim InputFile As String = ""

        'ファイルチェック
        If MessageBox.Show("建築士事務所書類Ⅳに、" & Chr(13) & _
                       "「建築主氏名、工事名称、地名地番、主要用途、" & Chr(13) & _
                       "延べ面積、構造階数」をエクスポートします。" & Chr(13) & Chr(13) & _
                       "よろしいですか？", "確認", _
                      MessageBoxButtons.YesNo, _
                      MessageBoxIcon.Question, _
                      MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Dir returns an empty string when no file matches, so Kill runs only on a file that
        ' exists.
        InputFile = Dir(TempPath + "SyoruiExport.DAT")
        If InputFile <> "" Then
            Kill(TempPath + "SyoruiExport.DAT")
        End If

        ' Writes one value per line in a fixed order, each with leading and trailing spaces
        ' trimmed. File number 1 is released by FileClose below.
        FileOpen(1, TempPath + "SyoruiExport.DAT", OpenMode.Output)
        PrintLine(1, Trim(Text建築主氏名.Text))
        PrintLine(1, Trim(Text工事名称.Text))
        PrintLine(1, Trim(Text地名地番.Text))
        PrintLine(1, Trim(Text主要用途.Text))
        PrintLine(1, Trim(Text延申請面積.Text))
        PrintLine(1, Trim(Text構造階数.Text))
        FileClose(1)

        MessageBox.Show("ＤＡＴＡをエクスポートしました。" & Chr(13) & Chr(13) & _
                        "建築士事務所書類Ⅳを起動し、" & Chr(13) & _
                        "「ファイル」「インポート」で" & Chr(13) & _
                        "内容を読み込む事が可能です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub


End Class
