' Sets up and tears down a report-list editing form whose four pick lists (MeisyoData, GyomuData,
' JujiData, GyomuItakuData) persist in 報告閲覧.dat in the base folder. Load sizes the form, reads
' that file or seeds defaults, fills the combo boxes, stamps the creation date, and may call
' ＤＡＴＡインポート. Closing checks the HenkoChk and HozonChk flags, then writes the four arrays back and
' hands focus to M_Menu. ＤＡＴＡ変換 copies the grid into HoWorkData, and 新規 clears the form for a new
' list.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    Private Sub HoEtuHen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim WorkDate, YY, DD As String
        Dim cBACK As Rectangle
        Dim j As Int32
        HoEtuHenFormChk = True
        ' No file is open yet: 上書保存 asks for a name until one is opened or saved.
        FileName = ""

        ' The form is 1040 wide. On a 1920-wide working area it is centred at Left 440. When
        ' DBnomotoFormChk is set it goes to the right half instead: 1040 > 960, so Left becomes
        ' 1920 - 1040 = 880.
        Width = 1040
        cBACK = System.Windows.Forms.SystemInformation.WorkingArea
        '(center Form)
        If DBnomotoFormChk = False Then
            Left = (cBACK.Width - Width) / 2
        Else
            If Width > cBACK.Width / 2 Then
                Left = cBACK.Width - Width
            Else
                Left = cBACK.Width / 2
            End If
        End If
        Top = cBACK.Top
        ' Height is capped at 790 and never exceeds the working area.
        If cBACK.Height >= 790 Then
            Height = 790
        Else
            Height = cBACK.Height
        End If

        DataGrid報告閲覧.Left = 12
        DataGrid報告閲覧.Top = 29

        Panel印刷.Top = 29
        Panel印刷.Left = (Width - Panel印刷.Width) / 2

        Panel編集欄.Top = 29
        Panel編集欄.Left = (Width - Panel編集欄.Width) / 2


        ' The setting is compared as the text "False", so any other value, including an empty one,
        ' selects 注文者.
        If KankyoSettei(165) = "False" Then
            Check委託注文.Text = "委託者"
            Check委託注文.Checked = False
        Else
            Check委託注文.Text = "注文者"
            Check委託注文.Checked = True
        End If

        If Dir(KihonFolder & "\" & "報告閲覧.dat") <> "" Then
            ' Entries 0 to 20 of each array are cleared before 報告閲覧read() runs, so slots the file
            ' does not fill stay empty.
            j = 0
            Do While True
                MeisyoData(j) = ""
                GyomuData(j) = ""
                JujiData(j) = ""
                GyomuItakuData(j) = ""

                If j = 20 Then Exit Do
                j = j + 1
            Loop
            報告閲覧read()
            j = 0
            ' Each list is added up to its first empty entry or index 20, whichever comes first,
            ' so at most 21 items per combo.
            Do While True '入力済データのセット
                If MeisyoData(j) = "" Then Exit Do
                Combo契約者名称.Items.Add(MeisyoData(j))
                If j = 20 Then Exit Do
                j = j + 1
            Loop
            j = 0
            Do While True
                If GyomuData(j) = "" Then Exit Do
                Combo業務の種類.Items.Add(GyomuData(j))
                If j = 20 Then Exit Do
                j = j + 1
            Loop
            j = 0
            Do While True
                If JujiData(j) = "" Then Exit Do
                Combo業務従事者.Items.Add(JujiData(j))
                If j = 20 Then Exit Do
                j = j + 1
            Loop
            j = 0
            Do While True
                If GyomuItakuData(j) = "" Then Exit Do
                Combo業務委託先.Items.Add(GyomuItakuData(j))
                If j = 20 Then Exit Do
                j = j + 1
            Loop
        Else
            Combo業務の種類.Items.Add("設計及び　工事監理")
            Combo業務の種類.Items.Add("設計")
            Combo業務の種類.Items.Add("工事監理")
            ' The defaults are also stored in GyomuData so they are written to 報告閲覧.dat on close.
            GyomuData(0) = "設計及び　工事監理"
            GyomuData(1) = "設計"
            GyomuData(2) = "工事監理"
        End If

        Combo工事種別.Items.Add("新築")
        Combo工事種別.Items.Add("増築")
        Combo工事種別.Items.Add("改築")
        Combo工事種別.Items.Add("移転")
        Combo工事種別.Items.Add("用途変更")
        Combo工事種別.Items.Add("大規模修繕")
        Combo工事種別.Items.Add("大規模模様替")

        Button並替上.Enabled = False
        Button並替下.Enabled = False

        Button報告閲覧削除.Enabled = False
        Button報告閲覧更新.Enabled = False


        ComboFont.Items.Add("ＭＳ ゴシック")
        ComboFont.Items.Add("ＭＳ 明朝")


        業務表示()

        WorkDate = ""
        YY = ""
        DD = ""
        ' This assumes Today's string form begins with the four-digit year followed by "/" and the
        ' month; subtracting 2018 from that year gives the era year number.
        YY = Val(Microsoft.VisualBasic.Left(Today, 4)) - 2018
        WorkDate = "令和" & YY & "年"
        YY = Mid(Today, 6)
        ' Val drops a leading zero, so a month part of "05" becomes "5"; the day is taken the same
        ' way from the text after the second "/".
        WorkDate = WorkDate & Trim(Str(Val(Microsoft.VisualBasic.Left(YY, InStr(YY, "/") - 1)))) & "月"
        WorkDate = WorkDate & Trim(Str(Val(Mid(YY, InStr(YY, "/") + 1)))) & "日"
        Text作成年月日.Text = WorkDate
        ' Kept so 新規 can restore the creation date.
        TodayOboe = WorkDate

        GroupBox1.Enabled = False
        GroupBox1.Select()
        Button元に戻す.Enabled = False

        ' Without an export file, import runs only when HoEtuDataCount is positive; when the file
        ' exists, import always runs.
        If Dir(KihonFolder & "\" & "報告閲覧エクスポート.dat") = "" Then
            If HoEtuDataCount > 0 Then
                ＤＡＴＡインポート()
            End If
        Else
            ＤＡＴＡインポート()
        End If

    End Sub

    Private Sub HoEtuHen_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Ans As System.Windows.Forms.DialogResult
        If HenkoChk = True Then
            ' Yes cancels the close and tells the user to press the update button; No lets closing
            ' continue with the edit dropped.
            Ans = MessageBox.Show("選択行の内容が変更された状態です。" & vbCr & vbCr & "更新しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Ans = vbYes Then
                e.Cancel = 1
                MessageBox.Show("「更新」を押して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        If HozonChk = True Then
            ' Only an explicit No keeps the form open; both cancel paths exit before the lists are
            ' saved.
            Ans = MessageBox.Show("ＤＡＴＡを変更しましたが、保存されていません。" & vbCr & vbCr & "終了しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Ans = vbNo Then
                e.Cancel = 1
                Exit Sub
            End If
        End If


        If Dir(KihonFolder & "\" & "報告閲覧エクスポート.dat") <> "" Then
            Ans = MessageBox.Show("ＤＢⅡからのエクスポートＤＡＴＡが、あります。" & vbCr & vbCr & "削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Ans = vbYes Then
                Kill(KihonFolder & "\" & "報告閲覧エクスポート.dat")
            End If
        End If


        ' File number 1 must be free here. The arrays are written in a fixed order, which any
        ' reader of this file has to follow.
        FileOpen(1, KihonFolder & "\" & "報告閲覧.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, MeisyoData)
        FilePut(1, GyomuData)
        FilePut(1, JujiData)
        FilePut(1, GyomuItakuData)
        FileClose(1)

        HoEtuHenFormChk = False

        ' When the form was opened together with DBnomoto, that form is closed as well.
        If DBnomotoFormChk = True Then
            MessageBox.Show("「ＤＡＴＡ」も一緒に終了します。" & vbCr & vbCr & "「ＤＡＴＡ」を通常使用する場合は、" & vbCr & "トップ画面から、選択してください。" & Chr(13), "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            DBnomoto.Close()
        End If

        Dim cBACK As Rectangle
        cBACK = System.Windows.Forms.SystemInformation.WorkingArea
        ' M_Menu is recentred vertically and re-enabled because it stays inactive while this form
        ' is open.
        M_Menu.Top = (cBACK.Height - M_Menu.Height) / 2
        M_Menu.ShowInTaskbar = True
        M_Menu.Enabled = True
        M_Menu.Activate()

    End Sub

    Private Sub 業務表示()
        ' Widths are set for columns 0 to 16, so the grid must have at least 17 columns.
        DataGrid報告閲覧.Columns(0).Width = 50
        DataGrid報告閲覧.Columns(1).Width = 100
        DataGrid報告閲覧.Columns(2).Width = 100
        DataGrid報告閲覧.Columns(3).Width = 200
        DataGrid報告閲覧.Columns(4).Width = 200
        DataGrid報告閲覧.Columns(5).Width = 120
        DataGrid報告閲覧.Columns(6).Width = 260
        DataGrid報告閲覧.Columns(7).Width = 150
        DataGrid報告閲覧.Columns(8).Width = 100
        DataGrid報告閲覧.Columns(9).Width = 150
        DataGrid報告閲覧.Columns(10).Width = 150
        DataGrid報告閲覧.Columns(11).Width = 150
        DataGrid報告閲覧.Columns(12).Width = 150
        DataGrid報告閲覧.Columns(13).Width = 150
        DataGrid報告閲覧.Columns(14).Width = 260
        DataGrid報告閲覧.Columns(15).Width = 260
        DataGrid報告閲覧.Columns(16).Width = 150
    End Sub

    Private Sub ＤＡＴＡ変換()
        Dim i, j As Int32
        ' All 151 rows are cleared, even though at most 150 are filled below.
        For i = 0 To 150
            For j = 0 To 15
                HoWorkData(i, j) = ""
            Next
        Next
        HoWorkDataCount = 0
        If DataGrid報告閲覧.Rows.Count = 0 Then Exit Sub

        For i = 0 To DataGrid報告閲覧.Rows.Count - 1
            If i = 150 Then Exit For
            For j = 0 To 15
                ' Grid column 0 is skipped; cells 1 to 16 land in HoWorkData columns 0 to 15.
                HoWorkData(i, j) = Trim(DataGrid報告閲覧.Rows(i).Cells(j + 1).Value.ToString)
            Next
        Next i
        ' A grid of 200 rows copies rows 0 to 149 and sets the count to 150.
        If DataGrid報告閲覧.Rows.Count > 150 Then
            HoWorkDataCount = 150
        Else
            HoWorkDataCount = DataGrid報告閲覧.Rows.Count
        End If

    End Sub
    Private Sub 新規ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規ToolStripMenuItem.Click
        DataGrid報告閲覧.Rows.Clear()
        List報告閲覧.Items.Clear()
        Text作成年月日.Text = TodayOboe
        Text受付年月日.Text = ""
        Text完了年月日.Text = ""
        Combo契約者名称.Text = ""
        Text建築物名称.Text = ""
        Text建築物所在県.Text = ""
        Text建築物所在地.Text = ""
        Combo業務の種類.Text = ""
        Combo工事種別.Text = ""
        Text建築物用途.Text = ""
        Text建築物構造.Text = ""
        Text建築物規模.Text = ""
        Combo業務従事者.Text = ""
        Text報酬金額.Text = ""
        Combo業務委託先.Text = ""
        Text建築士意見.Text = ""
        Text備考.Text = ""
        ' With FileName cleared, a later 上書保存 asks for a name again.
        FileName = ""
        Check報告閲覧並替.Checked = False
        ' Clearing HenkoChk stops FormClosing from asking about the discarded row edit.
        HenkoChk = False
        GroupBox1.Enabled = False
    End Sub

End Class
