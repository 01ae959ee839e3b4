' Lets the user browse a drive, folder and file pattern, read one application-data XML file, and
' copy chosen values from it into fields of either DBnomoto or DBgyosya. Folder changes flow
' through DirListBox1_Change into re_flesh, which lists the matching files and their times in
' ListView1. A click in ListView1 sets strTargetFileName, and either Button読込_Click or the
' automatic subfolder load then calls Data_Read. Data_Read fills YomiDATA(0 to 24), whose indices
' match the 25 rows that re_fleshlist labels in ListView2, and Button書込DB_Click copies chosen
' indices out and closes the form. The XMLyomiCHK and Gyosya_chk flags pick both the write target
' and the form that is re-enabled on close.
Imports System.Xml
Imports System.IO

Public Class XMLyomokomi

    ''' <summary>
    ''' Folder that Data_Read joins with strTargetFileName. re_flesh stores it without a trailing
    ''' backslash so the "\" added before a file name is not doubled; a root "D:\" is kept as "D:".
    ''' </summary>
    Dim Sinsei1_DRIVE_PATH As String
    Dim FILE_TIME1, FILE_NAME1 As String
    ''' <summary>
    ''' The upper bound of 24 gives 25 slots, one per ListView2 row, in the order re_fleshlist adds
    ''' its labels: index 0 is the project name and 24 the builder's address.
    ''' </summary>
    Dim YomiDATA(24) As String
    ''' <summary>
    ''' Name of the file to read, relative to Sinsei1_DRIVE_PATH. It is set by a single-item click
    ''' in ListView1 or by the automatic load, and while it is empty both reading paths exit at
    ''' once.
    ''' </summary>
    Dim strTargetFileName As String


    Private Sub XMLyomokomi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intsize(1) As Integer

        'フォームのセンタリング
        Me.Left = (SystemInformation.WorkingArea.Width - Me.Width) / 2
        Me.Top = SystemInformation.WorkingArea.Top + 30

        ' Set while the form is open and cleared again in FormClosing.
        XMLyomokomiChk = True

        ' Writing and clearing stay off until a file has been read.
        Button書込DB.Enabled = False
        Button読込クリア.Enabled = False

        FileListBox1.Pattern = "*.xml"
        ComboBox1.Text = "*.xml"
        ComboBox1.Items.Add("*.xml")
        ComboBox1.Items.Add("*.*")

        'リストボックス２の初期表示設定
        ListView2.Columns.Add("   項　目", 120, HorizontalAlignment.Left)
        ListView2.Columns.Add("   内　容", 350, HorizontalAlignment.Left)
        ' Fills the 25 label rows before any file is read.
        Call re_fleshlist()

        ' Splits the list width 3:2, taking 5 pixels off the second column, so a 500-pixel list
        ' gives columns of 300 and 195.
        intsize(0) = Int(ListView1.Width * 3 / 5)
        intsize(1) = Int(ListView1.Width * 2 / 5) - 5

        ListView1.Columns.Add("   File Name", intsize(0), HorizontalAlignment.Left)
        ListView1.Columns.Add("   Date & Time", intsize(1), HorizontalAlignment.Left)

        ' The drive is taken from the start of Sinsei1_DRIVE; the folder list gets the whole path.
        DriveListBox1.Drive = Strings.Left(Sinsei1_DRIVE, 2)
        ' When this changes the path, DirListBox1.Change lists the folder's files and may load a
        ' data file found in a subfolder.
        DirListBox1.Path = Sinsei1_DRIVE

    End Sub

    ''' <summary>
    ''' The XMLyomiCHK test that picks the form to re-enable here is the same one that picks the
    ''' write target in Button書込DB_Click, so after a write the form that got the values comes back
    ''' to the front.
    ''' </summary>
    Private Sub XMLyomokomi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        XMLyomokomiChk = False

        If XMLyomiCHK = True Then
            DBnomoto.Enabled = True
            DBnomoto.ShowInTaskbar = True
            DBnomoto.Activate()
        Else
            DBgyosya.Enabled = True
            DBgyosya.ShowInTaskbar = True
            DBgyosya.Activate()
        End If

    End Sub

    Private Sub XMLyomokomi_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FileListBox1.Refresh()
    End Sub

    Private Sub DirListBox1_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirListBox1.Change

        ' While an automatic load moves into the data's subfolder, TextBox1 holds the data file
        ' name. The Change raised by that move then only blanks the name, and skips the reset and
        ' the subfolder search.
        If TextBox1.Text = "申請書データ.xml" Then
            TextBox1.Text = ""
        Else

            ' Any real folder change drops the previous read: the buttons go back to the unread
            ' state and ListView2 loses its values.
            Call 読込クリア()

            'フォルダ内に申請書データがないか深さ２までチェック　【臨時処置】6.12.23
            If Dir(DirListBox1.Path & "\確認申請書_建築物_00\申請書データ.xml") <> "" Then
                ' The name is set first, so the Change raised by the Path change below is the one
                ' that only blanks it.
                TextBox1.Text = "申請書データ.xml"
                DirListBox1.Path = DirListBox1.Path & "\確認申請書_建築物_00"
                ' Set here as well as in the nested re_flesh, so that Data_Read below joins the
                ' file name to the subfolder path.
                Sinsei1_DRIVE_PATH = DirListBox1.Path
                strTargetFileName = "申請書データ.xml"
                ' Loads directly, without the folder and file-name checks of Button読込_Click.
                Call 読込()
            ElseIf Dir(DirListBox1.Path & "\確認申請書_建築物_01\申請書データ.xml") <> "" Then
                TextBox1.Text = "申請書データ.xml"
                DirListBox1.Path = DirListBox1.Path & "\確認申請書_建築物_01"
                Sinsei1_DRIVE_PATH = DirListBox1.Path
                strTargetFileName = "申請書データ.xml"
                Call 読込()
            Else
                ' No data file was found in either subfolder, so the name box is left empty and
                ' only the listing below runs.
                TextBox1.Text = ""
            End If

        End If

        ' Runs in every branch. After an automatic load it has already run once inside the nested
        ' Change for the same subfolder, so the file list is built twice.
        Call re_flesh()

    End Sub

    Private Sub DriveListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DriveListBox1.SelectedIndexChanged
        ' Moves the folder list to the chosen drive, whose Change event then relists the files.
        DirListBox1.Path = DriveListBox1.Drive
    End Sub

    ''' <summary>
    ''' Points FileListBox1 at the chosen folder and rebuilds ListView1 with one row per matching
    ''' file, showing its name and last-write time as text.
    ''' </summary>
    Private Sub re_flesh()

        ' Any runtime error, such as an unreadable drive or a file time that cannot be read, jumps
        ' to L0. ListView1 keeps the rows added so far and the cursor is restored.
        On Error GoTo L0

        Cursor.Current = Cursors.WaitCursor

        FileListBox1.Path = DirListBox1.Path

        If Strings.Right(DirListBox1.Path, 1) = "\" Then
            Sinsei1_DRIVE_PATH = Strings.Left(DirListBox1.Path, Len(DirListBox1.Path) - 1)
        Else
            Sinsei1_DRIVE_PATH = DirListBox1.Path
        End If

        ListView1.Items.Clear()

        If FileListBox1.Items.Count <> 0 Then
            ' Lets pending window messages run once before the loop, so the cleared list and the
            ' wait cursor can paint.
            System.Windows.Forms.Application.DoEvents()
            For wk_int As Integer = 1 To FileListBox1.Items.Count
                'ファイル名登録
                FILE_NAME1 = FileListBox1.Items(wk_int - 1).ToString
                '更新日付登録
                FILE_TIME1 = FileDateTime(Sinsei1_DRIVE_PATH & "\" & FileListBox1.Items(wk_int - 1).ToString)
                ' The time text depends on how the date converts to a string. A 10-character
                ' date-only form gets " 00:00:00" appended, and an 18-character form with a
                ' one-digit hour gets a zero inserted after the date, so " 9:05:03" becomes "
                ' 09:05:03". Other lengths pass through unchanged.
                If Len(Trim$(FILE_TIME1)) = 10 Then
                    FILE_TIME1 = FILE_TIME1 & " 00:00:00"
                ElseIf Len(FILE_TIME1) = 18 Then
                    FILE_TIME1 = Strings.Left(FILE_TIME1, 10) & " 0" & Mid(FILE_TIME1, 12)
                End If
                '追加
                ListView1.Items.Add(FILE_NAME1)
                ' Row wk_int - 1 is the item just added, because the list was cleared before the
                ' loop.
                ListView1.Items.Item(wk_int - 1).SubItems.Add(FILE_TIME1)
            Next wk_int
        End If

L0:

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Resets ListView2 to label-only rows. The order must match YomiDATA's indices, because
    ''' Data_Read adds value i to row i and Button書込DB_Click reads by index.
    ''' </summary>
    Private Sub re_fleshlist()
        With ListView2
            .Items.Clear()
            .Items.Add("工事　名称")
            .Items.Add("建築主　郵便番号")
            .Items.Add("　　　　住所")
            .Items.Add("　　　　氏名")
            .Items.Add("　　　　電話番号")
            .Items.Add("敷地　地名地番")
            .Items.Add("　　　住居表示")
            .Items.Add("　　　敷地面積")
            .Items.Add("　　　用途地域")
            .Items.Add("　　　防火地域")
            .Items.Add("主要用途")
            .Items.Add("構造・階数")
            .Items.Add("工事種別")
            .Items.Add("建築面積　申請")
            .Items.Add("　　　　　以外")
            .Items.Add("延べ面積　申請")
            .Items.Add("　　　　　以外")
            .Items.Add("設計者　　名称")
            .Items.Add("　　　　　電話")
            .Items.Add("　　　　　郵番")
            .Items.Add("　　　　　住所")
            .Items.Add("工事施工　名称")
            .Items.Add("　　　　　電話")
            .Items.Add("　　　　　郵番")
            .Items.Add("　　　　　住所")
        End With
    End Sub

    ''' <summary>
    ''' This also fires when Load first sets the text, so the list is built once with the pattern
    ''' before the folder is set.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        FileListBox1.Pattern = ComboBox1.Text
        re_flesh()
    End Sub

    ''' <summary>
    ''' Also bound to double-click in ListView1, where the click before the double-click has already
    ''' set strTargetFileName.
    ''' </summary>
    Private Sub Button読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button読込.Click, ListView1.DoubleClick

        ' Nothing is selected yet, so the request is ignored without a message.
        If strTargetFileName = "" Then Exit Sub

        ' Each folder check only asks for confirmation. No is the default button, so pressing
        ' Enter cancels the read.
        If InStr(Sinsei1_DRIVE_PATH, "物件データ") = 0 Then
            If MessageBox.Show("新確認申請プログラムの「物件データ」フォルダではありません。" & vbCr & vbCr & "読込を継続しますか？", _
                          "読込確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        If InStr(Sinsei1_DRIVE_PATH, "確認申請書_建築物") = 0 Then
            If MessageBox.Show("「確認申請書_建築物」フォルダではありません。" & vbCr & vbCr & "読込を継続しますか？", _
                          "読込確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' Unlike the folder checks, a name without 申請書データ stops the read outright. The test is
        ' made on the text in TextBox1.
        If InStr(TextBox1.Text, "申請書データ") = 0 Then
            MessageBox.Show("「申請書データ.xml」ファイルではありません。" & vbCr & vbCr & "読込を中止します。", _
                            "読込不良", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The buttons are switched before the read, and Data_Read switches them back if the file
        ' cannot be loaded.
        Button読込.Enabled = False
        Button書込DB.Enabled = True
        Button読込クリア.Enabled = True

        Call Data_Read()

    End Sub

    ''' <summary>
    ''' Same as the tail of Button読込_Click without its checks; used by the automatic load in
    ''' DirListBox1_Change.
    ''' </summary>
    Private Sub 読込()

        Button読込.Enabled = False
        Button書込DB.Enabled = True
        Button読込クリア.Enabled = True

        Call Data_Read()

    End Sub

    Private Sub Button戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies YomiDATA into the target form's fields and then closes. Answering No leaves this form
    ''' open with the data still read.
    ''' </summary>
    Private Sub Button書込DB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button書込DB.Click

        ' When XMLyomiCHK is set, the whole record goes to DBnomoto. Otherwise Gyosya_chk chooses
        ' between two blocks, the designer block (17 to 20) and the builder block (21 to 24), and
        ' both go to the same four DBgyosya fields.
        If XMLyomiCHK Then

            If MessageBox.Show("読み込んだ内容で、ＤＢに書き込みます。" & vbCr & vbCr & "よろしいですか？", _
   "書込確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            DBnomoto.Text工事名称.Text = YomiDATA(0)
            DBnomoto.Text建築主郵番.Text = YomiDATA(1)
            DBnomoto.Text建築主住所.Text = YomiDATA(2)
            DBnomoto.Text建築主氏名.Text = YomiDATA(3)
            DBnomoto.Text建築主電番.Text = YomiDATA(4)
            DBnomoto.Text地名地番.Text = YomiDATA(5)
            DBnomoto.Text住居表示.Text = YomiDATA(6)
            ' Area values are written only when Val reads a number above zero. They are formatted
            ' with thousands separators and two decimals, so "1234.5" becomes "1,234.50"; an empty
            ' or zero value leaves the existing field as it was.
            If Val(YomiDATA(7)) > 0 Then DBnomoto.Text敷地面積.Text = Format(Val(YomiDATA(7)), "#,###,##0.00")
            DBnomoto.Combo用途地域.Text = YomiDATA(8)
            DBnomoto.Combo防火地域.Text = YomiDATA(9)
            DBnomoto.Text主要用途.Text = YomiDATA(10)
            DBnomoto.Text構造階数.Text = YomiDATA(11)
            DBnomoto.Combo工事種別.Text = YomiDATA(12)
            If Val(YomiDATA(13)) > 0 Then DBnomoto.Text建申請面積.Text = Format(Val(YomiDATA(13)), "#,###,##0.00")
            If Val(YomiDATA(14)) > 0 Then DBnomoto.Text建申請以外.Text = Format(Val(YomiDATA(14)), "#,###,##0.00")
            If Val(YomiDATA(15)) > 0 Then DBnomoto.Text延申請面積.Text = Format(Val(YomiDATA(15)), "#,###,##0.00")
            If Val(YomiDATA(16)) > 0 Then DBnomoto.Text延申請以外.Text = Format(Val(YomiDATA(16)), "#,###,##0.00")
            ' Only the name and phone of the designer and the builder go to DBnomoto. Indices 19,
            ' 20, 23 and 24 are used only by the DBgyosya branches.
            DBnomoto.Text設計元請名.Text = YomiDATA(17)
            DBnomoto.Text設計元請電話.Text = YomiDATA(18)
            DBnomoto.Text工事施工名.Text = YomiDATA(21)
            DBnomoto.Text工事施工電話.Text = YomiDATA(22)

        ElseIf Gyosya_chk = True Then

            If MessageBox.Show("読み込んだ内容を、元請業者に書き込みます。" & vbCr & vbCr & "よろしいですか？", _
      "書込確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            DBgyosya.Text業者名.Text = YomiDATA(17)
            DBgyosya.Text業者電話.Text = YomiDATA(18)
            DBgyosya.Text業者郵便番号.Text = YomiDATA(19)
            DBgyosya.Text業者住所.Text = YomiDATA(20)

        Else

            If MessageBox.Show("読み込んだ内容を、施工業者に書き込みます。" & vbCr & vbCr & "よろしいですか？", _
      "書込確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            DBgyosya.Text業者名.Text = YomiDATA(21)
            DBgyosya.Text業者電話.Text = YomiDATA(22)
            DBgyosya.Text業者郵便番号.Text = YomiDATA(23)
            DBgyosya.Text業者住所.Text = YomiDATA(24)

        End If


        ' Closing runs FormClosing, which re-enables and activates the form just written to.
        Me.Close()
    End Sub

    Private Sub Button読込クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button読込クリア.Click
        Call 読込クリア()
    End Sub

    ''' <summary>
    ''' Returns to the unread state with the browsing controls enabled. strTargetFileName and
    ''' YomiDATA keep their values, but writing stays off until another read.
    ''' </summary>
    Private Sub 読込クリア()
        Button読込.Enabled = True
        Button書込DB.Enabled = False
        Button読込クリア.Enabled = False
        TextBox1.Enabled = True
        ListView1.Enabled = True
        DriveListBox1.Enabled = True
        DirListBox1.Enabled = True
        ComboBox1.Enabled = True
        TextBox1.Text = ""
        re_fleshlist()

    End Sub

    ''' <summary>
    ''' A single selected item becomes the target file. With several selected, the check mark of
    ''' each selected item is toggled instead and the previous target stays.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click

        If ListView1.SelectedItems.Count = 1 Then

            ' The loop takes item 0 and leaves at once.
            For i As Integer = 0 To ListView1.SelectedItems.Count - 1
                strTargetFileName = ListView1.SelectedItems(i).Text
                Exit For
            Next

        ElseIf ListView1.SelectedItems.Count > 1 Then

            For i As Integer = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Selected = True Then
                    If ListView1.Items(i).Checked = True Then
                        ListView1.Items(i).Checked = False
                    Else
                        ListView1.Items(i).Checked = True
                    End If
                End If
            Next

        End If

        ' The name box shows the current target. The buttons and ListView2 are reset, so a new
        ' choice must be read again before it can be written.
        TextBox1.Text = strTargetFileName

        Button読込.Enabled = True
        Button書込DB.Enabled = False
        Button読込クリア.Enabled = False

        re_fleshlist()

    End Sub

    ''' <summary>
    ''' Reads the file at Sinsei1_DRIVE_PATH plus strTargetFileName, fills YomiDATA by XPath, then
    ''' shows each value beside its label in ListView2.
    ''' </summary>
    Private Sub Data_Read()

        Dim wk_doc As XmlDocument
        Dim wk_XmlNodeList1 As XmlNodeList
        Dim wk_XmlNodeList2 As XmlNodeList
        Dim wk_XmlNode As XmlNode
        Dim strTextBuffer As String = ""
        Dim i As Integer

        If Not strTargetFileName = "" Then

        Else
            Exit Sub
        End If

        ' Each file starts from empty values, so none is left over from the file read before.
        ReDim YomiDATA(24)

        wk_doc = New XmlDocument
        ' A missing file or malformed XML is reported, and the file stays unread: DB書込 is off.
        Try
            wk_doc.Load(Sinsei1_DRIVE_PATH & "\" & strTargetFileName)
        Catch ex As Exception
            MessageBox.Show("「" & strTargetFileName & "」を、読み込めません。" & vbCr & vbCr & "読込を中止します。", "読込不良", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Button読込.Enabled = True
            Button書込DB.Enabled = False
            Button読込クリア.Enabled = False
            Exit Sub
        End Try

        '工事名称
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/備考/建築物の名称")
        ' Each For Each keeps overwriting, so where a path matches several nodes, such as several
        ' 建築主 entries, the last one wins. A path with no match leaves the slot Nothing from the
        ' ReDim.
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(0) = wk_XmlNode.InnerText
        Next

        '郵便番号
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/建築主リスト/建築主/郵便番号")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(1) = wk_XmlNode.InnerText
        Next

        '住所
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/建築主リスト/建築主/住所")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(2) = wk_XmlNode.InnerText
        Next

        '氏名
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/建築主リスト/建築主/氏名")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(3) = wk_XmlNode.InnerText
        Next

        '電話番号
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/建築主リスト/建築主/電話番号")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(4) = wk_XmlNode.InnerText
        Next

        '地名地番
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/地名地番情報/地名地番")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(5) = wk_XmlNode.InnerText
        Next

        '住居表示
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/地名地番情報/住居表示")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(6) = wk_XmlNode.InnerText
        Next

        '敷地面積
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/敷地面積/敷地面積の合計/面積1")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(7) = wk_XmlNode.InnerText
        Next

        '用途地域と防火地域
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/敷地面積/敷地面積情報リスト/敷地面積情報")
        ' Only the first 敷地面積情報 is read, and within it the last 用途地域等 child is kept.
        If wk_XmlNodeList1.Count > 0 Then
            wk_XmlNodeList2 = wk_XmlNodeList1(0).SelectNodes("用途地域等")
            For Each wk_XmlNode In wk_XmlNodeList2
                YomiDATA(8) = wk_XmlNode.InnerText
            Next
        End If
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/防火地域/防火地域区分リスト/防火地域区分")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(9) = wk_XmlNode.InnerText
            ' Unlike the other loops, this one stops at the first 防火地域区分, so the first entry wins.
            Exit For
        Next

        '主要用途
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/主要用途/用途内容")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(10) = wk_XmlNode.InnerText
        Next

        '構造・階数
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/建築物の高さ等/構造/主構造/構造区分")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(11) = wk_XmlNode.InnerText
        Next

        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/建築物の高さ等/階数/地上/申請に係る建築物")
        For Each wk_XmlNode In wk_XmlNodeList1
            ' Each storey count is appended to the structure text, so structure 木造 with count 2
            ' gives "木造 2階建". With no structure node, the text starts with the space.
            YomiDATA(11) = YomiDATA(11) & " " & wk_XmlNode.InnerText & "階建"
        Next


        '工事種別
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/工事種別1/工事種別区分1")
        For Each wk_XmlNode In wk_XmlNodeList1
            strTextBuffer = wk_XmlNode.InnerText
        Next
        ' When the kind is 新築以外, it is replaced by the last listed non-new-build kind. If that
        ' list is empty the text stays 新築以外, and with no kind node at all YomiDATA(12) is an empty
        ' string rather than Nothing.
        If strTextBuffer = "新築以外" Then

            wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/工事種別1/新築以外工事種別リスト/新築以外工事種別")
            For Each wk_XmlNode In wk_XmlNodeList1
                strTextBuffer = wk_XmlNode.InnerText
            Next
        End If
        YomiDATA(12) = strTextBuffer


        '建築面積	申請部分
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/建築面積情報/建築面積/申請部分")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(13) = wk_XmlNode.InnerText
        Next

        '             申請以外の部分
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/建築面積情報/建築面積/申請以外の部分")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(14) = wk_XmlNode.InnerText
        Next
        '延べ面積	申請部分
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/延べ面積情報1/建築物全体/申請部分")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(15) = wk_XmlNode.InnerText
        Next
        '             申請以外の部分
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第三面1/延べ面積情報1/建築物全体/申請以外の部分")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(16) = wk_XmlNode.InnerText
        Next

        '設計事務所名
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/設計者リスト/設計者/建築士基本情報/建築士事務所")
        ' The office name is taken only from the first 建築士事務所 in the document, and the phone,
        ' postcode and address from the first 建築士基本情報.
        If wk_XmlNodeList1.Count > 0 Then
            wk_XmlNodeList2 = wk_XmlNodeList1(0).SelectNodes("建築士事務所名")
            For Each wk_XmlNode In wk_XmlNodeList2
                YomiDATA(17) = wk_XmlNode.InnerText
            Next
        End If

        '設計事務所電話
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/設計者リスト/設計者/建築士基本情報")

        If wk_XmlNodeList1.Count > 0 Then
            wk_XmlNodeList2 = wk_XmlNodeList1(0).SelectNodes("電話番号")
            For Each wk_XmlNode In wk_XmlNodeList2
                YomiDATA(18) = wk_XmlNode.InnerText
            Next

            wk_XmlNodeList2 = wk_XmlNodeList1(0).SelectNodes("郵便番号")
            For Each wk_XmlNode In wk_XmlNodeList2
                YomiDATA(19) = wk_XmlNode.InnerText
            Next

            wk_XmlNodeList2 = wk_XmlNodeList1(0).SelectNodes("所在地")
            For Each wk_XmlNode In wk_XmlNodeList2
                YomiDATA(20) = wk_XmlNode.InnerText
            Next

        End If

        '工事施工者名称
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/工事施工者リスト/工事施工者/営業所/営業所名")
        ' The builder values take the last match, unlike the designer values, which take the
        ' first.
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(21) = wk_XmlNode.InnerText
        Next

        '工事施工者の電話番号
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/工事施工者リスト/工事施工者/電話番号")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(22) = wk_XmlNode.InnerText
        Next

        '工事施工者の郵便番号
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/工事施工者リスト/工事施工者/郵便番号")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(23) = wk_XmlNode.InnerText
        Next

        '工事施工者の住所
        wk_XmlNodeList1 = wk_doc.SelectNodes("/申請書データ/第二面/工事施工者リスト/工事施工者/所在地")
        For Each wk_XmlNode In wk_XmlNodeList1
            YomiDATA(24) = wk_XmlNode.InnerText
        Next


        ' Rebuilds the same 25 labels as re_fleshlist, so that row i exists before value i is
        ' added as its second column.
        With ListView2
            .Items.Clear()
            .Items.Add("工事　名称")
            .Items.Add("建築主　郵便番号")
            .Items.Add("　　　　住所")
            .Items.Add("　　　　氏名")
            .Items.Add("　　　　電話番号")
            .Items.Add("敷地　地名地番")
            .Items.Add("　　　住居表示")
            .Items.Add("　　　敷地面積")
            .Items.Add("　　　用途地域")
            .Items.Add("　　　防火地域")
            .Items.Add("主要用途")
            .Items.Add("構造・階数")
            .Items.Add("工事種別")
            .Items.Add("建築面積　申請")
            .Items.Add("　　　　　以外")
            .Items.Add("延べ面積　申請")
            .Items.Add("　　　　　以外")
            .Items.Add("設計者　　名称")
            .Items.Add("　　　　　電話")
            .Items.Add("　　　　　郵番")
            .Items.Add("　　　　　住所")
            .Items.Add("工事施工　名称")
            .Items.Add("　　　　　電話")
            .Items.Add("　　　　　郵番")
            .Items.Add("　　　　　住所")

            ' Covers all 25 slots, matching the ReDim bound.
            For i = 0 To 24
                .Items(i).SubItems.Add(YomiDATA(i))
            Next
        End With

    End Sub

End Class
