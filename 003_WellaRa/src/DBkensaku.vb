' Implements a search-and-print window over the 業務記録 table in 業務記録3.mdb under DATADRIVE. The
' filter checkboxes and text boxes feed ＤＢ表示, which builds a parameterised SELECT, binds the
' result to DataGrid検索 and reselects the row whose first column equals the shared bMark. Clicking
' a row updates bMark, and closing the form hands control to DBnomoto or back to M_Menu. Window
' size, column widths, sort order, printer and font are read from and written back to slots of the
' shared KankyoSettei array. Printing runs through PrintDocument1, which calls 検索印刷 once per page
' for ten records at a time, paged by PeNo and PeCount.
Imports System.Drawing.Printing
''' <summary>
''' The trial-mode checks compare PassWord with PassS &amp; PassY &amp; PassM; when they differ,
''' closing limits bMark and direct printing is refused.
''' </summary>
Public Class DBkensaku
    ''' <summary>
    ''' Set only by Button表示_Click; FormClosing reads it to decide between opening DBnomoto and
    ''' reactivating M_Menu.
    ''' </summary>
    Dim DBnoKidoChk As Boolean
    Dim pinsatu As String       'Comboboxから選択されたプリンター名
    Dim InsatuFont As String    'Comboboxから選択されたフォント
    ''' <summary>
    ''' Printable-area offsets and size of the chosen paper, in whole millimetres, set in
    ''' Button印刷印刷_Click and used by 検索印刷 to place the margins.
    ''' </summary>
    Dim PrOffsetX As Integer
    Dim PrOffsetY As Integer
    Dim PrWidth As Integer
    Dim PrHeight As Integer
    ''' <summary>
    ''' Offset (0 to 9) of the last record on the current page, relative to the page's first record
    ''' at PeCount * 10.
    ''' </summary>
    Dim PeNo As Integer = 0
    ''' <summary>
    ''' Zero-based page counter; the first record printed on a page is row PeCount * 10.
    ''' </summary>
    Dim PeCount As Integer = 0

    ''' <summary>
    ''' Restores the saved size from slots 62 and 63, centres the form horizontally in the working
    ''' area, and places it 30 pixels below the working area's top.
    ''' </summary>
    Private Sub DBkensaku_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = Val(KankyoSettei(62))
        Me.Width = Val(KankyoSettei(63))
        Dim r As Rectangle = System.Windows.Forms.SystemInformation.WorkingArea
        Me.Left = ((r.Width - Me.Width) / 2)
        Me.Top = r.Top + 30

        ' DBkensakuFormChk stays True from here until FormClosing clears it, so it tracks whether
        ' this form is open.
        DBkensakuFormChk = True
        DBnoKidoChk = False

        ' Slot 64 holds "1" for ascending; any other value gives descending. Checking a sort
        ' button raises 表示順_CheckedChanged, which runs ＤＢ表示.
        If KankyoSettei(64) = "1" Then
            Radio昇順.Checked = True
        Else
            Radio降順.Checked = True
        End If

        '**** コントロール初期化 ****
        Radio設計番号１.Checked = True
        Radio設計番号１.Enabled = False
        Radio設計番号２.Enabled = False
        Text設計番号.Enabled = False
        Text工事名称.Enabled = False
        Text建築場所.Enabled = False
        Text建築主名.Enabled = False
        Text主要用途.Enabled = False
        Text主要構造.Enabled = False
        Text元請業者.Enabled = False
        Text施工業者.Enabled = False
        Text受付年月日１.Enabled = False
        Text受付年月日２.Enabled = False

        ' Only these two font names are offered; the print code stores them in slot 31 as "0" for
        ' 明朝 and "1" for anything else.
        ComboFont.Items.Clear()
        ComboFont.Items.Add("ＭＳ ゴシック")
        ComboFont.Items.Add("ＭＳ 明朝")

    End Sub

    ''' <summary>
    ''' Restores the calling window, then saves size, column widths and sort order into KankyoSettei
    ''' before clearing DBkensakuFormChk.
    ''' </summary>
    Private Sub DBkensaku_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' In trial mode the data-entry screen can show only the first ten records, so a bookmark
        ' above 9 is replaced by the smallest 設計INDEX in the grid.
        If Not PassWord = (PassS & PassY & PassM) Then
            ' Because the grid is ordered by 設計INDEX, the first row holds the smallest index when
            ' ascending and the last row holds it when descending.
            If bMark > 9 Then
                MessageBox.Show("体験版の場合、「設計INDEX」で１０を超えて選択しても、" &
                                vbCr & "「DATA入力」では、表示出来ません。" &
                                vbCr & vbCr & "「設計INDEX」最初　を表示します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' A search that found nothing has no row to take it from.
                If DataGrid検索.Rows.Count = 0 Then
                ElseIf Radio昇順.Checked = True Then
                    bMark = Val(DataGrid検索.Rows(0).Cells(0).Value.ToString)
                Else
                    bMark = Val(DataGrid検索.Rows(DataGrid検索.Rows.Count - 1).Cells(0).Value.ToString)
                End If
            End If
        End If

        ' DBnoKidoChk is True only when the form was closed through Button表示; every other close
        ' returns to the menu, recentred vertically and re-enabled.
        If DBnoKidoChk = True Then
            My.Forms.DBnomoto.Show()
        Else
            Dim r As Rectangle = System.Windows.Forms.SystemInformation.WorkingArea
            My.Forms.M_Menu.Top = (r.Height - My.Forms.M_Menu.Height) / 2
            My.Forms.M_Menu.ShowInTaskbar = True
            My.Forms.M_Menu.Enabled = True
            My.Forms.M_Menu.Activate()
        End If

        ' Sizes are stored only in the Normal state, so a maximised or minimised window never
        ' overwrites the saved dimensions.
        If Me.WindowState = FormWindowState.Normal Then
            '**** 位置・幅 ****
            KankyoSettei(62) = Me.Height
            KankyoSettei(63) = Me.Width
            '**** 列幅 ****
            Dim i As Integer
            ' Columns exist only after a query has bound rows, so widths for slots 70 to 82
            ' (columns 0 to 12) are saved only when the grid has data.
            If DataGrid検索.Rows.Count > 0 Then
                For i = 0 To 12
                    KankyoSettei(70 + i) = DataGrid検索.Columns(i).Width
                Next
            End If
        End If

        ' Writes "1" for ascending and "2" for descending, which Load reads back from slot 64.
        If Radio昇順.Checked = True Then
            KankyoSettei(64) = "1"
        Else
            KankyoSettei(64) = "2"
        End If

        DBkensakuFormChk = False

    End Sub
    ''' <summary>
    ''' Runs the search and refreshes the grid. The WHERE clause keeps only filters whose checkbox
    ''' is ticked and whose text box is not empty. It then restores bMark's row and blanks
    ''' placeholder dates. Called by the search, clear, sort-order and reset-layout handlers.
    ''' </summary>
    Private Sub ＤＢ表示()

        ' Any failure up to ExitLine, including a CDate that cannot parse a date box, jumps to
        ' ErrorRtn, shows a load error and leaves the grid read-only.
        On Error GoTo ErrorRtn

        Dim Szno As String

        '*** 設計ＤＢ表示 ***
        Dim cn1 As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb") '変更点3(業務記録)
        ' OleDb binds parameters by position, not by name, so every AddWithValue below must be
        ' made in the same order as its "?" is appended to Wst.
        Dim cm1 As System.Data.OleDb.OleDbCommand = cn1.CreateCommand()
        Dim da1 As New System.Data.OleDb.OleDbDataAdapter(cm1)
        Dim dt1 As New DataTable()

        Dim i As Integer
        Dim Wst As String = ""
        Dim DateStr As String = ""

        DataGrid検索.ReadOnly = False

        ' Column order here fixes the grid's column indexes: 0 設計INDEX, 1 設計番号, 2 to 4 the three
        ' dates, 5 to 9 the text fields, 10 area, 11 元請業者, 12 施工業者. The print code and bMark
        ' depend on these positions.
        Szno = "SELECT 設計INDEX, 設計番号, 受付年月日, 完了年月日, 中断年月日, 工事名称, 建築場所, 建築主氏名, 主要用途, 主要構造, 延べ面積_申請, 元請業者, 施工業者 FROM 業務記録"
        ' Each condition is appended with a trailing " AND" that is stripped later; a ticked box
        ' with an empty text adds nothing.
        If Check設計番号.Checked = True Or Check工事名称.Checked = True Or Check建築場所.Checked = True _
           Or Check建築主名.Checked = True Or Check主要用途.Checked = True Or Check主要構造.Checked = True _
           Or Check元請業者.Checked = True Or Check施工業者.Checked = True Or Check受付年月日.Checked = True Then '変更点2
            If Check設計番号.Checked = True And Not Text設計番号.Text = "" Then
                ' Radio設計番号１ gives a prefix match (text followed by %); the other option matches
                ' the text anywhere in the number.
                If Radio設計番号１.Checked = True Then
                    Wst = Wst & " 設計番号 LIKE ? AND"
                    cm1.Parameters.AddWithValue("?", Trim(Text設計番号.Text) & "%")
                Else
                    Wst = Wst & " 設計番号 LIKE ? AND"
                    cm1.Parameters.AddWithValue("?", "%" & Trim(Text設計番号.Text) & "%")
                End If
            End If
            If Check工事名称.Checked = True And Not Text工事名称.Text = "" Then
                Wst = Wst & " 工事名称 LIKE ? AND"
                cm1.Parameters.AddWithValue("?", "%" & Trim(Text工事名称.Text) & "%")
            End If
            If Check建築場所.Checked = True And Not Text建築場所.Text = "" Then
                Wst = Wst & " 建築場所 LIKE ? AND"
                cm1.Parameters.AddWithValue("?", "%" & Trim(Text建築場所.Text) & "%")
            End If
            If Check建築主名.Checked = True And Not Text建築主名.Text = "" Then
                Wst = Wst & " 建築主氏名 LIKE ? AND"
                cm1.Parameters.AddWithValue("?", "%" & Trim(Text建築主名.Text) & "%")
            End If
            If Check主要用途.Checked = True And Not Text主要用途.Text = "" Then
                Wst = Wst & " 主要用途 LIKE ? AND"
                cm1.Parameters.AddWithValue("?", "%" & Trim(Text主要用途.Text) & "%")
            End If
            If Check主要構造.Checked = True And Not Text主要構造.Text = "" Then
                Wst = Wst & " 主要構造 LIKE ? AND"
                cm1.Parameters.AddWithValue("?", "%" & Trim(Text主要構造.Text) & "%")
            End If
            If Check元請業者.Checked = True And Not Text元請業者.Text = "" Then
                Wst = Wst & " 元請業者 LIKE ? AND"
                cm1.Parameters.AddWithValue("?", "%" & Trim(Text元請業者.Text) & "%")
            End If
            If Check施工業者.Checked = True And Not Text施工業者.Text = "" Then
                Wst = Wst & " 施工業者 LIKE ? AND"
                cm1.Parameters.AddWithValue("?", "%" & Trim(Text施工業者.Text) & "%")
            End If
            ' The two date boxes form an inclusive range, and either end may be left empty; for
            ' example, filling only the first gives 受付年月日 >= that date.
            If Check受付年月日.Checked = True And Not Text受付年月日１.Text = "" Then
                Wst = Wst & " 受付年月日 >= ? AND"
                cm1.Parameters.AddWithValue("?", CDate(Trim(Text受付年月日１.Text)))
            End If
            If Check受付年月日.Checked = True And Not Text受付年月日２.Text = "" Then
                Wst = Wst & " 受付年月日 <= ? AND"
                cm1.Parameters.AddWithValue("?", CDate(Trim(Text受付年月日２.Text)))
            End If

            ' When every ticked box was empty, Wst stays empty and the query runs without a WHERE
            ' clause.
            If Wst = "" Then
            Else
                ' Removes the final " AND" (four characters): " 工事名称 LIKE ? AND 建築場所 LIKE ? AND"
                ' becomes " 工事名称 LIKE ? AND 建築場所 LIKE ?".
                Wst = Microsoft.VisualBasic.Left(Wst, Len(Wst) - 4)
                Szno = Szno & " WHERE" & Wst
            End If
        End If

        If Radio昇順.Checked = True Then
            Szno = Szno & " ORDER BY 設計INDEX ASC"
        Else
            Szno = Szno & " ORDER BY 設計INDEX DESC"
        End If
        cm1.CommandText = Szno
        ' Fill opens and closes the connection itself, so cn1 is never opened explicitly.
        da1.Fill(dt1)  'クエリーを実行、その結果を取得

        DataGrid検索.DataSource = dt1
        Label検索数.Text = dt1.Rows.Count
        dt1.Dispose()
        da1.Dispose()
        cm1.Dispose()
        cn1.Dispose()

        ' Saved widths are applied only when there are rows to show. Date columns 0 to 4 are
        ' centred, and the area column 10 is right-aligned with two decimals.
        If DataGrid検索.Rows.Count > 0 Then
            'ブックマーク設定
            '*** 列幅 ***
            Dim j As Integer
            For j = 0 To 12
                DataGrid検索.Columns(j).Width = Val(KankyoSettei(70 + j))
            Next
            DataGrid検索.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGrid検索.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGrid検索.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGrid検索.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGrid検索.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGrid検索.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGrid検索.Columns(10).DefaultCellStyle.Format = "##,###,##0.00   "
            ' Selects and scrolls to the row whose 設計INDEX equals bMark. If no row matches, the
            ' first row is selected and bMark is moved to it, so bMark always names a row in the
            ' current result.
            For j = 0 To DataGrid検索.Rows.Count - 1
                If bMark = Val(DataGrid検索.Rows(j).Cells(0).Value) Then
                    DataGrid検索.Rows(j).Selected = True
                    DataGrid検索.FirstDisplayedScrollingRowIndex = j
                    GoTo ExitLine
                End If
            Next
            DataGrid検索.Rows(0).Selected = True
            DataGrid検索.FirstDisplayedScrollingRowIndex = 0
            bMark = Val(DataGrid検索.Rows(0).Cells(0).Value)
        End If
