' Handles ATForm's file and navigation menu commands for an in-memory table of address records.
' The commands create an empty table, load and overwrite-save a binary .atd file, import
' comma-separated text, delete the shown record and step to the first, previous, next or last
' record. They share InsatuDATA, whose first InsatuCount rows are live, and InsatuNO, the 1-based
' row shown in the text boxes; most handlers finish by writing "InsatuNO / InsatuCount" to three
' labels. The four navigation handlers call RenzokuInsatu1 when the first tab is selected, then
' move InsatuNO and usually call RenzokuInsatu2. Load and save share one layout: DefDATA followed
' by the whole InsatuDATA grid, with the row count kept in DefDATA(7).
Partial Public Class ATForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Written to DefDATA(1) when the file is overwrite-saved.
    ''' </summary>
    Dim Version As String
    ''' <summary>
    ''' Bare file name without its folder; shown in the title bar and joined with DATADRIVE to form
    ''' the save path.
    ''' </summary>
    Dim FileName As String

    ''' <summary>
    ''' Folder of the last loaded .atd file, without a trailing separator; used as the start folder
    ''' for loading and as the save folder.
    ''' </summary>
    Dim DATADRIVE As String
    ''' <summary>
    ''' Folder of the last imported CSV or text file, kept apart from DATADRIVE so that importing
    ''' does not move the save folder.
    ''' </summary>
    Dim DATADRIVEIN As String
    ''' <summary>
    ''' Ten header strings stored ahead of the records in an .atd file; slot 7 holds the record
    ''' count as text.
    ''' </summary>
    Dim DefDATA(9) As String
    ''' <summary>
    ''' Rows 0–500 by columns 0–5; text boxes 4 and 5 show columns 0–1, text boxes 1–3 show columns
    ''' 2–4, and the combo shows column 5.
    ''' </summary>
    Dim InsatuDATA(500, 5) As String
    ''' <summary>
    ''' When set and the form holds text, the navigation handlers count the on-screen entry as one
    ''' more record before moving.
    ''' </summary>
    Dim TuikaDataChk As Boolean
    ''' <summary>
    ''' 1-based index of the shown record, 0 when the table is empty.
    ''' </summary>
    Dim InsatuNO As Integer
    Dim InsatuCount As Integer

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label

    ''' <summary>
    ''' Blanks the shown row, then compacts by copying every row among the first InsatuCount that
    ''' has any non-empty column into SimeInsatuDATA in order and back again. Any other fully blank
    ''' row is therefore dropped too. Example: with 3 rows and InsatuNO 2, row index 1 is cleared,
    ''' rows 0 and 2 become 0 and 1, InsatuCount becomes 2 and InsatuNO stays 2, now showing the
    ''' former third record.
    ''' </summary>
    Private Sub 宛名削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 宛名削除ToolStripMenuItem.Click
        Dim SimeInsatuNO As Integer
        Dim SimeInsatuDATA(500, 5) As String

        ' Nothing to delete on an empty table; the confirmation defaults to No (Button2).
        If InsatuCount = 0 Then Exit Sub
        If MessageBox.Show("表示内容を、削除します。" & vbCr & vbCr & _
        "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                 Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        For i As Integer = 0 To 5
            InsatuDATA(InsatuNO - 1, i) = ""
        Next

        SimeInsatuNO = 0

        For i As Integer = 0 To InsatuCount - 1
            If InsatuDATA(i, 0) = "" And _
               InsatuDATA(i, 1) = "" And _
               InsatuDATA(i, 2) = "" And _
               InsatuDATA(i, 3) = "" And _
               InsatuDATA(i, 4) = "" And _
               InsatuDATA(i, 5) = "" Then

            Else
                SimeInsatuDATA(SimeInsatuNO, 0) = InsatuDATA(i, 0)
                SimeInsatuDATA(SimeInsatuNO, 1) = InsatuDATA(i, 1)
                SimeInsatuDATA(SimeInsatuNO, 2) = InsatuDATA(i, 2)
                SimeInsatuDATA(SimeInsatuNO, 3) = InsatuDATA(i, 3)
                SimeInsatuDATA(SimeInsatuNO, 4) = InsatuDATA(i, 4)
                SimeInsatuDATA(SimeInsatuNO, 5) = InsatuDATA(i, 5)
                SimeInsatuNO = SimeInsatuNO + 1
            End If
        Next

        InsatuCount = SimeInsatuNO
        For i As Integer = 0 To InsatuCount - 1
            InsatuDATA(i, 0) = SimeInsatuDATA(i, 0)
            InsatuDATA(i, 1) = SimeInsatuDATA(i, 1)
            InsatuDATA(i, 2) = SimeInsatuDATA(i, 2)
            InsatuDATA(i, 3) = SimeInsatuDATA(i, 3)
            InsatuDATA(i, 4) = SimeInsatuDATA(i, 4)
            InsatuDATA(i, 5) = SimeInsatuDATA(i, 5)
        Next

        ' Clamps after the count shrinks: deleting the last of 3 rows while on it leaves InsatuNO
        ' 2, and deleting the only row leaves 0, which takes the blank branch.
        If InsatuNO > InsatuCount Then InsatuNO = InsatuCount

        If InsatuNO > 0 Then
            TextBox1.Text = InsatuDATA(InsatuNO - 1, 2)
            TextBox2.Text = InsatuDATA(InsatuNO - 1, 3)
            TextBox3.Text = InsatuDATA(InsatuNO - 1, 4)
            TextBox4.Text = InsatuDATA(InsatuNO - 1, 0)
            TextBox5.Text = InsatuDATA(InsatuNO - 1, 1)
            敬称Combo.Text = InsatuDATA(InsatuNO - 1, 5)
        Else
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            TextBox5.Text = ""
            敬称Combo.Text = ""
        End If
        Label13.Text = InsatuNO & " / " & InsatuCount
        Label49.Text = InsatuNO & " / " & InsatuCount
        Label72.Text = InsatuNO & " / " & InsatuCount
    End Sub

    ''' <summary>
    ''' Moves to the first record.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

        If InsatuCount = 0 Then Exit Sub
        If TabControl1.SelectedIndex = 0 Then
            If TextBox1.Text <> "" Or _
                   TextBox2.Text <> "" Or _
                   TextBox3.Text <> "" Or _
                   TextBox4.Text <> "" Or _
                   TextBox5.Text <> "" Then
                ' Counts the on-screen entry as one more row only while TuikaDataChk is set and a
                ' text box holds text; the flag is cleared right after, so one entry is counted
                ' once.
                If TuikaDataChk = True Then
                    InsatuCount = InsatuCount + 1
                    InsatuNO = InsatuNO + 1
                End If
            End If
            RenzokuInsatu1()
        End If
        TuikaDataChk = False
        InsatuNO = 1
        RenzokuInsatu2()

        Label13.Text = InsatuNO & " / " & InsatuCount
        Label49.Text = InsatuNO & " / " & InsatuCount
        Label72.Text = InsatuNO & " / " & InsatuCount
        ' Copies LabelInsatuNO into LabelIchi before ラベル割付Picture is repainted, then MojiNagasaChk
        ' runs on the new state.
        LabelIchi = LabelInsatuNO
        ラベル割付Picture.Refresh()

        MojiNagasaChk()
    End Sub

    ''' <summary>
    ''' Moves back one record.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        If InsatuCount = 0 Then Exit Sub
        If TabControl1.SelectedIndex = 0 Then
            If TextBox1.Text <> "" Or _
                   TextBox2.Text <> "" Or _
                   TextBox3.Text <> "" Or _
                   TextBox4.Text <> "" Or _
                   TextBox5.Text <> "" Then
                If TuikaDataChk = True Then
                    InsatuCount = InsatuCount + 1
                    InsatuNO = InsatuNO + 1
                End If
            End If
            RenzokuInsatu1()
        End If

        ' The step back only happens while some text box holds text; with all five empty, InsatuNO
        ' stays where it is.
        If TextBox1.Text <> "" Or _
               TextBox2.Text <> "" Or _
               TextBox3.Text <> "" Or _
               TextBox4.Text <> "" Or _
               TextBox5.Text <> "" Then
            InsatuNO = InsatuNO - 1
        End If
        TuikaDataChk = False

        ' Stepping back from row 1 gives 0, which is reset to 1 without calling RenzokuInsatu2, so
        ' the first record stays shown.
        If InsatuNO > 0 Then
            RenzokuInsatu2()
        Else
            InsatuNO = 1
        End If


        Label13.Text = InsatuNO & " / " & InsatuCount
        Label49.Text = InsatuNO & " / " & InsatuCount
        Label72.Text = InsatuNO & " / " & InsatuCount
        LabelIchi = LabelInsatuNO
        ラベル割付Picture.Refresh()

        MojiNagasaChk()
    End Sub

    ''' <summary>
    ''' Moves forward one record.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click

        If InsatuCount = 0 Then Exit Sub
        If TabControl1.SelectedIndex = 0 Then
            If TextBox1.Text <> "" Or _
                   TextBox2.Text <> "" Or _
                   TextBox3.Text <> "" Or _
                   TextBox4.Text <> "" Or _
                   TextBox5.Text <> "" Then
                If TuikaDataChk = True Then
                    InsatuCount = InsatuCount + 1
                    InsatuNO = InsatuNO + 1
                End If
            End If
            RenzokuInsatu1()
        End If
        TuikaDataChk = False
        InsatuNO = InsatuNO + 1
        ' Past the end, InsatuNO is pinned to InsatuCount and RenzokuInsatu2 is skipped; for
        ' example, 5 of 5 becomes 6 and is set back to 5.
        If InsatuNO <= InsatuCount Then
            RenzokuInsatu2()
        Else
            InsatuNO = InsatuCount
        End If

        Label13.Text = InsatuNO & " / " & InsatuCount
        Label49.Text = InsatuNO & " / " & InsatuCount
        Label72.Text = InsatuNO & " / " & InsatuCount
        LabelIchi = LabelInsatuNO
        ラベル割付Picture.Refresh()

        MojiNagasaChk()
    End Sub

    ''' <summary>
    ''' Moves to the last record by setting InsatuNO to InsatuCount.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click

        If InsatuCount = 0 Then Exit Sub
        If TabControl1.SelectedIndex = 0 Then
            If TextBox1.Text <> "" Or _
                   TextBox2.Text <> "" Or _
                   TextBox3.Text <> "" Or _
                   TextBox4.Text <> "" Or _
                   TextBox5.Text <> "" Then
                If TuikaDataChk = True Then
                    InsatuCount = InsatuCount + 1
                    InsatuNO = InsatuNO + 1
                End If
            End If
            RenzokuInsatu1()
        End If
        TuikaDataChk = False
        InsatuNO = InsatuCount
        RenzokuInsatu2()

        Label13.Text = InsatuNO & " / " & InsatuCount
        Label49.Text = InsatuNO & " / " & InsatuCount
        Label72.Text = InsatuNO & " / " & InsatuCount
        LabelIchi = LabelInsatuNO
        ラベル割付Picture.Refresh()

        MojiNagasaChk()
    End Sub

    ''' <summary>
    ''' After a confirmation that defaults to No, drops the file name and blanks all 501 rows, not
    ''' just the live ones, so no row of the earlier table remains.
    ''' </summary>
    Private Sub 新規ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 新規ToolStripMenuItem.Click
        If MessageBox.Show("ＤＡＴＡを全てクリアします。" & vbCr & vbCr & _
       "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        FileName = ""
        Me.Text = "宛名印刷Ⅲ　" & FileName

        InsatuNO = 0
        InsatuCount = 0
        For i As Integer = 0 To 500
            For k As Integer = 0 To 5
                InsatuDATA(i, k) = ""
            Next
        Next



        Label13.Text = InsatuNO & " / " & InsatuCount
        Label49.Text = InsatuNO & " / " & InsatuCount
        Label72.Text = InsatuNO & " / " & InsatuCount

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""

    End Sub

    ''' <summary>
    ''' Reads a file in the layout 上書き保存 writes: DefDATA, then the InsatuDATA grid, in that same
    ''' order. The live row count comes from DefDATA(7). Any runtime error, including a non-numeric
    ''' count, goes to LP_読込まず, which closes file 1 and resets the form to an empty table.
    ''' </summary>
    Private Sub 読込ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 読込ToolStripMenuItem.Click
        Dim MeiNushi As String
        Dim pace As Integer

        On Error GoTo LP_読込まず

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True

        ' Opens in the folder of the last loaded file, or in KihonFolder before any load.
        If DATADRIVE = "" Then
            OpenFileDialog1.InitialDirectory = KihonFolder
        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE
        End If

        OpenFileDialog1.Filter = "宛名印刷用ファイル(*.atd)|*.atd"
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            '** タイトル取得 **
            InsatuCount = 0
            InsatuNO = 0

            FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
            FileGet(1, DefDATA)                   'DefDATAを一度にGet
            FileGet(1, InsatuDATA)                'InsatuDATAを一度にGet
            FileClose(1)

            InsatuCount = CInt(DefDATA(7))
            ' After a load the first record is always shown, so text boxes and labels are set from
            ' row 0.
            InsatuNO = 1

            TextBox1.Text = InsatuDATA(0, 2)
            TextBox2.Text = InsatuDATA(0, 3)
            TextBox3.Text = InsatuDATA(0, 4)
            TextBox4.Text = InsatuDATA(0, 0)
            TextBox5.Text = InsatuDATA(0, 1)
            敬称Combo.Text = InsatuDATA(0, 5)


            '** ドライブ名と、タイトル分離 **
            DATADRIVE = ""
            MeiNushi = OpenFileDialog1.FileName
            ' Splits at up to 11 separators, "\" or "/" (the file dialogs under Mono). "C:\Data\a.atd"
            ' gives DATADRIVE "C:\Data" once the trailing separator is removed, and FileName "a.atd".
            ' Any further separators stay in FileName, and DATADRIVE & "\" & FileName still rebuilds
            ' the full path.
            For pace = 0 To 10
                Dim Kugiri As Integer = InStr(Replace(MeiNushi, "/", "\"), "\")
                If Kugiri > 0 Then
                    DATADRIVE = DATADRIVE + Strings.Left(MeiNushi, Kugiri)
                    MeiNushi = Mid(MeiNushi, Kugiri + 1)
                Else
                    Exit For
                End If
            Next
            '** 後ろの「\」を取る **
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)

            FileName = MeiNushi
            Me.Text = "宛名印刷Ⅲ　" & FileName
            Label13.Text = "1 / " & InsatuCount
            Label49.Text = "1 / " & InsatuCount
            Label72.Text = "1 / " & InsatuCount

        End If

        Exit Sub
LP_読込まず:

        FileClose(1)
        MessageBox.Show("読み込みできません。" & vbCr & vbCr & _
        "DATAが壊れている可能性があります。" & vbCr & vbCr, "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)
        InsatuCount = 0
        InsatuNO = 0
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        敬称Combo.Text = ""

        Me.Text = "宛名印刷Ⅲ"
        Label13.Text = "0 / 0"
        Label49.Text = "0 / 0"
        Label70.Text = "0 / 0"
    End Sub
    ''' <summary>
    ''' Replaces the current rows with lines from a CSV or text file, splitting each line at commas
    ''' into columns and setting column 5 to a fixed string. File 1 is closed before parsing, and
    ''' any runtime error goes to LP_PROBLEM, which empties the form.
    ''' </summary>
    Private Sub インポートToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles インポートToolStripMenuItem.Click
        Dim Meiten As String
        Dim i, k, p As Integer

        Dim MoziWk(0 To 500) As Object

        On Error GoTo LP_PROBLEM

        If MessageBox.Show("ＤＡＴＡをインポートする場合、" & vbCr & vbCr & _
               "名前１・名前２・郵便番号・住所１・住所２" & vbCr & vbCr & _
               "または、名前２・郵便番号・住所１・住所２の順番で、読み込みます。" & vbCr & vbCr & _
               "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                        Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True

        If DATADRIVEIN = "" Then
            OpenFileDialog1.InitialDirectory = KihonFolder
        Else
            OpenFileDialog1.InitialDirectory = DATADRIVEIN
        End If

        OpenFileDialog1.Filter = "CSVファイル(*.csv)|*.csv|テキストファイル(*.txt)|*.txt"

        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Compares the last three characters case-sensitively; any other ending shows an error
            ' and leaves the table unchanged.
            If Strings.Right(OpenFileDialog1.FileName, 3) = "txt" Or Strings.Right(OpenFileDialog1.FileName, 3) = "csv" Then
                k = 0
                FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
                ' Reads at most 500 lines, because k stops at 500, so only rows 0–499 can be
                ' filled.
                While Not EOF(1)
                    MoziWk(k) = LineInput(1)
                    k = k + 1
                    If k = 500 Then Exit While
                End While
                FileClose(1)

                InsatuCount = k
                InsatuNO = 1

                ' A first line without a comma counts as the wrong format and clears the form
                ' through LP_PROBLEM.
                If InStr(CStr(MoziWk(0)), ",") = 0 Then

                    GoTo LP_PROBLEM
                Else
                    Meiten = CStr(MoziWk(0))
                    ' Only the first line picks the layout. Two or three commas, as in "a,b,c"
                    ' or "a,b,c,d", jump to LP_3項目 (名前２・郵便番号・住所１・住所２). One, four
                    ' or more commas keep the five-column layout.
                    For i = 1 To 4
                        If InStr(Meiten, ",") = 0 Then
                            If i >= 3 Then
                                GoTo LP_3項目

                            Else

                                Exit For

                            End If

                        Else
                            Meiten = Trim(Mid(Meiten, InStr(Meiten, ",") + 1))
                        End If
                    Next

                    ' The first line without a comma ends the table: InsatuCount is cut to that
                    ' index and later lines are ignored.
                    For k = 0 To InsatuCount - 1
                        Meiten = CStr(MoziWk(k))
                        If InStr(Meiten, ",") = 0 Then
                            InsatuCount = k
                            GoTo LP_交換
                        End If
                        ' Clears columns 0–4 first so that short lines keep no values from an
                        ' earlier table.
                        For p = 0 To 4 : InsatuDATA(k, p) = "" : Next

                        p = 0
                        ' Splits up to five fields into columns 0–4; the remainder after each
                        ' comma is trimmed, but the first field is not. Example: "A, B,,X" gives
                        ' A, B, "", X in columns 0–3 and leaves column 4 empty. A trailing comma
                        ' ends the line early, and text after a fifth comma is dropped.
                        Do While (p < 5)
                            If InStr(Meiten, ",") = 0 Then
                                InsatuDATA(k, p) = Meiten
                                Exit Do
                            Else
                                InsatuDATA(k, p) = Strings.Left(Meiten, InStr(Meiten, ",") - 1)
                                Meiten = Trim(Mid(Meiten, InStr(Meiten, ",") + 1))
                                If Meiten = "" Or Meiten = " " Then Exit Do


                                If Len(Meiten) = 0 Then

                                    Exit Do
                                End If
                                p = p + 1
                            End If
                        Loop

                        InsatuDATA(k, 5) = "様"
                    Next

                    GoTo LP_交換

LP_3項目:
                    '*** 名前１なし ***
                    For k = 0 To InsatuCount - 1
                        Meiten = CStr(MoziWk(k))

                        If InStr(Meiten, ",") = 0 Then
                            InsatuCount = k
                            Exit For
                        End If

                        For p = 0 To 4 : InsatuDATA(k, p) = "" : Next
                        For p = 1 To 4
                            If InStr(Meiten, ",") = 0 Then
                                InsatuDATA(k, p) = Meiten
                                Exit For

                            End If
                            InsatuDATA(k, p) = Strings.Left(Meiten, InStr(Meiten, ",") - 1)
                            Meiten = Trim(Mid(Meiten, InStr(Meiten, ",") + 1))
                            If Meiten = "" Or Meiten = " " Then Exit For
                            If Len(Meiten) = 0 Then
                                Exit For
                            End If
                        Next

                        InsatuDATA(k, 5) = "様"
                    Next
                End If

            Else
                MessageBox.Show("ファイルの形式が違います。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo LP_EXIT
            End If

LP_交換:
            ' Shows row 0, with the same column-to-box mapping as after a load.
            TextBox1.Text = InsatuDATA(0, 2)
            TextBox2.Text = InsatuDATA(0, 3)
            TextBox3.Text = InsatuDATA(0, 4)
            TextBox4.Text = InsatuDATA(0, 0)
            TextBox5.Text = InsatuDATA(0, 1)
            敬称Combo.Text = InsatuDATA(0, 5)


            '** ドライブ名と、タイトル分離 **
            DATADRIVEIN = ""
            Dim MeiNushi As String = OpenFileDialog1.FileName
            Dim pace As Integer
            For pace = 0 To 10
                Dim Kugiri As Integer = InStr(Replace(MeiNushi, "/", "\"), "\")
                If Kugiri > 0 Then
                    DATADRIVEIN = DATADRIVEIN + Strings.Left(MeiNushi, Kugiri)
                    MeiNushi = Mid(MeiNushi, Kugiri + 1)
                Else
                    Exit For
                End If
            Next
            DATADRIVEIN = Strings.Left(DATADRIVEIN, Len(DATADRIVEIN) - 1)

            ' FileName becomes the imported name, such as "list.csv". Because it does not end in
            ' "atd", 上書き保存 then refuses to write.
            FileName = MeiNushi
            Me.Text = "宛名印刷Ⅲ　" & FileName
            Label13.Text = "1 / " & InsatuCount
            Label49.Text = "1 / " & InsatuCount
            Label72.Text = "1 / " & InsatuCount
        End If

LP_EXIT:
        Exit Sub
' Reached on a runtime error or on a first line without a comma; either way the table is reset to
' empty.
LP_PROBLEM:
        FileClose(1)
        MessageBox.Show("ファイルの形式が違います。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)

        InsatuCount = 0
        InsatuNO = 0
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        敬称Combo.Text = ""
        Me.Text = "宛名印刷Ⅲ"
        Label13.Text = "0 / 0"
        Label49.Text = "0 / 0"
        Label72.Text = "0 / 0"

    End Sub


    ''' <summary>
    ''' Writes only when FileName ends in "atd" and the file already exists at DATADRIVE\FileName;
    ''' otherwise it only shows a message. The header slots written are 0–3 and 7, and slot 7 holds
    ''' InsatuCount for 読込 to read back with CInt. The whole grid is written whatever the count,
    ''' matching the single FileGet of InsatuDATA in 読込.
    ''' </summary>
    Private Sub 上書き保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 上書き保存ToolStripMenuItem.Click
        Dim fn As String

        If FileName = "" Or Strings.Right(FileName, 3) <> "atd" Then
            MessageBox.Show("ファイル名が無い、拡張子が違っている為" & vbCr & "上書き保存できません。" & vbCr & vbCr & _
                          "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Dir returns an empty string when no file is at that path, which sends control to the
        ' message branch.
        fn = Dir(DATADRIVE & "\" & FileName)
        If fn <> "" Then
            If MessageBox.Show("よろしいですか？", "上書き保存", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
         Windows.Forms.DialogResult.No Then
                Exit Sub
            End If


            DefDATA(0) = "宛名印刷Ⅲ"
            DefDATA(1) = Version
            DefDATA(2) = "minato_a_d_o"
            DefDATA(3) = "Copyright(C) Hanako_Yamada"
            DefDATA(7) = CStr(InsatuCount)
            FileOpen(1, DATADRIVE & "\" & FileName, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, DefDATA)
            FilePut(1, InsatuDATA)
            FileClose(1)

        Else
            MessageBox.Show("想定している場所に、保存しようとしているファイルがありません。" & vbCr & vbCr & _
                      "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

End Class
