' Handles the buttons and menu items of the design-record form: saving a new or edited record,
' deleting, opening the work or link screens, closing, and recomputing areas. Saving checks the
' required fields and the three date boxes, asks for confirmation, then places the ＤＢ追加 or ＤＢ更新
' call between two ＤＢ変更 calls. Shared flags steer the paths. Tuika_chk picks adding over updating
' and is cleared after a finished save, and HAYAIMONOGATI False blocks save and delete. Leaving
' for DATAlink sets DataWorkChk or DataLkidoChk and DBnomotoFormChk before this form closes, and
' 初期入力 resets every field and the 91-entry WorkDbData array.
Imports System.Data.Odbc

Partial Public Class DBnomoto
    Inherits Form

    ''' <summary>
    ''' Serves both the update button and its menu item. With Tuika_chk True it inserts a new
    ''' record, otherwise it updates the record whose 設計INDEX is above zero. Every failed check
    ''' shows a message and exits before any database call.
    ''' </summary>
    Private Sub 更新_Click(sender As Object, e As EventArgs) Handles Button更新.Click, DATA更新ToolStripMenuItem.Click

        ' ZEROstr1 to ZEROstr3 receive the year, month and day parts of a date, and Str holds what
        ' remains after each split; all four are reused for each of the three date boxes.
        Dim Str As String = "", ZEROstr1 As String = "", ZEROstr2 As String = "", ZEROstr3 As String = ""

        If HAYAIMONOGATI = False Then Exit Sub

        If Tuika_chk = True Then

            ' Val reads only leading digits, so "abc" or an empty box gives 0 and is refused,
            ' while "12abc" gives 12 and passes.
            If Val(Text設計INDEX.Text) = 0 Then
                MessageBox.Show("設計INDEXが記載されていませんので、" + vbCr + "追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Text設計番号.Text = "" Then
                MessageBox.Show("設計番号が記載されていませんので、" + vbCr + "追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Text工事名称.Text = "" Then
                MessageBox.Show("工事名称が記載されていませんので、" + vbCr + "追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Text受付年月日.Text = "" Then
                MessageBox.Show("受付年月日が記載されていませんので、" + vbCr + "追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Text受付年月日.Text <> "" Then
                Str = Text受付年月日.Text
                ' A date must be three slash-separated parts of lengths 4, 2 and 2, as in
                ' NNNN/NN/NN. Only lengths are checked, so letters pass, and NNNN/N/NN fails
                ' because the month part has one character. A third slash stays in the day part,
                ' so NNNN/NN/NN/NN gives a day part of length 5 and fails.
                If InStr(Str, "/") > 0 Then
                    ZEROstr1 = Strings.Left(Str, InStr(Str, "/") - 1)
                    Str = Mid(Str, InStr(Str, "/") + 1)
                    If InStr(Str, "/") > 0 Then
                        ZEROstr2 = Strings.Left(Str, InStr(Str, "/") - 1)
                        ZEROstr3 = Mid(Str, InStr(Str, "/") + 1)
                        ' The empty Then branch means success simply falls through; And evaluates
                        ' all three length tests every time.
                        If Len(ZEROstr1) = 4 And Len(ZEROstr2) = 2 And Len(ZEROstr3) = 2 Then
                        Else
                            ' Both failure paths jump to the shared message in the Else branch, so
                            ' a missing second slash and a wrong part length give the same message
                            ' and exit.
                            GoTo MsgBOX00
                        End If
                    Else
                        GoTo MsgBOX00
                    End If
                Else
MsgBOX00:
                    ' Today is appended as text to show the user the expected form.
                    MessageBox.Show("受付年月日のフォーマットではないので、" + vbCr + "追加できません。" + vbCr + vbCr + "例：" + Today, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            ' Completion and suspension dates are optional: each is checked only when filled in,
            ' by the same rule as the reception date.
            If Text完了年月日.Text <> "" Then
                Str = Text完了年月日.Text
                If InStr(Str, "/") > 0 Then
                    ZEROstr1 = Strings.Left(Str, InStr(Str, "/") - 1)
                    Str = Mid(Str, InStr(Str, "/") + 1)
                    If InStr(Str, "/") > 0 Then
                        ZEROstr2 = Strings.Left(Str, InStr(Str, "/") - 1)
                        ZEROstr3 = Mid(Str, InStr(Str, "/") + 1)
                        If Len(ZEROstr1) = 4 And Len(ZEROstr2) = 2 And Len(ZEROstr3) = 2 Then
                        Else
                            GoTo MsgBOX01
                        End If
                    Else
                        GoTo MsgBOX01
                    End If
                Else
MsgBOX01:
                    MessageBox.Show("完了年月日のフォーマットではないので、" + vbCr + "追加できません。" + vbCr + vbCr + "例：" + Today, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If Text中断年月日.Text <> "" Then
                Str = Text中断年月日.Text
                If InStr(Str, "/") > 0 Then
                    ZEROstr1 = Strings.Left(Str, InStr(Str, "/") - 1)
                    Str = Mid(Str, InStr(Str, "/") + 1)
                    If InStr(Str, "/") > 0 Then
                        ZEROstr2 = Strings.Left(Str, InStr(Str, "/") - 1)
                        ZEROstr3 = Mid(Str, InStr(Str, "/") + 1)
                        If Len(ZEROstr1) = 4 And Len(ZEROstr2) = 2 And Len(ZEROstr3) = 2 Then
                        Else
                            GoTo MsgBOX02
                        End If
                    Else
                        GoTo MsgBOX02
                    End If
                Else
MsgBOX02:
                    MessageBox.Show("中断年月日のフォーマットではないので、" + vbCr + "追加できません。" + vbCr + vbCr + "例：" + Today, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            ' In the add path the confirmation comes after all checks, and Yes is the default
            ' button.
            If MessageBox.Show("ＤＡＴＡを追加します。" + vbCr + vbCr _
                      + "よろしいですか？", _
                      "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                     = vbNo Then Exit Sub

            ' ＤＢ変更 runs both before and after ＤＢ追加, and bMark is taken from the typed index only
            ' between the insert and the second ＤＢ変更 call, so the first call still sees the
            ' earlier bMark.
            Call ＤＢ変更()
            Call ＤＢ追加()
            bMark = Val(Text設計INDEX.Text)
            Call ＤＢ変更()

            ' After a completed add, the search, navigation, edit, print and maintenance controls
            ' are switched on again.
            Button検索.Enabled = True
            Button追加.Enabled = True
            Buttonワーク.Enabled = True
            Button終了.Enabled = True
            DATA追加ToolStripMenuItem.Enabled = True
            DATA削除ToolStripMenuItem.Enabled = True
            業務記録のバックアップToolStripMenuItem.Enabled = True
            業務記録BackDataからコピーToolStripMenuItem.Enabled = True
            設計INDEXの最適化ToolStripMenuItem.Enabled = True
            新確認申請DATA読込ToolStripMenuItem.Enabled = True
            FD申請DATA読込ToolStripMenuItem.Enabled = True
            編集DATAToolStripMenuItem.Enabled = True
            終了ToolStripMenuItem.Enabled = True
            検索ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            最初ToolStripMenuItem.Enabled = True
            前ToolStripMenuItem.Enabled = True
            次ToolStripMenuItem.Enabled = True
            最後ToolStripMenuItem.Enabled = True
            編集ToolStripMenuItem.Enabled = True
            MessageBox.Show("ＤＡＴＡを追加しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf Val(Text設計INDEX.Text) > 0 Then

            ' In the update path the confirmation is asked before the date checks, so a Yes can
            ' still end in a format message with nothing saved.
            If MessageBox.Show("ＤＡＴＡを更新します。" + vbCr + vbCr _
                          + "よろしいですか？", _
                          "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                         = vbNo Then Exit Sub

            ' Same date rule as the add path, with messages saying the update can't be done.
            If Text受付年月日.Text <> "" Then
                Str = Text受付年月日.Text
                If InStr(Str, "/") > 0 Then
                    ZEROstr1 = Strings.Left(Str, InStr(Str, "/") - 1)
                    Str = Mid(Str, InStr(Str, "/") + 1)
                    If InStr(Str, "/") > 0 Then
                        ZEROstr2 = Strings.Left(Str, InStr(Str, "/") - 1)
                        ZEROstr3 = Mid(Str, InStr(Str, "/") + 1)
                        If Len(ZEROstr1) = 4 And Len(ZEROstr2) = 2 And Len(ZEROstr3) = 2 Then
                        Else
                            GoTo MsgBOX03
                        End If
                    Else
                        GoTo MsgBOX03
                    End If
                Else
MsgBOX03:
                    MessageBox.Show("受付年月日のフォーマットではないので、" + vbCr + "更新できません。" + vbCr + vbCr + "例：" + Today, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If Text完了年月日.Text <> "" Then
                Str = Text完了年月日.Text
                If InStr(Str, "/") > 0 Then
                    ZEROstr1 = Strings.Left(Str, InStr(Str, "/") - 1)
                    Str = Mid(Str, InStr(Str, "/") + 1)
                    If InStr(Str, "/") > 0 Then
                        ZEROstr2 = Strings.Left(Str, InStr(Str, "/") - 1)
                        ZEROstr3 = Mid(Str, InStr(Str, "/") + 1)
                        If Len(ZEROstr1) = 4 And Len(ZEROstr2) = 2 And Len(ZEROstr3) = 2 Then
                        Else
                            GoTo MsgBOX04
                        End If
                    Else
                        GoTo MsgBOX04
                    End If
                Else
MsgBOX04:
                    MessageBox.Show("完了年月日のフォーマットではないので、" + vbCr + "更新できません。" + vbCr + vbCr + "例：" + Today, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If Text中断年月日.Text <> "" Then
                Str = Text中断年月日.Text
                If InStr(Str, "/") > 0 Then
                    ZEROstr1 = Strings.Left(Str, InStr(Str, "/") - 1)
                    Str = Mid(Str, InStr(Str, "/") + 1)
                    If InStr(Str, "/") > 0 Then
                        ZEROstr2 = Strings.Left(Str, InStr(Str, "/") - 1)
                        ZEROstr3 = Mid(Str, InStr(Str, "/") + 1)
                        If Len(ZEROstr1) = 4 And Len(ZEROstr2) = 2 And Len(ZEROstr3) = 2 Then
                        Else
                            GoTo MsgBOX05
                        End If
                    Else
                        GoTo MsgBOX05
                    End If
                Else
MsgBOX05:
                    MessageBox.Show("中断年月日のフォーマットではないので、" + vbCr + "更新できません。" + vbCr + vbCr + "例：" + Today, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            ' Same ordering as adding, ＤＢ変更 before and after ＤＢ更新, but bMark is left as it is.
            Call ＤＢ変更()
            Call ＤＢ更新()
            Call ＤＢ変更()
            MessageBox.Show("ＤＡＴＡを更新しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("設計INDEXが記載されていませんので、" + vbCr + "更新出来ません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Reached only when no Exit Sub ran, so a refused check or a No answer leaves Tuika_chk
        ' True and the next click takes the add path again.
        Tuika_chk = False

    End Sub

    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DATA削除ToolStripMenuItem.Click

        If HAYAIMONOGATI = False Then Exit Sub

        ' Button2 makes No the default here, unlike the add and update prompts.
        If MessageBox.Show("DATAを削除します。" + vbCr + vbCr _
                  + "よろしいですか？", _
                  "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
                 = vbNo Then Exit Sub

        Call ＤＢ削除()

    End Sub

    Private Sub ワーク_Click(sender As Object, e As EventArgs) Handles Buttonワーク.Click

        ' Cleared first so a True value after ＤＢ変更チェック is not one left over from an earlier check.
        DataHenkouChk = False
        Call ＤＢ変更チェック()
        If DataHenkouChk = True Then
            If MessageBox.Show("DATAが変更されています。" + vbCr + vbCr _
                      + "よろしいですか？", _
                      "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
                     = vbNo Then Exit Sub
        End If
        ' Dir returns an empty string when the file is absent, so the work screen opens only when
        ' 仕事記録.dat exists in KihonFolder.
        If Dir(KihonFolder + "\仕事記録.dat") <> "" Then
            DataWorkChk = True
            DBnomotoFormChk = False        '配置終了チェック用
            DATAlink.Show()
            Me.Close()
        Else
            MessageBox.Show("記録されているWORKファイルがありませんので、" + vbCr + vbCr + "まだ使用できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub 終了_Click(sender As Object, e As EventArgs) Handles Button終了.Click, 終了ToolStripMenuItem.Click

        ' Set False so this close differs from the link path below, which sets it True before
        ' closing.
        DataLkidoChk = False

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shared by four link buttons; each button's Tag, 1 to 4, picks DataLinkNo and the matching
    ''' link text box.
    ''' </summary>
    Private Sub Buttonリンク_Click(sender As Object, e As EventArgs) Handles Buttonリンク１.Click, Buttonリンク２.Click, Buttonリンク３.Click, Buttonリンク４.Click

        If Text工事名称.Text = "" Then
            MsgBox("工事名称が、入力されていません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "確認")
            Exit Sub
        End If

        ' KOJIMEI, bMark and MODORUTOKI are set before any exit below, so they change even when
        ' the handler stops at a later check.
        KOJIMEI = Text工事名称.Text
        bMark = Val(Text設計INDEX.Text)
        MODORUTOKI = True
        DataLinkName = ""
        ' Tag is compared late-bound with 1 to 4; any other Tag leaves DataLinkName empty and
        ' DataLinkNo unchanged.
        Select Case sender.tag
            Case 1
                DataLinkNo = 1
                DataLinkName = Textリンク１.Text
            Case 2
                DataLinkNo = 2
                DataLinkName = Textリンク２.Text
            Case 3
                DataLinkNo = 3
                DataLinkName = Textリンク３.Text
            Case 4
                DataLinkNo = 4
                DataLinkName = Textリンク４.Text
        End Select
        ' Exits only when HAYAIMONOGATI is False and the chosen link box is empty; a filled link
        ' box goes on even with HAYAIMONOGATI False.
        If HAYAIMONOGATI = False And DataLinkName = "" Then Exit Sub

        DATAUMU_chk = False
        ' MODORUTOKI was just set True, so this holds when adding or when the link box is empty.
        ' Then DATAlink opens while this form stays open but disabled; otherwise this form closes
        ' after the change check.
        If Tuika_chk = True Or (MODORUTOKI = True And DataLinkName = "") Then
            DATAUMU_chk = True
            Me.Enabled = False                          ' DBnomoto.vbでの編集が回避される
            ShowInTaskbar = False
            DATAlink.Show()
        Else
            DataHenkouChk = False
            Call ＤＢ変更チェック()
            If DataHenkouChk = True Then
                If MessageBox.Show("DATAが変更されています。" + vbCr + vbCr _
                          + "よろしいですか？", _
                          "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
                         = vbNo Then Exit Sub
            End If

            DataLkidoChk = True                         '外部DATAとのLINK機能使用時 True
            DBnomotoFormChk = False        '配置終了チェック用
            DATAlink.Show()
            Me.Close()
        End If

    End Sub

    Private Sub Button備考_Click(sender As Object, e As EventArgs) Handles Button備考.Click

        MessageBox.Show("規則第２１条１項７号「業務の一部を委託した場合の" + vbCr + "委託者氏名・住所・業務概要」及び８号「士法２４条" + vbCr + "第３項による管理建築士の意見の概要」がある場合は、" + vbCr + "本欄に記入してください。" + vbCr + "１０行以上でも登録できますが、印刷されません。", "備考の説明", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Text敷地面積 is listed both here and in the handler below, so one edit of the site area runs
    ''' both K_keisan and N_keisan.
    ''' </summary>
    Private Sub Text建築面積_TextChanged(sender As Object, e As EventArgs) Handles Text建申請面積.TextChanged, Text建申請以外.TextChanged, Text敷地面積.TextChanged

        Call K_keisan()

    End Sub

    Private Sub Text延べ面積_TextChanged(sender As Object, e As EventArgs) Handles Text延申請面積.TextChanged, Text延申請以外.TextChanged, Text敷地面積.TextChanged

        Call N_keisan()

    End Sub

    ''' <summary>
    ''' Empties every text box, combo box and link box and unchecks every check box, then blanks the
    ''' 91 entries WorkDbData(0) to WorkDbData(90).
    ''' </summary>
    Private Sub 初期入力()

        Dim I As Integer
        '　　　　初期入力
        Text設計番号.Text = ""
        Text工事名称.Text = ""
        Text受付年月日.Text = ""
        Text完了年月日.Text = ""
        Text中断年月日.Text = ""

        Text建築主郵番.Text = ""
        Text建築主住所.Text = ""
        Text建築主氏名.Text = ""
        Text建築主電番.Text = ""

        Text地名地番.Text = ""
        Text住居表示.Text = ""
        Text敷地面積.Text = ""

        Combo用途地域.Text = ""
        Combo防火地域.Text = ""
        Combo日影規制.Text = ""

        Text高度地区.Text = ""
        Textその他地区.Text = ""

        Text主要用途.Text = ""
        Text構造階数.Text = ""
        Combo工事種別.Text = ""

        Text工事金額.Text = ""

        ' Clearing area boxes that held text raises their TextChanged events, which run K_keisan
        ' or N_keisan.
        Text建申請面積.Text = ""
        Text建申請以外.Text = ""
        Text建合計面積.Text = ""

        Text建ぺい率.Text = ""

        Text延申請面積.Text = ""
        Text延申請以外.Text = ""
        Text延合計面積.Text = ""

        Text容積率.Text = ""

        Check調査企画.Checked = False
        Check基本設計.Checked = False
        Check実施設計.Checked = False
        Check申請手続.Checked = False
        Check工事監理.Checked = False
        Check積算.Checked = False
        Check構造計算.Checked = False
        Checkその他.Checked = False
        Textその他.Text = ""

        Text報酬金額.Text = ""

        Text設計元請名.Text = ""
        Text設計元請電話.Text = ""
        Text工事施工名.Text = ""
        Text工事施工電話.Text = ""

        Text設計総括.Text = ""
        Text設計意匠.Text = ""
        Text設計構造.Text = ""
        Text設計積算.Text = ""
        Text設計電気.Text = ""
        Text設計給排.Text = ""
        Text設計空調.Text = ""
        Text設計その他.Text = ""

        Text工事監理１.Text = ""
        Text工事監理２.Text = ""

        Text現場監督１.Text = ""
        Text現場監督２.Text = ""

        Text備考.Text = ""

        Text契約月日.Text = ""
        Text基本着月日.Text = ""
        Text基本完月日.Text = ""
        Text実施着月日.Text = ""
        Text実施完月日.Text = ""
        Text工事着月日.Text = ""
        Text工事完月日.Text = ""

        Text確認番号.Text = ""
        Text確認月日.Text = ""
        Text計変確認番号１.Text = ""
        Text計変月日１.Text = ""
        Text計変確認番号２.Text = ""
        Text計変月日２.Text = ""
        Text計変確認番号３.Text = ""
        Text計変月日３.Text = ""

        Text中間検査番号１.Text = ""
        Text中間交付月日１.Text = ""
        Text中間検査月日１.Text = ""
        Text中間検査番号２.Text = ""
        Text中間交付月日２.Text = ""
        Text中間検査月日２.Text = ""
        Text中間検査番号３.Text = ""
        Text中間交付月日３.Text = ""
        Text中間検査月日３.Text = ""

        Text完了検査番号.Text = ""
        Text完了交付月日.Text = ""
        Text完了検査月日.Text = ""

        ' An empty index makes Val return 0, so a later save with Tuika_chk False ends in the
        ' index-missing message.
        Text設計INDEX.Text = ""

        Textリンク１.Text = ""
        Textリンク２.Text = ""
        Textリンク３.Text = ""
        Textリンク４.Text = ""

        For I = 0 To 90
            WorkDbData(I) = ""
        Next I

    End Sub

End Class