ExitLine:

        ' From here on, errors are ignored apart from restoring ReadOnly; no message is shown.
        On Error GoTo ErrorRtn2

        ' Cells 2 to 4 hold the three dates; a value containing 1900/01/01 or 0001/01/01 is shown
        ' as an empty cell. ReadOnly was cleared at the start so these cells can be written.
        If DataGrid検索.Rows.Count > 0 Then
            For i = 0 To DataGrid検索.Rows.Count - 1
                DateStr = DataGrid検索.Rows(i).Cells(2).Value.ToString
                If InStr(DateStr, "1900/01/01") > 0 Then
                    DataGrid検索.Rows(i).Cells(2).Value = ""
                End If
                If InStr(DateStr, "0001/01/01") > 0 Then
                    DataGrid検索.Rows(i).Cells(2).Value = ""
                End If

                DateStr = DataGrid検索.Rows(i).Cells(3).Value.ToString
                If InStr(DateStr, "1900/01/01") > 0 Then
                    DataGrid検索.Rows(i).Cells(3).Value = ""
                End If
                If InStr(DateStr, "0001/01/01") > 0 Then
                    DataGrid検索.Rows(i).Cells(3).Value = ""
                End If

                DateStr = DataGrid検索.Rows(i).Cells(4).Value.ToString
                If InStr(DateStr, "1900/01/01") > 0 Then
                    DataGrid検索.Rows(i).Cells(4).Value = ""
                End If
                If InStr(DateStr, "0001/01/01") > 0 Then
                    DataGrid検索.Rows(i).Cells(4).Value = ""
                End If
            Next
        End If

        ' The grid is read-only outside this method, so users can select rows but not edit them.
        DataGrid検索.ReadOnly = True

        Exit Sub

