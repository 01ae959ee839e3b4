' Handles the report actions of the DBnomoto form: starting BelviZo.exe for the current design
' number, building a list of records for the report view, and a few menu items. The start path
' checks the inputs and makes sure the shared and per-number Access databases exist, copying
' templates from the startup folder when needed. It then registers the number, writes a two-line
' work file to TempPath and starts objProcess. The report-view handlers share HoEtuData,
' EturanHoEtuData and HoEtuDataCount, and they rebuild the grid rows in array order, so a grid row
' index matches an array index.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Win32
Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

#Region "DB.業務日報'業務日報起動ボタン"

    ''' <summary>
    ''' Runs its checks in a fixed order. First come the two inputs, then the executable, then the
    ''' shared database, then the per-number database when HAYAIMONOGATI is set. Only after all of
    ''' these does it write the work file and start the process. Any failed check exits before the
    ''' work file is written.
    ''' </summary>
    Private Sub Button業務日報_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button業務日報.Click

        Dim Dirname As String
        Dim FileName As String

        ' Both fields are trimmed, so input made only of spaces counts as empty.
        If Trim(Text設計番号.Text) = "" Or Trim(Text工事名称.Text) = "" Then
            MessageBox.Show("設計番号と工事名称を入力してください。", "注意", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dirname = VB.Dir(Application.StartupPath & "\BelviZo.exe")
        If Dirname = "" Then
            MessageBox.Show("業務日報（BelviZo.exe）が、フォルダの中にありません。" & vbCr & vbCr & "作業を中止します。", "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' If the shared database is missing, it is created only when HAYAIMONOGATI is true, by
        ' copying the template 業務日報ＤＢ3DF.mdb from the startup folder and then adding the current
        ' record. When HAYAIMONOGATI is false, the handler shows a message and stops.
        Dirname = Dir(DATADRIVE & "\業務日報ＤＢ3.mdb")

        If Dirname = "" Then
            If HAYAIMONOGATI Then
                Dirname = Dir(Application.StartupPath & "\業務日報ＤＢ3DF.mdb")
                If Dirname = "" Then
                    MessageBox.Show("WellaRa.exeの起動フォルダの中に、" & vbCr & _
                        "業務日報ＤＢ３ベースがありません。" & vbCr & _
                        "インストール時には、同じフォルダに" & vbCr & _
                        "入っています。" & vbCr & vbCr & _
                        "もう一度、探してみてください。", "エラー", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' File.Copy is only reached after Dir found no target file, so the copy does not
                ' meet an existing destination here.
                File.Copy(Application.StartupPath & _
                    "\業務日報ＤＢ3DF.mdb", DATADRIVE & "\業務日報ＤＢ3.mdb")

                業務日報ＤＢ追加()
            Else
                MessageBox.Show("管理権がないので、「業務日報ＤＢ3」を" & vbCr & _
                    "作成又は追加ができません。", "情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            ' When the database already exists, the record is still added when HAYAIMONOGATI is
            ' set; 業務日報ＤＢ追加 itself skips numbers that are already present.
            If HAYAIMONOGATI Then
                業務日報ＤＢ追加()
            End If
        End If

        If HAYAIMONOGATI Then
            ' Each design number has its own database named DBG plus the trimmed number. For
            ' example, number 123 gives DATADRIVE\DBG123.mdb, which is copied from 業務日報3DF.mdb
            ' when missing.
            Dirname = Dir(DATADRIVE & "\DBG" & Trim(Text設計番号.Text) & ".mdb")
            If Dirname = "" Then
                Dirname = Dir(Application.StartupPath & "\業務日報3DF.mdb")
                If Dirname = "" Then
                    MessageBox.Show("WellaRa.exeの起動フォルダの中に、" & vbCr & _
                        "業務日報３ベースがありません。" & vbCr & _
                        "インストール時には、同じフォルダに" & vbCr & _
                        "入っています。" & vbCr & vbCr & _
                        "もう一度、探してみてください。", "エラー", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                File.Copy(Application.StartupPath & _
                    "\業務日報3DF.mdb", DATADRIVE & "\DBG" & Trim(Text設計番号.Text) & ".mdb")
            End If
        End If

        ' Any old work file is removed first. The new file then holds exactly two lines: the
        ' trimmed design number, followed by the trimmed construction name.
        FileName = Dir(TempPath & "WORKGYM3.DAT")
        If FileName <> "" Then
            Kill(TempPath & "WORKGYM3.DAT")
        End If

        FileOpen(1, TempPath & "WORKGYM3.DAT", OpenMode.Output)
        PrintLine(1, Trim(Text設計番号.Text))
        PrintLine(1, Trim(Text工事名称.Text))
        FileClose(1)

        ' The executable is checked a second time just before starting. If it is gone, the freshly
        ' written work file is deleted, so no work file remains from a run that did not start.
        If Dir(Application.StartupPath & "\BelviZo.exe") <> "" Then
            objProcess.StartInfo.FileName = IO.Path.Combine(Application.StartupPath, "BelviZo.exe")
            objProcess.Start()
        Else
            MessageBox.Show("業務日報（BelviZo.exe）が、" & vbCr & _
                "フォルダの中にありません。" & vbCr & vbCr & _
                "作業を中止します。", "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)

            FileName = Dir(TempPath & "WORKGYM3.DAT")
            If FileName <> "" Then
                Kill(TempPath & "WORKGYM3.DAT")
            End If

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Adds the current design number and name to 業務日報ＤＢ, unless a row with that number already
    ''' exists. Duplicates are detected by the SELECT, and the method then returns without
    ''' inserting.
    ''' </summary>
    Private Sub 業務日報ＤＢ追加()

        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務日報ＤＢ3.mdb")

        Dim cmd As OleDbCommand = cn.CreateCommand

        'データアダプタの生成
        Dim da As New OleDbDataAdapter(cmd)
        Dim dt As New DataTable

        ' The OleDb parameter is positional (?), so the order of AddWithValue calls must match the
        ' placeholders. The name given to the parameter is not used for matching.
        cmd.CommandText = "SELECT 設計番号, 工事名称 FROM 業務日報ＤＢ WHERE 設計番号 = ?"
        cmd.Parameters.AddWithValue("@設計番号", Trim(Text設計番号.Text))
        ' DataAdapter.Fill opens the closed connection itself and closes it again, so no explicit
        ' Open is needed for this lookup.
        da.Fill(dt)      '読み込み

        If dt.Rows.Count > 0 Then
            dt.Dispose()

            da.Dispose()
            cmd.Dispose()
            cn.Dispose()

            Exit Sub
        End If

        dt.Dispose()

        da.Dispose()
        cmd.Dispose()

        ' A fresh command is created because the previous one was disposed and still held the
        ' SELECT parameter.
        cmd = cn.CreateCommand

        cmd.CommandText = "INSERT INTO 業務日報ＤＢ ( 設計番号, 工事名称) values ( ?, ?)"
        cmd.Parameters.AddWithValue("@設計番号", Trim(Text設計番号.Text))
        cmd.Parameters.AddWithValue("@工事名称", Trim(Text工事名称.Text))

        ' The Finally block disposes the command and connection even if Open or the insert throws.
        ' The exception itself still propagates to the caller.
        Try
            '接続を開く
            cn.Open()

            'レコードの追加開始
            cmd.ExecuteNonQuery()

            '接続を閉じる
            cn.Close()
        Finally
            'リソースを解放する
            cmd.Dispose()
            cn.Dispose()
        End Try

    End Sub

    Private Sub Button年月日記入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button年月日記入.Click

        ' Puts the text held in KankyoSettei(50) on the clipboard. The True argument keeps the
        ' data on the clipboard after the application exits.
        Clipboard.SetDataObject(KankyoSettei(50), True)
        MessageBox.Show("年月日の書式を、クリップボードに、コピーしました。", "情報", _
            MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

#End Region

#Region "DB.ヘルプ"

    ''' <summary>
    ''' The main form is disabled and removed from the taskbar while HelpForm is shown non-modally.
    ''' </summary>
    Private Sub ヘルプToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ヘルプToolStripMenuItem1.Click

        Me.Enabled = False
        ShowInTaskbar = False
        HelpForm.Show()

    End Sub
#End Region

    ''' <summary>
    ''' Shows a fixed disclaimer text only; it has no other effect.
    ''' </summary>
    Private Sub 免責ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 免責ToolStripMenuItem.Click

        MessageBox.Show("このプログラムを使って生じた金銭的なトラブルまでは" & vbCr & _
                "関知しませんのでご了承下さい。" & vbCr & _
                vbCr & _
                "このプログラムをインストール等した際に、Ｗｉｎｄｏｗｓ" & vbCr & _
                "自体が動かなくなったり、その他のプログラムが動かなく" & vbCr & _
                "なっても、当方には責任はありませんので、" & vbCr & _
                "各自で修復して下さい。" & vbCr & vbCr & _
                "当方の責任は、プログラム上のバグの修正のみ" & vbCr & _
                "とさせていただきます。", _
                "プログラム使用上の免責", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#Region "メインメニュー.報告閲覧作成"

    ''' <summary>
    ''' Works as a toggle. When the panel is hidden, it appends the current record and opens the
    ''' panel. When the panel is visible, the same button or menu item closes it, and the tooltip is
    ''' switched to match.
    ''' </summary>
    Private Sub 報告閲覧作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button報告閲覧用DATA保存.Click, 報告閲覧作成ToolStripMenuItem.Click

        Dim temp As String = ""
        Dim temp1 As String = ""
        Dim temp2 As String = ""
        Dim i As Integer = 0

        If Panel報告閲覧.Visible = False Then

            ' The create handler refuses to add a record once the count reaches 100, so indexes
            ' stay within 0 to 99. The clearing loops elsewhere go up to index 100.
            If HoEtuDataCount = 100 Then
                MessageBox.Show("物件が、100を超えるので、" & vbCr & _
                    "保存できません。", "制限", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            For i = 0 To HoEtuDataCount - 1

                ' Duplicates are detected by 設計INDEX, stored in column 0 of EturanHoEtuData.
                If EturanHoEtuData(i, 0) = Text設計INDEX.Text Then
                    MessageBox.Show("既に選択済みの物件です。", "情報", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If

            Next i

            ' The date is expected as yyyy/m/d with a slash after the month. Years after 2018 are
            ' written as R plus (year - 2018), others as H plus (year - 1988). Example: 2021/04/05
            ' becomes R3.4.5, and 2018/12/01 becomes H30.12.1.
            ' A record with no received date keeps that field blank.
            If Text受付年月日.Text = "" Then
                temp = ""
            Else
                If Val(VB.Left(Text受付年月日.Text, 4)) - 2018 > 0 Then
                    temp = Val(VB.Left(Text受付年月日.Text, 4)) - 2018
                    temp = "R" & temp & "."
                Else
                    temp = Val(VB.Left(Text受付年月日.Text, 4)) - 1988
                    temp = "H" & temp & "."
                End If

                ' Mid from position 6 assumes a four-digit year followed by one separator. For
                ' 2021/04/05, temp1 becomes 04/05; Val of the text before the slash gives 4 and
                ' Val after it gives 5, which drops the leading zeros.
                temp1 = Mid(Text受付年月日.Text, 6)
                temp2 = Val(VB.Left(temp1, InStr(temp1, "/") - 1))
                temp = temp & temp2 & "."
                temp2 = Val(Mid(temp1, InStr(temp1, "/") + 1))
                temp = temp & temp2
            End If
            HoEtuData(HoEtuDataCount) = temp & "★"

            ' A missing completion date is written as the fixed text 継続中 instead of a date.
            If Text完了年月日.Text = "" Then
                temp = "継続中"
            Else
                If Val(VB.Left(Text完了年月日.Text, 4)) - 2018 > 0 Then
                    temp = Val(VB.Left(Text完了年月日.Text, 4)) - 2018
                    temp = "R" & temp & "."
                Else
                    temp = Val(VB.Left(Text完了年月日.Text, 4)) - 1988
                    temp = "H" & temp & "."
                End If

                temp1 = Mid(Text完了年月日.Text, 6)
                temp2 = Val(VB.Left(temp1, InStr(temp1, "/") - 1))
                temp = temp & temp2 & "."
                temp2 = Val(Mid(temp1, InStr(temp1, "/") + 1))
                temp = temp & temp2
            End If

            ' The fields accumulate in a fixed order, separated by ★. They are: received,
            ' completed, owner name, shortened title, prefecture part, rest of address, kind, main
            ' use, structure, 延 area with ㎡, and fee.
            HoEtuData(HoEtuDataCount) = HoEtuData(HoEtuDataCount) & temp & "★" & Text建築主氏名.Text & "★"

            ' The title is cut before the first 新築工事, otherwise before 増築工事, otherwise before 工事.
            ' For example, A邸新築工事 becomes A邸. A title with none of these is kept whole.
            If InStr(Text工事名称.Text, "新築工事") > 0 Then
                temp = VB.Left(Text工事名称.Text, InStr(Text工事名称.Text, "新築工事") - 1)
            ElseIf InStr(Text工事名称.Text, "増築工事") > 0 Then
                temp = VB.Left(Text工事名称.Text, InStr(Text工事名称.Text, "増築工事") - 1)
            ElseIf InStr(Text工事名称.Text, "工事") > 0 Then
                temp = VB.Left(Text工事名称.Text, InStr(Text工事名称.Text, "工事") - 1)
            Else
                temp = Text工事名称.Text
            End If

            HoEtuData(HoEtuDataCount) = HoEtuData(HoEtuDataCount) & temp & "★"

            ' Splits off a leading prefecture. 県 at position 3 or 4 keeps everything up to and
            ' including 県, as in 神奈川県. 府, 都 or 道 count only at position 3, as in 東京都港区, which
            ' splits into 東京都 and 港区. Otherwise the prefecture part is blank and the whole address
            ' goes in the next field.
            If InStr(Text地名地番.Text, "県") = 3 Or InStr(Text地名地番.Text, "県") = 4 Then
                temp = VB.Left(Text地名地番.Text, InStr(Text地名地番.Text, "県"))
                temp1 = Mid(Text地名地番.Text, InStr(Text地名地番.Text, "県") + 1)
            ElseIf InStr(Text地名地番.Text, "府") = 3 Then
                temp = VB.Left(Text地名地番.Text, 3)
                temp1 = Mid(Text地名地番.Text, 4)
            ElseIf InStr(Text地名地番.Text, "都") = 3 Then
                temp = VB.Left(Text地名地番.Text, 3)
                temp1 = Mid(Text地名地番.Text, 4)
            ElseIf InStr(Text地名地番.Text, "道") = 3 Then
                temp = VB.Left(Text地名地番.Text, 3)
                temp1 = Mid(Text地名地番.Text, 4)
            Else
                temp = ""
                temp1 = Text地名地番.Text
            End If

            HoEtuData(HoEtuDataCount) = HoEtuData(HoEtuDataCount) & temp & _
                                        "★" & temp1 & "★"

            HoEtuData(HoEtuDataCount) = HoEtuData(HoEtuDataCount) & Combo工事種別.Text & _
                                        "★" & Text主要用途.Text & "★"

            temp = Text構造階数.Text & "★延" & Text延申請面積.Text & "㎡★" & Text報酬金額.Text

            HoEtuData(HoEtuDataCount) = HoEtuData(HoEtuDataCount) & temp

            ' The three display columns are stored at the same index as the ★ string, which lets
            ' the delete handler match grid rows to both arrays.
            EturanHoEtuData(HoEtuDataCount, 0) = Text設計INDEX.Text
            EturanHoEtuData(HoEtuDataCount, 1) = Text設計番号.Text
            EturanHoEtuData(HoEtuDataCount, 2) = Text工事名称.Text

            HoEtuDataCount = HoEtuDataCount + 1

            ' The grid is cleared and refilled from the arrays, numbering rows from 1.
            DataGridView報告閲覧.Rows.Clear()
            For i = 0 To HoEtuDataCount - 1
                DataGridView報告閲覧.Rows.Add(i + 1, EturanHoEtuData(i, 0), EturanHoEtuData(i, 1), EturanHoEtuData(i, 2))
            Next i

            ' Opening the panel disables the main menus, navigation and base panel. Only the
            ' controls that close the panel stay active.
            Panel報告閲覧.Visible = True
            ファイルToolStripMenuItem.Enabled = False
            検索ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            最初ToolStripMenuItem.Enabled = False
            前ToolStripMenuItem.Enabled = False
            次ToolStripMenuItem.Enabled = False
            最後ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            Panelベース.Enabled = False

            Button報告閲覧用DATA保存.Enabled = True
            Button報告閲覧用DATA確認.Enabled = False
            ButtonＨＥＳ起動A.Enabled = False
            報告閲覧作成ToolStripMenuItem.Enabled = True
            報告閲覧用DATA確認ToolStripMenuItem.Enabled = False
            報告閲覧編集ToolStripMenuItem.Enabled = False

            ToolTip1.SetToolTip(Button報告閲覧用DATA保存, "フォームを閉じる")
        Else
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

            ToolTip1.SetToolTip(Button報告閲覧用DATA保存, "報告閲覧用DATA保存")
        End If

    End Sub

#End Region

#Region "メインメニュー.報告閲覧用DATA確認"

    ''' <summary>
    ''' Shows the collected records without adding one, and refuses to open when the list is empty.
    ''' Like the create handler, it closes the panel when called while the panel is visible.
    ''' </summary>
    Private Sub 報告閲覧用DATA確認ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button報告閲覧用DATA確認.Click, 報告閲覧用DATA確認ToolStripMenuItem.Click

        Dim i As Integer = 0

        If Panel報告閲覧.Visible = False Then
            If HoEtuDataCount = 0 Then
                MessageBox.Show("選択されたDATAが有りません。", "情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Panel報告閲覧.Visible = True
            ファイルToolStripMenuItem.Enabled = False
            検索ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            最初ToolStripMenuItem.Enabled = False
            前ToolStripMenuItem.Enabled = False
            次ToolStripMenuItem.Enabled = False
            最後ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            Panelベース.Enabled = False

            ' In view-only mode the save button is disabled, so the confirm control is the one
            ' that closes the panel.
            Button報告閲覧用DATA保存.Enabled = False
            Button報告閲覧用DATA確認.Enabled = True
            ButtonＨＥＳ起動A.Enabled = False
            報告閲覧作成ToolStripMenuItem.Enabled = False
            報告閲覧用DATA確認ToolStripMenuItem.Enabled = True
            報告閲覧編集ToolStripMenuItem.Enabled = False

            DataGridView報告閲覧.Rows.Clear()
            For i = 0 To HoEtuDataCount - 1
                DataGridView報告閲覧.Rows.Add(i + 1, EturanHoEtuData(i, 0), EturanHoEtuData(i, 1), EturanHoEtuData(i, 2))
            Next i

            ToolTip1.SetToolTip(Button報告閲覧用DATA確認, "フォームを閉じる")
        Else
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

            ToolTip1.SetToolTip(Button報告閲覧用DATA確認, "報告閲覧用DATA確認")
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Restores the same control states as the closing branches of the two toggle handlers. It also
    ''' resets both tooltips, since either handler may have opened the panel.
    ''' </summary>
    Private Sub Button報告閲覧戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button報告閲覧戻る.Click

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

        ToolTip1.SetToolTip(Button報告閲覧用DATA保存, "報告閲覧用DATA保存")
        ToolTip1.SetToolTip(Button報告閲覧用DATA確認, "報告閲覧用DATA確認")
    End Sub

    ''' <summary>
    ''' Removes the first selected row and rebuilds both arrays. The ★ strings are compacted by
    ''' dropping blank entries, while the display columns are re-read from the remaining grid cells.
    ''' </summary>
    Private Sub Button報告閲覧削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button報告閲覧削除.Click

        Dim i, j, k, n As Integer
        ' A scratch array with indexes 0 to 100, matching the clearing loops, used to collect the
        ' surviving ★ strings.
        Dim HoEtuData2(100) As String

        For i = 0 To 100
            HoEtuData2(i) = ""
        Next i

        If MessageBox.Show("選択行を削除します。" & vbCr & _
                            vbCr & _
                            "よろしいですか？", "確認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

            Exit Sub

        End If

        For k = 0 To DataGridView報告閲覧.Rows.Count() - 1
            If DataGridView報告閲覧.Rows(k).Selected = True Then
                Exit For
            End If
        Next k

        ' If the loop finishes without finding a selected row, k ends one past the last row and
        ' nothing is deleted.
        If k > DataGridView報告閲覧.Rows.Count() - 1 Then
            Exit Sub
        End If

        DataGridView報告閲覧.Rows.RemoveAt(k)

        If DataGridView報告閲覧.Rows.Count = 0 Then
            For i = 0 To 100
                HoEtuData(i) = ""

                For j = 0 To 2
                    EturanHoEtuData(i, j) = ""
                Next j
            Next i

            HoEtuDataCount = 0
        Else
            ' Blanking the entry at k marks it for removal. Strings built by the create handler
            ' always contain ★, so only this entry is dropped by the compaction that follows.
            HoEtuData(k) = ""
            j = 0
            For i = 0 To HoEtuDataCount - 1
                If HoEtuData(i) <> "" Then
                    HoEtuData2(j) = HoEtuData(i)
                    j = j + 1
                End If
            Next i
            n = j

            For i = 0 To 100
                HoEtuData(i) = ""

                For j = 0 To 2
                    EturanHoEtuData(i, j) = ""
                Next j
            Next i

            For i = 0 To n - 1
                HoEtuData(i) = HoEtuData2(i)
            Next i

            ' Grid cells 1 to 3 hold 設計INDEX, number and name; column 0 is only the row number.
            For i = 0 To DataGridView報告閲覧.Rows.Count() - 1
                For j = 0 To 2
                    EturanHoEtuData(i, j) = Trim(DataGridView報告閲覧.Rows(i).Cells(j + 1).Value.ToString)
                Next j
            Next i

            HoEtuDataCount = DataGridView報告閲覧.Rows.Count()

            ' If the last row was deleted, the selection moves to the new last row. For example,
            ' deleting index 2 of 3 rows leaves a count of 2, so k becomes 1.
            If DataGridView報告閲覧.Rows.Count() - 1 < k Then
                k = k - 1
            End If

            DataGridView報告閲覧.Rows.Clear()
            For i = 0 To HoEtuDataCount - 1
                DataGridView報告閲覧.Rows.Add(i + 1, EturanHoEtuData(i, 0), EturanHoEtuData(i, 1), EturanHoEtuData(i, 2))
            Next i

            DataGridView報告閲覧.Rows(k).Selected = True

        End If

    End Sub

    ''' <summary>
    ''' After confirmation, clears the grid, blanks every slot of both arrays up to index 100, and
    ''' resets the count to 0.
    ''' </summary>
    Private Sub Button報告閲覧全削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button報告閲覧全削除.Click

        Dim i, j As Integer

        If MessageBox.Show("全行を削除します。" & vbCr & _
                            vbCr & _
                            "よろしいですか？", "確認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

            Exit Sub

        End If

        DataGridView報告閲覧.Rows.Clear()
        For i = 0 To 100
            HoEtuData(i) = ""

            For j = 0 To 2
                EturanHoEtuData(i, j) = ""
            Next j
        Next i

        HoEtuDataCount = 0

    End Sub

End Class
