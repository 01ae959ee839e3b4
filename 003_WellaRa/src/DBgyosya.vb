' Shows the rows of one of two five-column tables, 元請業者 or 施工業者 (chosen by Gyosya_chk), from
' 業務記録3.mdb under DATADRIVE in DataGrid業者, and lets the user pick, add, update, delete and reorder
' them. Clicking a row copies its five cells into the text boxes and into DBgyoWork, and DBgyoWork
' then serves as the WHERE key for update and delete. After each write, ＤＢ表示２ reloads the grid and
' re-selects the row that matches the name and phone boxes. Reordering happens in GroupBox3's
' list: it is saved by deleting the whole table and reinserting the rows in list order. Window
' size and column widths round-trip through KankyoSettei slots 92, 93 and 100–104 between Load and
' FormClosing.
Imports System.Data.OleDb

Public Class DBgyosya

    ''' <summary>
    ''' Folder for ValraLinWork.DAT, the file that Button宛名印刷_Click fills before it starts
    ''' ValraLin.exe.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath()
    ''' <summary>
    ''' One Process object, reused for every launch of ValraLin.exe from this form.
    ''' </summary>
    Private WithEvents objProcess As New Process()

    ''' <summary>
    ''' Five slots (indices 0–4) holding name, phone, FAX, postal code and address of the row last
    ''' clicked, added or updated; update and delete match on these old values, so editing the boxes
    ''' does not change which row is hit. Slots stay Nothing until a row is clicked or added, which
    ''' is why every read goes through If(x, "").
    ''' </summary>
    Dim DBgyoWork(4) As String
    ''' <summary>
    ''' Form height saved before the reorder panel shrinks the form to 388, restored when the panel
    ''' is left.
    ''' </summary>
    Dim HeightWork As Integer
    ''' <summary>
    ''' Move state for List並替: IDO1_chk is True while Check並替 is on; IDO2_chk becomes True once an
    ''' item has been lifted into the clipboard and is waiting for its drop place.
    ''' </summary>
    Dim IDO1_chk As Boolean
    Dim IDO2_chk As Boolean
    ''' <summary>
    ''' Set by the Enter handler when focus arrived through a mouse click, so that the MouseDown
    ''' which follows selects the whole text once more and then clears it.
    ''' </summary>
    Dim m_bFlag As Boolean = False
    Dim LoadChk As Boolean = False  '表示処理済み

    ''' <summary>
    ''' Sizes and places the form, titles it after the current table, and fills the grid through
    ''' ＤＢ表示.
    ''' </summary>
    Private Sub DBgyosya_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Mono raises Load again each time the window is re-created (ShowInTaskbar changes while
        ' XMLyomokomi is open): the list is loaded once, as on Windows.
        If LoadChk = True Then Exit Sub
        LoadChk = True

        ' Val turns a missing or non-numeric setting into 0, so bad values give a zero-size
        ' request here.
        Me.Height = Val(KankyoSettei(92))
        Me.Width = Val(KankyoSettei(93))

        ' デスクトップの作業領域を取得する
        Dim rcWork As Rectangle = SystemInformation.WorkingArea
        ' 画面中央に表示
        Me.Left = (rcWork.Width - Me.Width) / 2
        Me.Top = rcWork.Top + 30

        If (Gyosya_chk = True) Then
            Me.Text = "元請業者"
        Else
            Me.Text = "施工業者"
        End If

        ' Raised while this form is open and cleared again in DBgyosya_FormClosing.
        DBgyosyaFormChk = True

        ' GroupBox3 holds the reorder list; it is parked at the top-left corner so that, when
        ' shown, it stands where the grid was.
        GroupBox3.Visible = False
        GroupBox3.Left = 8
        GroupBox3.Top = 8

        ' With HAYAIMONOGATI False the five buttons that select or write rows are disabled;
        ' reading XML, the table switch and address printing stay available.
        If HAYAIMONOGATI = False Then
            Me.Button業者選択.Enabled = False
            Me.Button業者登録.Enabled = False
            Me.Button業者更新.Enabled = False
            Me.Button業者削除.Enabled = False
            Me.Button業者並替.Enabled = False
        End If

        ＤＢ表示()

    End Sub

    ''' <summary>
    ''' Saves layout settings back to KankyoSettei and hands control back to DBnomoto.
    ''' </summary>
    Private Sub DBgyosya_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim i As Integer

        DBgyosyaFormChk = False

        ' Only a normal-state window is saved, so a maximised or minimised size never becomes the
        ' next start size.
        If (Me.WindowState = FormWindowState.Normal) Then
            KankyoSettei(92) = Me.Height
            KankyoSettei(93) = Me.Width

            If (DataGrid業者.Rows.Count > 0) Then
                ' Columns 0–4 go to slots 100–104, the same mapping ＤＢ表示 and ＤＢ表示２ read back; with
                ' no rows, the stored widths are left as they were.
                For i = 0 To 4
                    KankyoSettei(100 + i) = DataGrid業者.Columns(i).Width
                Next
            End If
        End If

        ' Makes DBnomoto enabled again, puts it back in the taskbar and brings it to the front.
        DBnomoto.Enabled = True
        DBnomoto.ShowInTaskbar = True
        DBnomoto.Activate()

    End Sub

    ''' <summary>
    ''' Switches the form into reorder mode: the grid and GroupBox1 are hidden and every grid row is
    ''' copied into List並替 as one tab-separated string.
    ''' </summary>
    Private Sub Button業者並替_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button業者並替.Click

        Dim i As Integer
        Dim j As Integer
        Dim buff As String

        ' With one row or fewer there is nothing to reorder.
        If (DataGrid業者.RowCount <= 1) Then Exit Sub

        ' 388 is the fixed height used while the reorder panel is shown; the earlier height is
        ' kept in HeightWork for the return.
        HeightWork = Me.Height
        Me.Height = 388

        DataGrid業者.Visible = False
        GroupBox1.Visible = False
        GroupBox3.Visible = True
        Check並替.Checked = False
        Label伝言.Text = "「並替」ボタンを押す"
        Button並替登録.Enabled = True
        Button並替上移動.Enabled = False
        Button並替下移動.Enabled = False
        IDO1_chk = False
        IDO2_chk = False

        ' Each row becomes the five cell texts, each followed by a tab, e.g.
        ' "A\t03-1\t\t100-0001\tX\t"; the tab after the fifth field is what the parser in
        ' Button並替登録_Click needs to cut out the address.
        List並替.Items.Clear()
        If (DataGrid業者.RowCount > 0) Then
            For i = 0 To DataGrid業者.RowCount - 1
                buff = ""
                For j = 0 To 4
                    buff = buff + DataGrid業者.Rows(i).Cells(j).Value.ToString + Chr(&H9)
                Next
                List並替.Items.Add(buff)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Hands the chosen name and phone (not FAX, postal code or address) to the matching pair of
    ''' DBnomoto text boxes, then closes, which runs DBgyosya_FormClosing.
    ''' </summary>
    Private Sub 業者選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button業者選択.Click

        If (Gyosya_chk = True) Then
            DBnomoto.Text設計元請名.Text = Text業者名.Text
            DBnomoto.Text設計元請電話.Text = Text業者電話.Text
        Else
            DBnomoto.Text工事施工名.Text = Text業者名.Text
            DBnomoto.Text工事施工電話.Text = Text業者電話.Text
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills the five boxes from the clicked row and records the same values in DBgyoWork as the
    ''' key for later update and delete.
    ''' </summary>
    Private Sub DataGrid業者_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid業者.CellClick

        Dim SelectRow As Integer
        Dim i As Integer

        ' The row comes from CurrentCell rather than the event arguments; with no current cell
        ' there is nothing to copy.
        If (DataGrid業者.CurrentCell Is Nothing) Then Exit Sub
        SelectRow = DataGrid業者.CurrentCell.RowIndex

        Text業者名.Text = DataGrid業者.Rows(SelectRow).Cells(0).Value.ToString
        Text業者電話.Text = DataGrid業者.Rows(SelectRow).Cells(1).Value.ToString
        Text業者ＦＡＸ.Text = DataGrid業者.Rows(SelectRow).Cells(2).Value.ToString
        Text業者郵便番号.Text = DataGrid業者.Rows(SelectRow).Cells(3).Value.ToString
        Text業者住所.Text = DataGrid業者.Rows(SelectRow).Cells(4).Value.ToString

        For i = 0 To 4
            DBgyoWork(i) = DataGrid業者.Rows(SelectRow).Cells(i).Value.ToString
        Next

    End Sub

    Private Sub Button業者戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button業者戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the current table into the grid, applies saved column widths, then selects the row
    ''' matching Gyosya_Name and Gyosya_TEL or fills the boxes from them.
    ''' </summary>
    Private Sub ＤＢ表示()

        Dim OleDbConnection1 As System.Data.OleDb.OleDbConnection
        Dim OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
        Dim DataSet1 As System.Data.DataTable

        Dim i As Integer
        Dim SelectW As String

        '=== ＤＢの設定行

        Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand

        ' A new connection is built on each call; the adapter's Fill opens and closes it itself,
        ' so no Open is needed here.
        OleDbConnection1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & DATADRIVE & "\業務記録3.mdb")
        OleDbCommand1 = OleDbConnection1.CreateCommand()
        OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter(OleDbCommand1)
        DataSet1 = New DataTable()

        ' The column order name, phone, FAX, postal code, address fixes cell indices 0–4, which
        ' every other method of the form uses.
        If (Gyosya_chk = True) Then     '設計元請
            SelectW = "SELECT 元請業者名, 電話番号, FAX番号, 郵便番号, 住所 FROM 元請業者"
        Else                            '設計元請以外
            SelectW = "SELECT 施工業者名, 電話番号, FAX番号, 郵便番号, 住所 FROM 施工業者"
        End If

        OleDbCommand1.CommandText = SelectW
        OleDbDataAdapter1.Fill(DataSet1)
        DataGrid業者.DataSource = DataSet1
        DataSet1.Dispose()
        OleDbDataAdapter1.Dispose()
        OleDbCommand1.Dispose()
        OleDbConnection1.Dispose()

        '=== テーブル上の列幅を設定

        For i = 0 To 4
            ' Column i takes its width from KankyoSettei(100 + i), as written back in
            ' DBgyosya_FormClosing.
            DataGrid業者.Columns(i).Width = Val(KankyoSettei(100 + i))
        Next

        ' An empty table still shows the incoming name and phone, so they can be registered at
        ' once.
        If (DataGrid業者.Rows.Count = 0) Then   '行数が０の場合
            Text業者名.Text = Gyosya_Name
            Text業者電話.Text = Gyosya_TEL
            Text業者ＦＡＸ.Text = ""
            Text業者郵便番号.Text = ""
            Text業者住所.Text = ""
        Else
            ' Both name and phone must match; the first such row is selected, scrolled to the top
            ' and copied into the boxes, and the method ends there.
            If (Gyosya_Name <> "") Then     '名前があり
                For i = 0 To DataGrid業者.Rows.Count - 1
                    If (Gyosya_Name = DataGrid業者.Rows(i).Cells(0).Value.ToString And Gyosya_TEL = DataGrid業者.Rows(i).Cells(1).Value.ToString) Then
                        '選ばれたフィールドのセルの背景色を設定
                        DataGrid業者.Rows(i).Selected = True
                        DataGrid業者.FirstDisplayedScrollingRowIndex = i
                        Text業者名.Text = DataGrid業者.Rows(i).Cells(0).Value.ToString
                        Text業者電話.Text = DataGrid業者.Rows(i).Cells(1).Value.ToString
                        Text業者ＦＡＸ.Text = DataGrid業者.Rows(i).Cells(2).Value.ToString
                        Text業者郵便番号.Text = DataGrid業者.Rows(i).Cells(3).Value.ToString
                        Text業者住所.Text = DataGrid業者.Rows(i).Cells(4).Value.ToString
                        Exit Sub
                    End If
                Next

                ' No match: the selection on row 0 is cleared and the boxes show the incoming name
                ' and phone with the other three fields blank.
                DataGrid業者.Rows(0).Selected = False
                Text業者名.Text = Gyosya_Name
                Text業者電話.Text = Gyosya_TEL
                Text業者ＦＡＸ.Text = ""
                Text業者郵便番号.Text = ""
                Text業者住所.Text = ""

            Else                                        '名前なし

                ' No incoming name: nothing is selected and all boxes are emptied.
                DataGrid業者.Rows(0).Selected = False
                Text業者名.Text = ""
                Text業者電話.Text = ""
                Text業者ＦＡＸ.Text = ""
                Text業者郵便番号.Text = ""
                Text業者住所.Text = ""

            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads after a write; unlike ＤＢ表示 it matches against the current box contents, never
    ''' changes the boxes and leaves the selection alone when no row matches.
    ''' </summary>
    Private Sub ＤＢ表示２()

        Dim OleDbConnection1 As System.Data.OleDb.OleDbConnection
        Dim OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
        Dim DataSet1 As System.Data.DataTable

        Dim i As Integer
        Dim SelectW As String

        '=== ＤＢの設定行

        Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand

        OleDbConnection1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & DATADRIVE & "\業務記録3.mdb")
        OleDbCommand1 = OleDbConnection1.CreateCommand()
        OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter(OleDbCommand1)
        DataSet1 = New DataTable()

        If (Gyosya_chk = True) Then     '設計元請
            SelectW = "SELECT 元請業者名, 電話番号, FAX番号, 郵便番号, 住所 FROM 元請業者"
        Else                            '設計元請以外
            SelectW = "SELECT 施工業者名, 電話番号, FAX番号, 郵便番号, 住所 FROM 施工業者"
        End If

        OleDbCommand1.CommandText = SelectW
        OleDbDataAdapter1.Fill(DataSet1)
        DataGrid業者.DataSource = DataSet1
        DataSet1.Dispose()
        OleDbDataAdapter1.Dispose()
        OleDbCommand1.Dispose()
        OleDbConnection1.Dispose()

        '=== テーブル上の列幅を設定

        For i = 0 To 4
            DataGrid業者.Columns(i).Width = Val(KankyoSettei(100 + i))
        Next

        ' E.g. after adding "A" / "03-1" the first row with that name and phone is selected and
        ' scrolled into view.
        If (DataGrid業者.Rows.Count > 0) Then   '行数が１以上の場合
            For i = 0 To DataGrid業者.Rows.Count - 1
                If (Text業者名.Text = DataGrid業者.Rows(i).Cells(0).Value.ToString And Text業者電話.Text = DataGrid業者.Rows(i).Cells(1).Value.ToString) Then
                    '選ばれたフィールドのセルの背景色を設定
                    DataGrid業者.Rows(i).Selected = True
                    DataGrid業者.FirstDisplayedScrollingRowIndex = i
                    Exit Sub
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Inserts the box contents as a new row of the current table; existing rows are not checked,
    ''' so an identical row can be added.
    ''' </summary>
    Private Sub Button業者登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button業者登録.Click

        ' Only both boxes empty stops the insert; a name alone or a phone alone is enough.
        If (Text業者名.Text = "" And Text業者電話.Text = "") Then Exit Sub

        ' Button2 makes "No" the default, so pressing Enter on the dialog cancels.
        If (MessageBox.Show("業者内容を追加登録します。" & Chr(&HD) & Chr(&HD) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

        Dim OleDbConnection1 As System.Data.OleDb.OleDbConnection
        OleDbConnection1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & DATADRIVE & "\業務記録3.mdb")

        If (Gyosya_chk = True) Then     '設計元請
            Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand
            OleDbCommand1 = OleDbConnection1.CreateCommand()

            ' OleDb binds "?" markers by position, not name, so the AddWithValue calls below must
            ' keep the column order of the INSERT.
            OleDbCommand1.CommandText = "INSERT INTO 元請業者 ( 元請業者名, 電話番号, FAX番号, 郵便番号, 住所) " _
                                    & " values ( ?, ?, ?, ?, ?)"
            OleDbCommand1.Parameters.AddWithValue("?", Text業者名.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者電話.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者ＦＡＸ.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者郵便番号.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者住所.Text)
            ' The connection is opened only around the single statement.
            OleDbConnection1.Open()
            OleDbCommand1.ExecuteNonQuery()
            OleDbConnection1.Close()
            OleDbCommand1.Dispose()
            OleDbConnection1.Dispose()

        Else                            '設計元請以外
            Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand
            OleDbCommand1 = OleDbConnection1.CreateCommand()

            OleDbCommand1.CommandText = "INSERT INTO 施工業者 ( 施工業者名, 電話番号, FAX番号, 郵便番号, 住所) " _
                                    & "values ( ?, ?, ?, ?, ?)"
            OleDbCommand1.Parameters.AddWithValue("?", Text業者名.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者電話.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者ＦＡＸ.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者郵便番号.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者住所.Text)
            OleDbConnection1.Open()
            OleDbCommand1.ExecuteNonQuery()
            OleDbConnection1.Close()
            OleDbCommand1.Dispose()
            OleDbConnection1.Dispose()

        End If

        ＤＢ表示２()
        ' The new row becomes the key, so an immediate update or delete targets the row just
        ' inserted.
        DBgyoWork = New String() {Text業者名.Text, Text業者電話.Text, Text業者ＦＡＸ.Text, Text業者郵便番号.Text, Text業者住所.Text}

    End Sub

    ''' <summary>
    ''' Rewrites, in the current table, every row whose five columns equal DBgyoWork, using the box
    ''' contents; if no row matches, nothing changes and no message is shown.
    ''' </summary>
    Private Sub Button業者更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button業者更新.Click

        If (MessageBox.Show("選択している業者内容を更新します。" & Chr(&HD) & Chr(&HD) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

        Dim OleDbConnection1 As System.Data.OleDb.OleDbConnection
        OleDbConnection1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & DATADRIVE & "\業務記録3.mdb")

        If (Gyosya_chk = True) Then     '設計元請
            Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand
            OleDbCommand1 = OleDbConnection1.CreateCommand()

            ' First five markers are the new values from the boxes, last five the old values in
            ' DBgyoWork; rows identical in all five columns are all updated together.
            OleDbCommand1.CommandText = "UPDATE 元請業者 SET 元請業者名 = ?" _
                                    & ", 電話番号 = ?" _
                                    & ", FAX番号 = ?" _
                                    & ", 郵便番号 = ?" _
                                    & ", 住所 = ?" _
                                    & " WHERE 元請業者名 = ?" _
                                    & " AND 電話番号 = ?" _
                                    & " AND FAX番号 = ?" _
                                    & " AND 郵便番号 = ?" _
                                    & " AND 住所 = ?"
            OleDbCommand1.Parameters.AddWithValue("?", Text業者名.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者電話.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者ＦＡＸ.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者郵便番号.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者住所.Text)
            ' A slot still Nothing (no row clicked or added yet) is sent as an empty string.
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(0), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(1), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(2), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(3), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(4), ""))
            OleDbConnection1.Open()
            OleDbCommand1.ExecuteNonQuery()
            OleDbConnection1.Close()
            OleDbCommand1.Dispose()
            OleDbConnection1.Dispose()

        Else                            '設計元請以外
            Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand
            OleDbCommand1 = OleDbConnection1.CreateCommand()

            OleDbCommand1.CommandText = "UPDATE 施工業者 SET 施工業者名 = ?" _
                                    & ", 電話番号 = ?" _
                                    & ", FAX番号 = ?" _
                                    & ", 郵便番号 = ?" _
                                    & ", 住所 = ?" _
                                    & " WHERE 施工業者名 = ?" _
                                    & " AND 電話番号 = ?" _
                                    & " AND FAX番号 = ?" _
                                    & " AND 郵便番号 = ?" _
                                    & " AND 住所 = ?"
            OleDbCommand1.Parameters.AddWithValue("?", Text業者名.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者電話.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者ＦＡＸ.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者郵便番号.Text)
            OleDbCommand1.Parameters.AddWithValue("?", Text業者住所.Text)
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(0), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(1), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(2), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(3), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(4), ""))
            OleDbConnection1.Open()
            OleDbCommand1.ExecuteNonQuery()
            OleDbConnection1.Close()
            OleDbCommand1.Dispose()
            OleDbConnection1.Dispose()
        End If

        ＤＢ表示２()
        ' The new values become the key, so a second update in a row finds the row just changed.
        DBgyoWork = New String() {Text業者名.Text, Text業者電話.Text, Text業者ＦＡＸ.Text, Text業者郵便番号.Text, Text業者住所.Text}

    End Sub

    ''' <summary>
    ''' Deletes every row of the current table equal to DBgyoWork in all five columns, reloads and
    ''' empties the boxes.
    ''' </summary>
    Private Sub Button業者削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button業者削除.Click

        If (MessageBox.Show("業者内容を削除します。" & Chr(&HD) & Chr(&HD) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

        Dim OleDbConnection1 As System.Data.OleDb.OleDbConnection
        OleDbConnection1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & DATADRIVE & "\業務記録3.mdb")

        If (Gyosya_chk = True) Then     '設計元請
            Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand
            OleDbCommand1 = OleDbConnection1.CreateCommand()

            OleDbCommand1.CommandText = "DELETE FROM 元請業者 WHERE 元請業者名 = ?" _
                                    & " AND 電話番号 = ?" _
                                    & " AND FAX番号 = ?" _
                                    & " AND 郵便番号 = ?" _
                                    & " AND 住所 = ?"
            ' Same positional key as the update's WHERE part; slots never filled are sent as empty
            ' strings.
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(0), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(1), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(2), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(3), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(4), ""))
            OleDbConnection1.Open()
            OleDbCommand1.ExecuteNonQuery()
            OleDbConnection1.Close()
            OleDbCommand1.Dispose()
            OleDbConnection1.Dispose()

        Else                            '設計元請以外
            Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand
            OleDbCommand1 = OleDbConnection1.CreateCommand()

            OleDbCommand1.CommandText = "DELETE FROM 施工業者 WHERE 施工業者名 = ?" _
                                    & " AND 電話番号 = ?" _
                                    & " AND FAX番号 = ?" _
                                    & " AND 郵便番号 = ?" _
                                    & " AND 住所 = ?"
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(0), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(1), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(2), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(3), ""))
            OleDbCommand1.Parameters.AddWithValue("?", If(DBgyoWork(4), ""))
            OleDbConnection1.Open()
            OleDbCommand1.ExecuteNonQuery()
            OleDbConnection1.Close()
            OleDbCommand1.Dispose()
            OleDbConnection1.Dispose()

        End If

        ＤＢ表示２()

        ' Only the boxes are cleared; DBgyoWork keeps the deleted key, so deleting again matches
        ' nothing unless an identical row remains.
        Text業者名.Text = ""
        Text業者電話.Text = ""
        Text業者ＦＡＸ.Text = ""
        Text業者郵便番号.Text = ""
        Text業者住所.Text = ""

    End Sub

    ''' <summary>
    ''' Passes the address of the shown company to ValraLin.exe through a temporary file and starts
    ''' it.
    ''' </summary>
    Private Sub Button宛名印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button宛名印刷.Click

        ' An empty name box means there is nothing to print.
        If (Text業者名.Text = "") Then
            Exit Sub
        End If

        ' Dir returns an empty string when ValraLin.exe is not in the startup folder, which leads
        ' to the error message below.
        If (Dir(Application.StartupPath & "\" & "ValraLin.exe") <> "") Then

            If (MessageBox.Show("「宛名印刷」を起動します。" & Chr(&HD) & Chr(&HD) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

            ' Output mode recreates the file each time; the three lines are, in order, postal
            ' code, address and name.
            FileOpen(1, TempPath & "ValraLinWork.DAT", OpenMode.Output)
            PrintLine(1, Text業者郵便番号.Text)
            PrintLine(1, Text業者住所.Text)
            PrintLine(1, Text業者名.Text)
            FileClose(1)

            ' The same Process object gets the full path of ValraLin.exe in the startup folder
            ' before each start.
            objProcess.StartInfo.FileName = IO.Path.Combine(Application.StartupPath, "ValraLin.exe")
            objProcess.Start()

        Else
            MessageBox.Show("宛名印刷（ValraLin.exe）が、" & Chr(&HD) & "フォルダの中にありません。" & Chr(&HD) & Chr(&HD) & "作業を中止します。", "エラー", _
                             MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Turns move mode on or off for List並替: on enables the arrow buttons and double-click moves,
    ''' off re-enables Button並替登録 and clears both IDO flags.
    ''' </summary>
    Private Sub Check並替_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check並替.CheckedChanged

        If (Check並替.Checked = True) Then
            ' Light cyan marks that move mode is on; the off branch restores the system control
            ' colour.
            Check並替.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            Label伝言.Text = "並替する業者をダブルクリック又は選択してから矢印キー移動"
            Button並替登録.Enabled = False
            Button並替上移動.Enabled = True
            Button並替下移動.Enabled = True
            IDO1_chk = True
            IDO2_chk = False
        Else
            Check並替.BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Control)
            Label伝言.Text = "「並替」ボタンを押す"
            Button並替登録.Enabled = True
            Button並替上移動.Enabled = False
            Button並替下移動.Enabled = False
            IDO1_chk = False
            IDO2_chk = False
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected list item up one place.
    ''' </summary>
    Private Sub Button並替上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button並替上移動.Click

        Dim i As Integer

        ' Nothing selected (-1) or already the first item (0) leaves the list as it is.
        If List並替.SelectedIndex <= 0 Then Exit Sub

        i = List並替.SelectedIndex
        ' The system clipboard holds the item text during the move, replacing whatever it held
        ' before.
        My.Computer.Clipboard.SetText(List並替.SelectedItem.ToString)
        List並替.Items.Insert(List並替.SelectedIndex - 1, My.Computer.Clipboard.GetText)
        ' The moved item now stands one below its old place (Mono's list keeps SelectedIndex on an
        ' insert above it, Windows' moves it along).
        List並替.Items.RemoveAt(i + 1)
        ' E.g. with i = 2: the copy goes in at 1, the original is removed from 3, and selection
        ' lands on index 1.
        List並替.SelectedIndex = i - 1

    End Sub

    ''' <summary>
    ''' Moves the selected list item down one place.
    ''' </summary>
    Private Sub Button並替下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button並替下移動.Click

        Dim i As Integer

        If List並替.SelectedIndex = -1 Then Exit Sub
        ' The last item cannot move further down.
        If List並替.SelectedIndex = List並替.Items.Count - 1 Then Exit Sub

        i = List並替.SelectedIndex
        My.Computer.Clipboard.SetText(List並替.SelectedItem.ToString)
        ' Inserting at SelectedIndex + 2 puts the copy after the next item: [a,b,c,d] with b (1)
        ' selected becomes [a,b,c,b,d]; removing index 1 gives [a,c,b,d], and selection goes to 2.
        List並替.Items.Insert(List並替.SelectedIndex + 2, My.Computer.Clipboard.GetText)
        List並替.Items.RemoveAt(List並替.SelectedIndex)
        List並替.SelectedIndex = i + 1

    End Sub

    ''' <summary>
    ''' Handles both the register and the back button of the reorder panel, told apart by Tag: 10
    ''' saves the list order to the table, 11 (or any other tag) saves nothing; both then reload the
    ''' grid and leave reorder mode.
    ''' </summary>
    Private Sub Button並替登録_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button並替登録.Click, Button並替戻る.Click

        Dim i As Integer
        Dim j As Integer
        Dim buff As String
        Dim readline(4) As String

        Select Case sender.tag
            Case 10
                ' Button2 makes "No" the default, so pressing Enter on the dialog cancels.
                If (MessageBox.Show("並び替えた内容で登録します。" & Chr(&HD) & Chr(&HD) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub

                Dim OleDbConnection1 As System.Data.OleDb.OleDbConnection
                OleDbConnection1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & DATADRIVE & "\業務記録3.mdb")

                If (Gyosya_chk = True) Then     '設計元請
                    Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand
                    Dim OleDbCommand2 As System.Data.OleDb.OleDbCommand
                    OleDbCommand1 = OleDbConnection1.CreateCommand()
                    ' Every row of the table is deleted and then reinserted one by one in list
                    ' order; the SELECT in ＤＢ表示２ has no ORDER BY, so the new order shows only as
                    ' far as the table returns rows in insertion order. The statements share no
                    ' transaction, so an exception partway leaves only the rows inserted up to
                    ' that point.
                    OleDbCommand1.CommandText = "DELETE FROM 元請業者"
                    OleDbConnection1.Open()
                    OleDbCommand1.ExecuteNonQuery()
                    OleDbConnection1.Close()
                    OleDbCommand1.Dispose()

                    If (List並替.Items.Count > 0) Then
                        For i = 0 To List並替.Items.Count - 1
                            buff = List並替.Items(i).ToString()
                            For j = 0 To 3
                                ' Each pass cuts off the text before the first tab and drops it
                                ' with the tab: "A\t03\t\t100\tX\t" gives "A", "03", "", "100",
                                ' and the remaining "X\t" gives the address "X" below; this only
                                ' works because every item carries a tab after each of its five
                                ' fields.
                                readline(j) = Microsoft.VisualBasic.Left(buff, InStr(buff, Chr(&H9)) - 1)
                                buff = Mid(buff, InStr(buff, Chr(&H9)) + 1)
                            Next
                            readline(4) = Microsoft.VisualBasic.Left(buff, InStr(buff, Chr(&H9)) - 1)

                            ' A fresh command per row; the connection is opened and closed around
                            ' each insert.
                            OleDbCommand2 = OleDbConnection1.CreateCommand()
                            OleDbCommand2.CommandText = "INSERT INTO 元請業者 ( 元請業者名, 電話番号, FAX番号, 郵便番号, 住所) " _
                                                    & " values ( ?, ?, ?, ?, ?)"
                            OleDbCommand2.Parameters.AddWithValue("?", readline(0))
                            OleDbCommand2.Parameters.AddWithValue("?", readline(1))
                            OleDbCommand2.Parameters.AddWithValue("?", readline(2))
                            OleDbCommand2.Parameters.AddWithValue("?", readline(3))
                            OleDbCommand2.Parameters.AddWithValue("?", readline(4))
                            OleDbConnection1.Open()
                            OleDbCommand2.ExecuteNonQuery()
                            OleDbConnection1.Close()
                            OleDbCommand2.Dispose()
                        Next
                    End If
                    OleDbConnection1.Dispose()

                Else                            '設計元請以外
                    Dim OleDbCommand1 As System.Data.OleDb.OleDbCommand
                    Dim OleDbCommand2 As System.Data.OleDb.OleDbCommand
                    OleDbCommand1 = OleDbConnection1.CreateCommand()
                    OleDbCommand1.CommandText = "DELETE FROM 施工業者"
                    OleDbConnection1.Open()
                    OleDbCommand1.ExecuteNonQuery()
                    OleDbConnection1.Close()
                    OleDbCommand1.Dispose()

                    If (List並替.Items.Count > 0) Then
                        For i = 0 To List並替.Items.Count - 1
                            buff = List並替.Items(i).ToString()
                            For j = 0 To 3
                                readline(j) = Microsoft.VisualBasic.Left(buff, InStr(buff, Chr(&H9)) - 1)
                                buff = Mid(buff, InStr(buff, Chr(&H9)) + 1)
                            Next
                            readline(4) = Microsoft.VisualBasic.Left(buff, InStr(buff, Chr(&H9)) - 1)

                            OleDbCommand2 = OleDbConnection1.CreateCommand()
                            OleDbCommand2.CommandText = "INSERT INTO 施工業者 ( 施工業者名, 電話番号, FAX番号, 郵便番号, 住所) " _
                                                    & "values ( ?, ?, ?, ?, ?)"
                            OleDbCommand2.Parameters.AddWithValue("?", readline(0))
                            OleDbCommand2.Parameters.AddWithValue("?", readline(1))
                            OleDbCommand2.Parameters.AddWithValue("?", readline(2))
                            OleDbCommand2.Parameters.AddWithValue("?", readline(3))
                            OleDbCommand2.Parameters.AddWithValue("?", readline(4))
                            OleDbConnection1.Open()
                            OleDbCommand2.ExecuteNonQuery()
                            OleDbConnection1.Close()
                            OleDbCommand2.Dispose()
                        Next
                    End If
                    OleDbConnection1.Dispose()
                End If

            ' The back button writes nothing; the shared steps below still run.
            Case 11
        End Select

        ＤＢ表示２()

        ' Boxes are emptied after both buttons; DBgyoWork keeps its last key.
        Text業者名.Text = ""
        Text業者電話.Text = ""
        Text業者ＦＡＸ.Text = ""
        Text業者郵便番号.Text = ""
        Text業者住所.Text = ""

        ' Restores the normal view: grid and GroupBox1 shown, reorder panel hidden, height back
        ' from HeightWork.
        DataGrid業者.Visible = True
        GroupBox1.Visible = True
        GroupBox3.Visible = False
        Me.Height = HeightWork

    End Sub

    ''' <summary>
    ''' Two-step move in move mode: the first double-click lifts the item into the clipboard and
    ''' removes it, the second inserts it before the item then double-clicked. E.g. [a,b,c,d]: lift
    ''' b gives [a,c,d]; double-clicking d (index 2) gives [a,c,b,d].
    ''' </summary>
    Private Sub List並替_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List並替.DoubleClick

        ' Lift step: allowed only while move mode is on and nothing is held.
        If (IDO1_chk = True And IDO2_chk = False) Then
            My.Computer.Clipboard.SetText(List並替.SelectedItem.ToString)
            List並替.Items.RemoveAt(List並替.SelectedIndex)
            Label伝言.Text = "移動先場所をダブルクリック"
            IDO2_chk = True
        ElseIf (IDO1_chk = True And IDO2_chk = True) Then
            ' Drop step: unchecking Check並替 next runs Check並替_CheckedChanged, which clears both
            ' flags and restores the buttons and label.
            List並替.Items.Insert(List並替.SelectedIndex, My.Computer.Clipboard.GetText)
            Check並替.Checked = False
            Label伝言.Text = "「並替」ボタンを押す"
            IDO2_chk = False
            IDO2_chk = False
        Else
            ' A double-click outside move mode just makes sure the mode is off and the hint is
            ' reset.
            Check並替.Checked = False
            Label伝言.Text = "「並替」ボタンを押す"
            IDO2_chk = False
            IDO2_chk = False
        End If

    End Sub

    ''' <summary>
    ''' Shared filter for phone, FAX and postal code: only digits, backspace, '-', '(' and ')' get
    ''' through. Enter is blocked here too, yet each box's own KeyPress handler still runs and moves
    ''' focus on it.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text業者郵便番号.KeyPress, Text業者ＦＡＸ.KeyPress, Text業者電話.KeyPress

        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "-" And e.KeyChar <> "(" And e.KeyChar <> ")" Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Clears XMLyomiCHK, then disables this form and removes it from the taskbar while XMLyomokomi
    ''' is shown.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button読込XML.Click

        XMLyomiCHK = False

        Me.Enabled = False
        Me.ShowInTaskbar = False
        XMLyomokomi.Show()

    End Sub

    ''' <summary>
    ''' Switches the form to the other table and reloads it; the boxes keep their contents, so the
    ''' matching row there is selected if it exists, and the values can be registered into that
    ''' table with Button業者登録. DBgyoWork still holds the key taken from the previous table.
    ''' </summary>
    Private Sub Button業者間複写_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button業者間複写.Click

        If (Gyosya_chk = False) Then
            Me.Text = "元請業者"
            Gyosya_chk = True
        Else
            Me.Text = "施工業者"
            Gyosya_chk = False
        End If

        ＤＢ表示２()

    End Sub

    ''' <summary>
    ''' When TextSentakuChk is on, entering any of the five boxes selects its whole text, the box
    ''' being found by Tag 1–5.
    ''' </summary>
    Private Sub Text業者名_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text業者名.Enter, Text業者住所.Enter, Text業者ＦＡＸ.Enter, Text業者郵便番号.Enter, Text業者電話.Enter

        If (TextSentakuChk = False) Then
            Exit Sub
        End If

        If (sender.tag = 1) Then
            '業者名
            Text業者名.SelectAll()
        ElseIf (sender.tag = 2) Then
            '業者電話
            Text業者電話.SelectAll()
        ElseIf (sender.tag = 3) Then
            '業者ＦＡＸ
            Text業者ＦＡＸ.SelectAll()
        ElseIf (sender.tag = 4) Then
            '業者郵便番号
            Text業者郵便番号.SelectAll()
        ElseIf (sender.tag = 5) Then
            '業者住所
            Text業者住所.SelectAll()
        End If

        ' Focus reached with a mouse button down means a click is under way; the flag lets
        ' Text業者名_MouseDown select the text again.
        If (Control.MouseButtons <> MouseButtons.None) Then
            m_bFlag = True
        End If

    End Sub


    ''' <summary>
    ''' Re-selects all text once after a click-focus, then clears m_bFlag so later clicks in the
    ''' same box place the caret normally.
    ''' </summary>
    Private Sub Text業者名_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text業者名.MouseDown, Text業者住所.MouseDown, Text業者ＦＡＸ.MouseDown, Text業者郵便番号.MouseDown, Text業者電話.MouseDown

        If (TextSentakuChk = False) Then
            Exit Sub
        End If

        If (m_bFlag = True) Then
            If (sender.tag = 1) Then
                '業者名
                Text業者名.SelectAll()
            ElseIf (sender.tag = 2) Then
                '業者電話
                Text業者電話.SelectAll()
            ElseIf (sender.tag = 3) Then
                '業者ＦＡＸ
                Text業者ＦＡＸ.SelectAll()
            ElseIf (sender.tag = 4) Then
                '業者郵便番号
                Text業者郵便番号.SelectAll()
            ElseIf (sender.tag = 5) Then
                '業者住所
                Text業者住所.SelectAll()
            End If
            m_bFlag = False
        End If

    End Sub

    ''' <summary>
    ''' Up and Down move focus through the boxes in the ring 名 → 電話 → ＦＡＸ → 郵便番号 → 住所 → 名; Left and
    ''' Right are marked handled in each box.
    ''' </summary>
    Private Sub Text業者名_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text業者名.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text業者住所.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text業者電話.Focus()
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Up goes to the name box, Down to FAX, in the same ring.
    ''' </summary>
    Private Sub Text業者電話_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text業者電話.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text業者名.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text業者ＦＡＸ.Focus()
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Up goes to phone, Down to postal code.
    ''' </summary>
    Private Sub Text業者ＦＡＸ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text業者ＦＡＸ.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text業者電話.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text業者郵便番号.Focus()
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Up goes to FAX, Down to address.
    ''' </summary>
    Private Sub Text業者郵便番号_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text業者郵便番号.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text業者ＦＡＸ.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text業者住所.Focus()
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Down wraps from the last box back to the name box.
    ''' </summary>
    Private Sub Text業者住所_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text業者住所.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text業者郵便番号.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text業者名.Focus()
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Enter moves forward through the same ring and is marked handled, so no line break is typed.
    ''' </summary>
    Private Sub Text業者名_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text業者名.KeyPress

        If e.KeyChar = ControlChars.Cr Then
            Text業者電話.Focus()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter moves from phone to FAX.
    ''' </summary>
    Private Sub Text業者電話_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text業者電話.KeyPress

        If e.KeyChar = ControlChars.Cr Then
            Text業者ＦＡＸ.Focus()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter moves from FAX to postal code.
    ''' </summary>
    Private Sub Text業者ＦＡＸ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text業者ＦＡＸ.KeyPress

        If e.KeyChar = ControlChars.Cr Then
            Text業者郵便番号.Focus()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter moves from postal code to address.
    ''' </summary>
    Private Sub Text業者郵便番号_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text業者郵便番号.KeyPress

        If e.KeyChar = ControlChars.Cr Then
            Text業者住所.Focus()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter wraps from the address box back to the name box.
    ''' </summary>
    Private Sub Text業者住所_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text業者住所.KeyPress

        If e.KeyChar = ControlChars.Cr Then
            Text業者名.Focus()
            e.Handled = True
        End If

    End Sub

End Class