ErrorRtn:
        MessageBox.Show("読込に失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        DataGrid検索.ReadOnly = True
        Exit Sub
ErrorRtn2:
        DataGrid検索.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Lets the date boxes accept only digits, "/" and backspace; setting Handled discards any
    ''' other key.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text受付年月日２.KeyPress, Text受付年月日１.KeyPress

        ' Characters compare by code here, so anything outside "0" to "9" falls through to the
        ' Select.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            Select Case e.KeyChar
                Case Microsoft.VisualBasic.vbBack
                    '削除キー
                Case "/"
                    '/(スラッシュ)入力有り
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unticking clears and disables the text, so ＤＢ表示 ignores the filter. Ticking always resets
    ''' the match mode to prefix matching.
    ''' </summary>
    Private Sub Check設計番号_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check設計番号.CheckedChanged
        If Check設計番号.Checked = False Then
            Text設計番号.Text = ""
            Text設計番号.Enabled = False
            Radio設計番号１.Enabled = False
            Radio設計番号２.Enabled = False
        Else
            Text設計番号.Enabled = True
            Radio設計番号１.Checked = True
            Radio設計番号１.Enabled = True
            Radio設計番号２.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each of the following checkbox handlers follows the same pattern: unticking clears and
    ''' disables the matching text box, and ticking enables it again.
    ''' </summary>
    Private Sub Check工事名称_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check工事名称.CheckedChanged
        If Check工事名称.Checked = False Then
            Text工事名称.Text = ""
            Text工事名称.Enabled = False
        Else
            Text工事名称.Enabled = True
        End If
    End Sub

    Private Sub Check建築場所_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check建築場所.CheckedChanged
        If Check建築場所.Checked = False Then
            Text建築場所.Text = ""
            Text建築場所.Enabled = False
        Else
            Text建築場所.Enabled = True
        End If
    End Sub

    Private Sub Check建築主名_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check建築主名.CheckedChanged
        If Check建築主名.Checked = False Then
            Text建築主名.Text = ""
            Text建築主名.Enabled = False
        Else
            Text建築主名.Enabled = True
        End If
    End Sub

    Private Sub Check主要用途_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check主要用途.CheckedChanged
        If Check主要用途.Checked = False Then
            Text主要用途.Text = ""
            Text主要用途.Enabled = False
        Else
            Text主要用途.Enabled = True
        End If
    End Sub

    Private Sub Check主要構造_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check主要構造.CheckedChanged
        If Check主要構造.Checked = False Then
            Text主要構造.Text = ""
            Text主要構造.Enabled = False
        Else
            Text主要構造.Enabled = True
        End If

    End Sub

    Private Sub Check元請業者_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check元請業者.CheckedChanged
        If Check元請業者.Checked = False Then
            Text元請業者.Text = ""
            Text元請業者.Enabled = False
        Else
            Text元請業者.Enabled = True
        End If
    End Sub

    Private Sub Check施工業者_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check施工業者.CheckedChanged
        If Check施工業者.Checked = False Then
            Text施工業者.Text = ""
            Text施工業者.Enabled = False
        Else
            Text施工業者.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Both ends of the date range are cleared together; Label4 is shown only while the range can
    ''' be entered.
    ''' </summary>
    Private Sub Check受付年月日_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check受付年月日.CheckedChanged '変更点1

        If Check受付年月日.Checked = False Then
            Text受付年月日１.Text = ""
            Text受付年月日２.Text = ""
            Text受付年月日１.Enabled = False
            Text受付年月日２.Enabled = False
            Label4.Visible = False '変更点1
        Else
            Text受付年月日１.Enabled = True
            Text受付年月日２.Enabled = True
            Label4.Visible = True '変更点1
        End If
    End Sub

    ''' <summary>
    ''' Checks that each non-empty date box has the form four characters, slash, two characters,
    ''' slash, two characters, before running ＤＢ表示.
    ''' </summary>
    Private Sub Button検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button検索.Click

        ' When the date filter is off, both checks are skipped and control goes straight to
        ' ThirdRtn.
        If Check受付年月日.Checked = True Then
            Dim Date1, Date2, Date3, Date4 As String
            If Text受付年月日１.Text <> "" Then
                Date1 = Text受付年月日１.Text
                ' Splits at the first two slashes. Date4 keeps everything after the second slash,
                ' so a third slash makes its length wrong and the input is rejected.
                If InStr(Date1, "/") > 0 Then
                    Date2 = Microsoft.VisualBasic.Left(Date1, InStr(Date1, "/") - 1)
                    Date1 = Microsoft.VisualBasic.Mid(Date1, InStr(Date1, "/") + 1)
                    If InStr(Date1, "/") > 0 Then
                        Date3 = Microsoft.VisualBasic.Left(Date1, InStr(Date1, "/") - 1)
                        Date4 = Microsoft.VisualBasic.Mid(Date1, InStr(Date1, "/") + 1)
                        ' Only lengths are tested: a one-digit month fails here, but digits
                        ' forming no real date pass, and CDate in ＤＢ表示 then raises the load error.
                        If Microsoft.VisualBasic.Len(Date2) = 4 And Microsoft.VisualBasic.Len(Date3) = 2 And Microsoft.VisualBasic.Len(Date4) = 2 Then
                            GoTo SecondaryRtn
                        End If
                    End If
                End If
                ' The message shows Today as a sample of the expected format, and the search is
                ' cancelled.
                MessageBox.Show("受付年月日（最初）のフォーマットではないので、" &
                                 vbCr & "検索できません。" &
                                 vbCr & vbCr & "例：" & Today, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
SecondaryRtn:
            ' The end date gets the same check; an empty box is simply skipped.
            If Text受付年月日２.Text <> "" Then
                Date1 = Text受付年月日２.Text
                If InStr(Date1, "/") > 0 Then
                    Date2 = Microsoft.VisualBasic.Left(Date1, InStr(Date1, "/") - 1)
                    Date1 = Microsoft.VisualBasic.Mid(Date1, InStr(Date1, "/") + 1)
                    If InStr(Date1, "/") > 0 Then
                        Date3 = Microsoft.VisualBasic.Left(Date1, InStr(Date1, "/") - 1)
                        Date4 = Microsoft.VisualBasic.Mid(Date1, InStr(Date1, "/") + 1)
                        If Microsoft.VisualBasic.Len(Date2) = 4 And Microsoft.VisualBasic.Len(Date3) = 2 And Microsoft.VisualBasic.Len(Date4) = 2 Then
                            GoTo ThirdRtn
                        End If
                    End If
                End If
                MessageBox.Show("受付年月日（最後）のフォーマットではないので、" &
                                 vbCr & "検索できません。" &
                                 vbCr & vbCr & "例：" & Today, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
' Reached when the date filter is off, both boxes are empty, or every filled box passed the check.
ThirdRtn:
        Call ＤＢ表示()

    End Sub

    ''' <summary>
    ''' Marks the close as a request to open DBnomoto; FormClosing then handles bMark and the form
    ''' switch.
    ''' </summary>
    Private Sub Button表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button表示.Click
        DBnoKidoChk = True

        Me.Close()
    End Sub

    Private Sub Button解除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button解除.Click
        ' Setting each checkbox to False also runs its CheckedChanged handler, which clears and
        ' disables the text box.
        Check設計番号.Checked = False
        Text設計番号.Text = ""
        Check工事名称.Checked = False
        Text工事名称.Text = ""
        Check建築場所.Checked = False
        Text建築場所.Text = ""
        Check建築主名.Checked = False
        Text建築主名.Text = ""
        Check主要用途.Checked = False
        Text主要用途.Text = ""
        Check主要構造.Checked = False
        Text主要構造.Text = ""
        Check元請業者.Checked = False
        Text元請業者.Text = ""
        Check施工業者.Checked = False
        Text施工業者.Text = ""
        Check受付年月日.Checked = False
        Text受付年月日１.Text = ""
        Text受付年月日２.Text = ""

        ' With every box unticked the query has no WHERE clause, so this reloads all records while
        ' keeping bMark's row selected.
        Call ＤＢ表示()

    End Sub

    Private Sub Button終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button終了.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the clicked row's 設計INDEX (column 0) in bMark, which ＤＢ表示 and the closing logic use
    ''' to pick the current record.
    ''' </summary>
    Private Sub DataGrid検索_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid検索.CellClick

        Dim NoR As Integer
        ' CurrentCell can be Nothing, for example when the grid is empty, so the handler returns
        ' early.
        If DataGrid検索.CurrentCell Is Nothing Then Exit Sub
        NoR = DataGrid検索.CurrentCell.RowIndex

        bMark = Val(DataGrid検索.Rows(NoR).Cells(0).Value.ToString)

    End Sub

    ''' <summary>
    ''' Both sort buttons share this handler. Switching order changes two buttons and so raises the
    ''' event twice, running the query each time.
    ''' </summary>
    Private Sub 表示順_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio降順.CheckedChanged, Radio昇順.CheckedChanged
        Call ＤＢ表示()
    End Sub

    ''' <summary>
    ''' Opens the print panel centred on the form and disables the grid and the filter group so only
    ''' the panel can be used until Button戻る.
    ''' </summary>
    Private Sub Button印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button印刷.Click

        Panel印刷.Top = ((Me.Height - Panel印刷.Height) / 2)
        Panel印刷.Left = (Me.Width - Panel印刷.Width) / 2

        Panel印刷.Visible = True   'プリンター選択を可能にする
        DataGrid検索.Enabled = False
        GroupBox1.Enabled = False

        'プリンター選択の処理
        On Error GoTo ErrorRtn

        プリンター列挙List.Items.Clear()
        Comboプリンター.Items.Clear()
        '使用できるプリンター一覧をコンボボックスに設定

        Dim i As Integer

        Dim pList As String
        ' Installed printer names are collected in a helper list box, copied into the combo box,
        ' and the list box is cleared again.
        For Each pList In PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(pList)
        Next

        If プリンター列挙List.Items.Count > 0 Then
            Dim igo As Object
            For i = 0 To プリンター列挙List.Items.Count - 1
                igo = プリンター列挙List.Items(i).ToString
                Comboプリンター.Items.Add(igo)
            Next
        End If
        プリンター列挙List.Items.Clear()

        'プリンターの指定
        Dim ppo As New PrintDocument()
        Dim defPrinterName As String
        ' A new PrintDocument reports the system default printer, which is used when slot 30 holds
        ' no saved printer name.
        defPrinterName = ppo.PrinterSettings.PrinterName
        pinsatu = KankyoSettei(30)
        If pinsatu = "" Then
            Comboプリンター.Text = defPrinterName
        Else
            Comboプリンター.Text = pinsatu
        End If
        Radio表示プレビュー.Checked = True

        'フォント選択
        If KankyoSettei(31) = "0" Then
            InsatuFont = "ＭＳ 明朝"
        Else
            InsatuFont = "ＭＳ ゴシック"
        End If
        ' Slot 31 holds "0" for 明朝; any other value gives ゴシック.
        ComboFont.Text = InsatuFont
        Exit Sub

ErrorRtn:
        MessageBox.Show("接続されているプリンター内容が、" & vbCr & _
                        "読み込みできません。", "注意", MessageBoxButtons.OK, _
                        MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Saves the printer combo text and InsatuFont, then closes the panel. InsatuFont takes the
    ''' font combo's text only when 検索印刷 draws, so a font picked without printing or previewing is
    ''' not saved here.
    ''' </summary>
    Private Sub Button戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click

        KankyoSettei(30) = Trim(Comboプリンター.Text)
        If InsatuFont = "ＭＳ 明朝" Then
            KankyoSettei(31) = "0"
        Else
            KankyoSettei(31) = "1"
        End If

        Panel印刷.Visible = False
        DataGrid検索.Enabled = True
        GroupBox1.Enabled = True

    End Sub

    ''' <summary>
    ''' Validates the printer, selects A4 portrait, records the printable area, and then either
    ''' prints directly or opens the preview. Any exception shows the printer-settings warning.
    ''' </summary>
    Private Sub Button印刷印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button印刷印刷.Click
        On Error GoTo ErrorRtn

        PrintPreviewDialog1.Icon = Icon

        'Panel印刷内
        Dim i As Integer
        ' The typed or chosen name must exactly match one of the installed printers listed in the
        ' combo box; otherwise printing stops.
        pinsatu = Trim(Comboプリンター.Text)
        If pinsatu = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'プリンターが実際に存在するかのチェック
        If Comboプリンター.Items.Count > 0 Then
            For i = 0 To Comboプリンター.Items.Count - 1
                If Comboプリンター.Items(i).ToString = pinsatu Then
                    GoTo ExitLine1
                End If
            Next
        End If
        MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
ExitLine1:
        PrintDocument1.PrinterSettings.PrinterName = pinsatu

        '用紙指定リスト作成
        Dim ps As System.Drawing.Printing.PaperSize
        用紙選択List.Items.Clear()
        ' Collects the printer's paper sizes and selects the first one whose text contains "A4"; a
        ' printer with none ends printing with a warning.
        For Each ps In PrintDocument1.PrinterSettings.PaperSizes
            用紙選択List.Items.Add(ps)
        Next

        'Ａ４版選択
        If 用紙選択List.Items.Count > 0 Then
            For i = 0 To 用紙選択List.Items.Count - 1
                If InStr(用紙選択List.Items(i).ToString, "A4") > 0 Then
                    用紙選択List.SelectedIndex = i
                    GoTo ExitLine2
                End If
            Next
        End If
        MessageBox.Show("選択したプリンターでは、" & vbCr & _
                        "Ａ４版に印刷できません。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
ExitLine2:
        PrintDocument1.PrinterSettings.Copies = 1
        ' The paper size must be set before PrintableArea is read below, because the offsets
        ' depend on it.
        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
        PrintDocument1.DefaultPageSettings.Landscape = False

        PrOffsetX = 0
        PrOffsetY = 0
        ' PrintableArea is in hundredths of an inch, and multiplying by 0.254 gives millimetres.
        ' For example, 25 becomes 6.35 and rounds to 6. These values are read from A4 portrait.
        PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)
        PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
        PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
        PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0)

        ' Page counters are reset here and again in BeginPrint, so every print or preview pass
        ' starts at page 0.
        PeNo = 0
        PeCount = 0

        ' An empty result has nothing to print, and PrintPage would have no rows to index.
        If DataGrid検索.Rows.Count = 0 Then
            MessageBox.Show("指定した内容では、検索できません。" & vbCr & vbCr & "内容を確認してください。", "ＤＡＴＡの確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Direct printing is allowed only when the password matches. The preview always opens, but
        ' in trial mode its print button is disabled by PrintPreviewDialog1_Load.
        If Radio表示印刷.Checked Then
            If PassWord = PassS & PassY & PassM Then
                PrintDocument1.DocumentName = "検索印刷"
                PrintDocument1.Print()
            Else
                MessageBox.Show("体験版の場合、印刷を制限します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        ElseIf Radio表示プレビュー.Checked Then
            If Not PassWord = (PassS & PassY & PassM) Then
                MessageBox.Show("体験版の場合、印刷を制限します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintDocument1.DefaultPageSettings.Landscape = False
            PrintDocument1.DocumentName = "検索印刷"
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.ShowInTaskbar = True
            PrintPreviewDialog1.ShowDialog()
        End If

        ' The printer and font settings are saved after a print or preview, the same way as in
        ' Button戻る.
        KankyoSettei(30) = Trim(Comboプリンター.Text)
        If InsatuFont = "ＭＳ 明朝" Then
            KankyoSettei(31) = "0"
        Else
            KankyoSettei(31) = "1"
        End If
        Exit Sub

ErrorRtn:
        MessageBox.Show("接続されているプリンター内容が、" & vbCr & _
                        "読み込みできません。" & vbCr & vbCr & _
                        "Windowsのコントロールパネル「プリンター」で" & vbCr & _
                        "設定内容を確認して下さい。", "注意", MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Prints ten records per page. With 23 rows, page 0 has rows 0 to 9, page 1 has rows 10 to 19,
    ''' and on page 2 the test 23 &gt; 30 fails, so PeNo = 23 - 1 - 20 = 2 and rows 20 to 22 end the
    ''' job.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim Endchk As Integer = 0
        ' At exactly 20 rows, page 1 fails 20 > 20, so PeNo = 9 and that page is the last, with no
        ' empty trailing page.
        If DataGrid検索.Rows.Count > 10 + (PeCount * 10) Then
            PeNo = 9
        Else
            PeNo = DataGrid検索.Rows.Count - 1 - (PeCount * 10)
            Endchk = 1
        End If

        検索印刷(e.Graphics)
        ' PeCount is advanced only when another page follows, so 検索印刷 must run before the
        ' increment while PeCount still names the current page.
        If Endchk = 1 Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
            PeCount = PeCount + 1
        End If

    End Sub

    ''' <summary>
    ''' The preview dialog and its print button each run the document again; resetting here restarts
    ''' every run at the first record.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PeNo = 0
        PeCount = 0
    End Sub

    ''' <summary>
    ''' Draws one page in millimetre units: a title and print date, a top rule, then records PeCount
    ''' * 10 through PeCount * 10 + PeNo, each as a 24 mm block, and a centred page number.
    ''' </summary>
    Private Sub 検索印刷(ByVal g As Graphics)
        Dim f As Font
        Dim i As Integer
        Dim X As Single = 0  'Printing X coordinate to start printing
        Dim Y As Single = 0  'Printing Y coordinate to start printing
        Dim Y1 As Single = 0
        Dim Y2 As Single = 0
        Dim Err1 As Single = 0
        Dim FontSize1 As Single

        Dim Xa As Single
        Dim Ya As Single
        Dim Pm1 As Object
        Dim Pm2 As Object

        ' Reads the font chosen in the panel for every page; this is also where InsatuFont gets
        ' the value that the save code later stores.
        InsatuFont = ComboFont.Text       '印刷フォント

        'PointF = ポイントは72分の1インチ＝1/72inch＝1point＝
        'SizeF = 0.35277mm  1mm = 2.83464873パーセント
        'Mm = 0.35277mmと表現したいなら、使用したい大きさの後にUnitGraphics.UnitMillimeterを指定する。

        Dim n As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim hatin As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sf As New StringFormat
        'Rearrange Drawing Coordinate
        '      X --->>>
        '      Y
        '      |
        '      V
        FontSize1 = 9                       '印刷文字　Point (1/72in) =  0.35277mm
        f = New Font(InsatuFont, FontSize1, FontStyle.Regular)
        i = 0
        Dim PdateP As DateTime = DateTime.Now

        ' From here every coordinate and the pen width are in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Left margin: a printable offset of 4 mm gives Pm1 = 20 - 4 = 16; offsets above 5 fall
        ' back to a fixed 15. The top margin Pm2 follows the same pattern with 15 and 10.
        If PrOffsetX <= 5 Then
            Pm1 = 20 - PrOffsetX
        Else
            Pm1 = 15
        End If
        If PrOffsetY <= 5 Then
            Pm2 = 15 - PrOffsetY
        Else
            Pm2 = 10
        End If

        FontSize1 = 14
        f.Dispose()
        f = New Font(InsatuFont, FontSize1, FontStyle.Regular)

        Dim sizeF As System.Drawing.SizeF
        Dim drawstr As String
        ' The 14-point title is slot 0's text followed by のＤＢ, and it is drawn only when slot 0 is
        ' not empty.
        If KankyoSettei(0) <> "" Then
            drawstr = KankyoSettei(0) & "のＤＢ"
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 20
            ' Subtracting the text height puts the text's bottom at Pm2 + 9, 1 mm above the rule
            ' drawn at Pm2 + 10.
            Ya = Pm2 + 9 - sizeF.Height
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
        End If

        FontSize1 = 8
        f.Dispose()
        f = New Font(InsatuFont, FontSize1, FontStyle.Regular)

        ' The "D" format writes the current time as a long date in the current culture.
        drawstr = "印刷：" & PdateP.ToString("D")

        sizeF = g.MeasureString(drawstr, f, 5000, sf)
        Xa = Pm1 + 145
        Ya = Pm2 + 9 - sizeF.Height
        g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)


        ' Every block below is 180 mm wide, running from Pm1 to Pm1 + 180.
        Y = Pm2 + 10
        Y1 = Y
        n.Width = 0.5    '0.5mm


        g.DrawLine(n, CSng(Pm1), Y, CSng(Pm1 + 180), Y)

        ' Each record moves Y down six times by 4 mm (five text lines and a closing rule), so ten
        ' records take 240 mm. The last rule ends at Pm2 + 250, just above the page number at Pm2
        ' + 260.
        For i = (PeCount * 10) To PeNo + (PeCount * 10)
            Dim TDR As DataGridViewRow = DataGrid検索.Rows(i)
            Y = Y + 4


            drawstr = "設計番号"
            sizeF = g.MeasureString(drawstr, f, 5000, sf)

            Xa = Pm1
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            drawstr = "受付年月日"
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 20
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            ' Keeps only the text before the first space, so a date with a time part prints only
            ' the date, and the placeholder dates print as blanks.
            drawstr = TDR.Cells(2).Value.ToString
            If InStr(drawstr, " ") > 0 Then
                drawstr = Microsoft.VisualBasic.Left(drawstr, InStr(drawstr, " ") - 1)
            End If
            If drawstr = "1900/01/01" Then
                drawstr = ""
            End If
            If drawstr = "0001/01/01" Then
                drawstr = ""
            End If
            ' Each text line centres on Y by subtracting half the height of the last measured
            ' string, which uses the same font as the value.
            Xa = Pm1 + 37
            Ya = Y - sizeF.Height / 2

            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            drawstr = "完了年月日"    '変更点2-2
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 74
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            drawstr = TDR.Cells(3).Value.ToString '変更点2-2
            If InStr(drawstr, " ") > 0 Then
                drawstr = Microsoft.VisualBasic.Left(drawstr, InStr(drawstr, " ") - 1)
            End If
            If drawstr = "1900/01/01" Then
                drawstr = ""
            End If
            If drawstr = "0001/01/01" Then
                drawstr = ""
            End If
            Xa = Pm1 + 91
            Ya = Y - sizeF.Height / 2

            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            drawstr = "中断年月日"   '変更点2-2
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 128
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            drawstr = TDR.Cells(4).Value.ToString '変更点2-2
            If InStr(drawstr, " ") > 0 Then
                drawstr = Microsoft.VisualBasic.Left(drawstr, InStr(drawstr, " ") - 1)
            End If
            If drawstr = "1900/01/01" Then
                drawstr = ""
            End If
            If drawstr = "0001/01/01" Then
                drawstr = ""
            End If
            Xa = Pm1 + 145
            Ya = Y - sizeF.Height / 2

            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)


            Y = Y + 4


            ' The second line starts with the 設計番号 value under its label, then 工事名称 (cell 5) and
            ' 主要用途 (cell 8) in the 37 and 145 mm columns.
            drawstr = TDR.Cells(1).Value.ToString
            Xa = Pm1
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            drawstr = "工事名称："
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 20
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            drawstr = TDR.Cells(5).Value.ToString
            Xa = Pm1 + 37
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            drawstr = "主要用途："
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 128
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            drawstr = TDR.Cells(8).Value.ToString
            Xa = Pm1 + 145
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            Y = Y + 4

            drawstr = "建築場所："
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 20
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            drawstr = TDR.Cells(6).Value.ToString
            Xa = Pm1 + 37
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            drawstr = "主要構造："
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 128
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            drawstr = TDR.Cells(9).Value.ToString
            Xa = Pm1 + 145
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            Y = Y + 4


            drawstr = "建築主名："
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 20
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            drawstr = TDR.Cells(7).Value.ToString
            Xa = Pm1 + 37
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            drawstr = "元請業者："
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 128
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            drawstr = TDR.Cells(11).Value.ToString
            Xa = Pm1 + 145
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            Y = Y + 4

            drawstr = "工事面積："
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 20
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            ' An area that Val reads as 0, including empty or non-numeric text, prints nothing,
            ' not 0.00.
            If Val(TDR.Cells(10).Value.ToString) = 0 Then
                drawstr = ""
            Else
                drawstr = Format(Val(TDR.Cells(10).Value.ToString), "#,###,##0.00")
                sizeF = g.MeasureString(drawstr, f, 5000, sf)
                ' Right-aligns the number so it ends at Pm1 + 57; the unit sign follows at Pm1 +
                ' 60.
                Xa = Pm1 + 57 - sizeF.Width
                Ya = Y - sizeF.Height / 2
                g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
                drawstr = "㎡"
                sizeF = g.MeasureString(drawstr, f, 5000, sf)
                Xa = Pm1 + 60
                Ya = Y - sizeF.Height / 2
                g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            End If
            drawstr = "施工業者："
            sizeF = g.MeasureString(drawstr, f, 5000, sf)
            Xa = Pm1 + 128
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)
            drawstr = TDR.Cells(12).Value.ToString
            Xa = Pm1 + 145
            Ya = Y - sizeF.Height / 2
            g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

            ' The closing rule for each record is drawn 4 mm below its last text line.
            Y = Y + 4

            n.Width = 0.5    '0.5mm
            g.DrawLine(n, CSng(Pm1), Y, CSng(Pm1 + 180), Y)
            TDR = Nothing

        Next

        FontSize1 = 12
        f.Dispose()
        f = New Font(InsatuFont, FontSize1, FontStyle.Regular)
        ' Page numbers are 1-based: the third page (PeCount 2) prints "- 3 -", centred within the
        ' 180 mm block.
        drawstr = "- " & CStr(PeCount + 1) & " -"
        sizeF = g.MeasureString(drawstr, f, 5000, sf)
        Xa = (Pm1 + ((180 - sizeF.Width) / 2))
        Ya = Pm2 + 260
        g.DrawString(drawstr, f, Brushes.Black, Xa, Ya)

        f.Dispose()
        sf.Dispose()
        hatin.Dispose()
        n.Dispose()

    End Sub

    ''' <summary>
    ''' In trial mode, finds the preview's toolbar and its print button by their control names and
    ''' disables that button; if the toolbar is not found, nothing is changed.
    ''' </summary>
    Private Sub PrintPreviewDialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewDialog1.Load
        If PassWord = PassS & PassY & PassM Then
        Else
            Dim stripCommond As ToolStrip = TryCast(PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
            If Not stripCommond Is Nothing Then
                stripCommond.Items("printToolStripButton").Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the default window size and the default column widths in slots 70 to 82, then
    ''' reruns ＤＢ表示 so the widths are applied to the grid.
    ''' </summary>
    Private Sub Button初期フォーム_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button初期フォーム.Click
        KankyoSettei(62) = "501"
        KankyoSettei(63) = "732"

        KankyoSettei(70) = "90"
        KankyoSettei(71) = "90"
        KankyoSettei(72) = "90"
        KankyoSettei(73) = "90"
        KankyoSettei(74) = "90"
        KankyoSettei(75) = "250"
        KankyoSettei(76) = "250"
        KankyoSettei(77) = "140"
        KankyoSettei(78) = "140"
        KankyoSettei(79) = "140"
        KankyoSettei(80) = "110"
        KankyoSettei(81) = "140"
        KankyoSettei(82) = "140"

        'サイズを戻す
        Me.Height = Val(KankyoSettei(62))
        Me.Width = Val(KankyoSettei(63))

        ' The window is resized but not recentred, and the query keeps the current filters and
        ' sort order.
        Call ＤＢ表示()

    End Sub
End Class
