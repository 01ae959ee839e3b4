' HoEtuHen (ＨＥＳ), the report and inspection-register editor, opened from the menu.
Imports System.IO
Imports System.Drawing.Printing
Imports Xunit
Imports WellaRa

''' <summary>
''' xUnit makes a new instance of the class for each test and disposes it afterwards, so every test
''' here starts with no form left open, even when an earlier test stopped on a failed assertion.
''' </summary>
Public Class HoEtuHenTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Quit answers the close prompts through a Dialogs of its own, so no message queued by a
        ' test is needed here.
        Quit()
    End Sub

    ' One job as DBnomoto's 報告閲覧作成 writes it:
    ' 受付★完了★建築主★工事名★県★所在地★工事種別★用途★構造★延面積★報酬
    Private Shared Function Record(n As Integer) As String
        ' Joins the 11 fields with ★ in the order given above. For example, n = 2 gives
        ' "R3.4.2★継続中★施主2★邸2★千葉県★市川市2★新築★住宅★木造2階★延100㎡★2000", and the first test checks this
        ' string as grid row 1.
        Return "R3.4." & n & "★継続中★施主" & n & "★邸" & n & "★千葉県★市川市" & n & "★新築★住宅★木造2階★延100㎡★" & (n * 1000)
    End Function

    ''' <summary>Starts the menu, fills DBnomoto's report list with n jobs, and opens ＨＥＳ with the given answers queued.</summary>
    Private Shared Function OpenHES(d As Dialogs, jobs As Integer, ParamArray answers() As DialogResult) As HoEtuHen
        ' Start puts Module1's globals back to their first values. HoEtuData must therefore be
        ' filled after it, or the reset would clear the jobs.
        Dim m = Start()
        For i = 0 To jobs - 1
            ' Job i + 1 goes in slot i, so jobs = 3 fills slots 0 to 2 with 邸1 to 邸3, and the grid
            ' shows them in that order.
            HoEtuData(i) = Record(i + 1)
        Next
        ' This count is how many slots ＨＥＳ reads at open. With 0, only an export file, if one is
        ' present, is offered for import.
        HoEtuDataCount = jobs
        ' The answers are queued before the click because the import question appears while the
        ' form opens. Yes accepts the import.
        d.Answer(answers)
        m.Button報告閲覧.PerformClick()
        ' Lets the form's load and its queued message boxes run before the form is handed back.
        Dialogs.Pump()
        ' This is the My.Forms default instance, the same object the menu button opened.
        Return WellaRa.My.MyProject.Forms.HoEtuHen
    End Function

    ''' <summary>The export file of the older program: Object(110), records from slot 0, their count in slot 110.</summary>
    Private Shared Sub ExportFile(n As Integer)
        ' Dim a(110) gives 111 elements, indices 0 to 110. Slots 0 to 109 hold records and slot
        ' 110 holds the count.
        Dim a(110) As Object
        For i = 0 To 109
            ' Unused slots get an empty string rather than Nothing, so every element has a string
            ' value when the array is written.
            a(i) = ""
        Next
        For i = 0 To n - 1
            a(i) = "H30.1." & (i + 1) & "★H30.2.1★旧施主" & (i + 1) & "★旧邸" & (i + 1) & "★東京都★新宿区★改築★事務所★RC3階★延300㎡★5000"
        Next
        ' The count is stored as text. For example, n = 2 gives "2", and the importer then reads
        ' slots 0 and 1.
        a(110) = CStr(n)
        Directory.CreateDirectory(Kihon)
        ' The file name and folder are those that ＨＥＳ reads at open. The import test expects the
        ' file to be gone once it has been imported.
        FileOpen(9, Path.Combine(Kihon, "報告閲覧エクスポート.dat"), OpenMode.Binary, OpenAccess.Write)
        FilePut(9, a)
        FileClose(9)
    End Sub

    Private Shared Function Column(h As HoEtuHen, c As Integer) As String()
        ' Reads cell c of every row as a string, in the grid's current display order. The tests
        ' use column 0 for the row number, 4 for the building name, 12 for the staff combo and 16
        ' for the remark.
        Return h.DataGrid報告閲覧.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(c).Value)).ToArray()
    End Function

    ''' <summary>Clicks the row with the mouse: the grid runs CellClick and its own selection, as for a user.</summary>
    Private Shared Sub ClickRow(h As HoEtuHen, row As Integer)
        ' Targets column 1 of the row. The offset of 5 pixels puts the point inside the cell
        ' rather than on its border, and the rectangle is only valid while the row is on screen.
        Dim r = h.DataGrid報告閲覧.GetCellDisplayRectangle(1, row, False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0)
        ' Down and then up at the same point is needed for the grid to count a click and raise
        ' CellClick.
        Raise(h.DataGrid報告閲覧, "OnMouseDown", e)
        Raise(h.DataGrid報告閲覧, "OnMouseUp", e)
        Dialogs.Pump()
    End Sub

    Private Shared Sub Key(h As HoEtuHen, k As Keys)
        ' Only KeyDown is raised: the grid moves its current cell, and the form's arrow handling
        ' runs on the same event.
        Raise(h.DataGrid報告閲覧, "OnKeyDown", New KeyEventArgs(k))
        Dialogs.Pump()
    End Sub

    <Fact>
    Public Sub Open_ImportsTheRecordsList_DefaultsAndDate_PickListsWrittenOnClose()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            ' Yes answers the question about importing into ＨＥＳ.
            Dim h = OpenHES(d, 2, DialogResult.Yes)
            Assert.True(d.Saw("「ＨＥＳ」へ、インポートします"))
            Assert.Empty(errs.Seen)
            Assert.Equal({"1", "2"}, Column(h, 0))
            Dim r = h.DataGrid報告閲覧.Rows(1).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()
            ' A record fills 17 cells. Cell 0 is the row number, cells 1 to 6 are the first six
            ' fields, cell 7 is empty, cells 8 to 11 are kind, use, structure and area, cell 12 is
            ' empty, cell 13 is the fee, cells 14 and 15 default to なし, and cell 16 (the remark)
            ' is empty.
            Assert.Equal({"2", "R3.4.2", "継続中", "施主2", "邸2", "千葉県", "市川市2", "", "新築", "住宅", "木造2階", "延100㎡", "", "2000", "なし", "なし", ""}, r)
            ' After an import, the fields show row 0.
            Assert.Equal("邸1", h.Text建築物名称.Text)
            ' The import consumes the waiting list, so a second open does not import the same jobs
            ' again.
            Assert.Equal(0, HoEtuDataCount)
            Assert.Equal({"設計及び　工事監理", "設計", "工事監理"}, h.Combo業務の種類.Items.Cast(Of String)().ToArray())
            ' The Reiwa year is the calendar year minus 2018. For example, 2024 gives 令和6年.
            Assert.StartsWith("令和" & (Today.Year - 2018) & "年" & Today.Month & "月" & Today.Day & "日", h.Text作成年月日.Text)

            ' Yes answers 保存されていません, so the form closes without saving the grid but still writes
            ' the pick-list file checked below.
            d.Answer(DialogResult.Yes)
            h.終了ToolStripMenuItem.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("保存されていません"))
            Assert.True(h.IsDisposed)
            Assert.True(File.Exists(Path.Combine(Kihon, "報告閲覧.dat")))
            Assert.True(WellaRa.My.MyProject.Forms.M_Menu.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Import_ExportFileAtOpen_ThenRecordsBefore_AndTheLimitOf150()
        FreshHome()
        ' Two records are written to the export file before the form opens, and no jobs are
        ' queued, so only the export file feeds the first import.
        ExportFile(2)
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 0, DialogResult.Yes)
            Assert.True(d.Saw("ＤＢⅡからインポートします"))
            Assert.Equal({"旧邸1", "旧邸2"}, Column(h, 4))
            ' Column 10 holds the structure field, the ninth field of a record.
            Assert.Equal("RC3階", CStr(h.DataGrid報告閲覧.Rows(0).Cells(10).Value))
            Assert.False(File.Exists(Path.Combine(Kihon, "報告閲覧エクスポート.dat")))

            HoEtuData(0) = Record(1)
            HoEtuDataCount = 1
            d.Answer(DialogResult.No)          '「いいえ」: 現在開いているＤＡＴＡの前
            h.インポートToolStripMenuItem.PerformClick()
            Dialogs.Pump()
            ' With No, the new record goes before the rows already in the grid, and the row
            ' numbers are given again from 1.
            Assert.Equal({"邸1", "旧邸1", "旧邸2"}, Column(h, 4))
            Assert.Equal({"1", "2", "3"}, Column(h, 0))

            ' 148 waiting records plus the 3 in the grid make 151, which is over 150. The import
            ' is refused and the grid keeps its 3 rows.
            HoEtuDataCount = 148
            h.インポートToolStripMenuItem.PerformClick()
            Assert.True(d.Saw("150を超える"))
            Assert.Equal(3, h.DataGrid報告閲覧.Rows.Count)
            ' The count is put back to 0 by hand so that no later open in this test imports 148
            ' slots.
            HoEtuDataCount = 0
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub Grid_ClickAndArrowsLoadARow_UpdateWritesItBack_DeleteRenumbers()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 3, DialogResult.Yes)
            ' A click loads the row into the edit fields, and the up and down arrows load the row
            ' they move to.
            ClickRow(h, 1)
            Assert.Equal("邸2", h.Text建築物名称.Text)
            Key(h, Keys.Down)
            Assert.Equal("邸3", h.Text建築物名称.Text)
            Key(h, Keys.Up)
            Assert.Equal("邸2", h.Text建築物名称.Text)

            h.Text備考.Text = "追記"
            ' 更新 writes the fields back into the current row. Here the remark lands in cell 16 of
            ' row 1.
            h.Button報告閲覧更新.PerformClick()
            Assert.Equal("追記", CStr(h.DataGrid報告閲覧.Rows(1).Cells(16).Value))

            ClickRow(h, 0)
            d.Answer(DialogResult.Yes)
            ' Yes confirms the delete. Rows are renumbered, and the fields then show the row that
            ' took the deleted row's place.
            h.Button報告閲覧削除.PerformClick()
            Assert.Equal({"邸2", "邸3"}, Column(h, 4))
            Assert.Equal({"1", "2"}, Column(h, 0))
            Assert.Equal("邸2", h.Text建築物名称.Text)
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub EditedRow_ClickAnotherRow_Yes_UpdateWritesTheEditedRow_No_LoadsTheClickedRow()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 3, DialogResult.Yes)
            ClickRow(h, 0)
            h.Combo業務従事者.Text = "山田"
            ' The first answer keeps the edit. The form then asks the user to press 更新 and stays
            ' on the edited row.
            d.Answer(DialogResult.Yes)                        ' 更新しますか？, then 「更新」を押して下さい。
            ClickRow(h, 1)
            Assert.True(d.Saw("「更新」を押して下さい"))
            h.Button報告閲覧更新.PerformClick()
            ' 山田 lands in row 0, the row that was edited, and not in the row that was clicked.
            Assert.Equal({"山田", "", ""}, Column(h, 12))
            Assert.Equal({"邸1", "邸2", "邸3"}, Column(h, 4))

            ClickRow(h, 0)                                    ' the first click after 更新 asks nothing
            h.Combo業務従事者.Text = "田中"
            ' No drops the edit: the clicked row is loaded and the grid keeps its earlier values.
            d.Answer(DialogResult.No)
            ClickRow(h, 2)
            ' The question was asked twice in all: once for each click made after an edit.
            Assert.Equal(2, d.Shown.FindAll(Function(s) s.Contains("更新しますか")).Count)
            Assert.Equal("邸3", h.Text建築物名称.Text)
            Assert.Equal({"山田", "", ""}, Column(h, 12))
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub EditedRow_ArrowKey_Yes_UpdateWritesTheEditedRow()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 3, DialogResult.Yes)
            ClickRow(h, 0)
            h.Combo業務従事者.Text = "山田"
            d.Answer(DialogResult.Yes)                        ' 更新しますか？, then 「更新」を押して下さい。
            Key(h, Keys.Down)
            Assert.True(d.Saw("「更新」を押して下さい"))
            ' With Yes, the edit stays in the combo after the arrow key, ready for 更新.
            Assert.Equal("山田", h.Combo業務従事者.Text)
            h.Button報告閲覧更新.PerformClick()
            Assert.Equal({"山田", "", ""}, Column(h, 12))
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub EditedRow_SortBox_Yes_ArrowKeyMovesNothing()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 3, DialogResult.Yes)
            ClickRow(h, 0)
            h.Combo業務従事者.Text = "山田"
            ' This answer goes to the question raised by ticking the sort box while a row has
            ' unsaved edits.
            d.Answer(DialogResult.Yes)
            h.Check報告閲覧並替.Checked = True
            d.Answer(DialogResult.No)                         ' the arrow asks again: drop the edit
            Key(h, Keys.Down)
            ' After the edit is dropped at the arrow key, the rows keep their order.
            Assert.Equal({"邸1", "邸2", "邸3"}, Column(h, 4))
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTheLastRow_ThenUpdate_WritesNoRow()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 1, DialogResult.Yes)
            d.Answer(DialogResult.Yes)
            ' Deletes the only row. Update then has no row to write to, and the test expects no
            ' new row and no exception.
            h.Button報告閲覧削除.PerformClick()
            h.Text備考.Text = "追記"
            h.Button報告閲覧更新.PerformClick()
            Assert.Equal(0, h.DataGrid報告閲覧.Rows.Count)
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub Sort_ButtonsAndArrowsMoveRows_UndoRestores()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 3, DialogResult.Yes)
            h.Check報告閲覧並替.Checked = True
            Assert.True(d.Saw("上下矢印キーで、並び替える"))

            ' The ↑/↓ buttons are hidden in the designer (Visible = False): their Click handlers are run directly.
            ClickRow(h, 2)
            ' Trace with rows 1, 2, 3 and row index 2 selected: the up button gives 1, 3, 2, Up
            ' gives 3, 1, 2, the down button gives 1, 3, 2, Down gives 1, 2, 3, and Up gives 1, 3,
            ' 2. The moved row stays selected throughout.
            Raise(h.Button並替上, "OnClick", EventArgs.Empty)
            Assert.Equal({"邸1", "邸3", "邸2"}, Column(h, 4))
            Key(h, Keys.Up)
            Assert.Equal({"邸3", "邸1", "邸2"}, Column(h, 4))
            Raise(h.Button並替下, "OnClick", EventArgs.Empty)
            Assert.Equal({"邸1", "邸3", "邸2"}, Column(h, 4))
            Key(h, Keys.Down)
            Assert.Equal({"邸1", "邸2", "邸3"}, Column(h, 4))
            Key(h, Keys.Up)
            Assert.Equal({"邸1", "邸3", "邸2"}, Column(h, 4))

            d.Answer(DialogResult.Yes)
            ' Yes confirms the undo: the order at opening comes back and the sort box is unticked.
            h.Button元に戻す.PerformClick()
            Assert.Equal({"邸1", "邸2", "邸3"}, Column(h, 4))
            Assert.False(h.Check報告閲覧並替.Checked)
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub PickLists_EditSaveAndBack_KeptAcrossARestart()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 1, DialogResult.Yes)
            h.Button業務種類編集.PerformClick()
            Assert.True(h.Panel編集欄.Visible)
            ' The edit box shows the list one item per line, separated by CRLF.
            Assert.Equal("設計及び　工事監理" & vbCrLf & "設計" & vbCrLf & "工事監理", h.Text編集欄.Text)
            h.Text編集欄.Text = "設計" & vbCrLf & "耐震診断"
            ' 保存 replaces the combo's items with the lines of the box. 戻る below leaves the list as
            ' it was.
            h.Button編集保存.PerformClick()
            Assert.False(h.Panel編集欄.Visible)
            Assert.Equal({"設計", "耐震診断"}, h.Combo業務の種類.Items.Cast(Of String)().ToArray())

            h.Button契約名称編集.PerformClick()
            h.Text編集欄.Text = "甲社"
            h.Button編集戻る.PerformClick()
            Assert.False(h.Panel編集欄.Visible)
            Assert.Empty(h.Combo契約者名称.Items)
            d.Answer(DialogResult.Yes)
            h.Close()
            ' Quit followed by a new OpenHES acts as a restart. With no answers queued and no
            ' jobs, the pick list can only come from the file written at the close.
            Quit()

            h = OpenHES(d, 0)
            Assert.Equal({"設計", "耐震診断"}, h.Combo業務の種類.Items.Cast(Of String)().ToArray())
            Assert.Empty(errs.Seen)
        End Using
    End Sub
    <Fact>
    Public Sub Save_OverwriteNeedsANameFirst_OpenAfterARestart_ReplaceAddAfterAddBefore()
        FreshHome()
        Dim a = Path.Combine(Kihon, "a.dbh")
        Dim b = Path.Combine(Kihon, "b.dbh")
        Dim c = Path.Combine(Kihon, "c.dbh")
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 2, DialogResult.Yes)
            ' A bare name is saved into the data folder, and the folder and name are kept in
            ' HoEtuDRIVE and FileName.
            Using f As New FileAnswers(h.SaveFileDialog1, "a.dbh")     ' typed in the data folder, where the dialog starts
                h.上書保存ToolStripMenuItem.PerformClick()        ' no file yet: asks for a name
            End Using
            Assert.True(File.Exists(a))
            Assert.Equal(Kihon, HoEtuDRIVE)
            Assert.Equal("a.dbh", FileName)

            h.新規ToolStripMenuItem.PerformClick()
            Assert.Equal(0, h.DataGrid報告閲覧.Rows.Count)
            HoEtuData(0) = Record(3)
            HoEtuDataCount = 1
            d.Answer(DialogResult.Yes)
            ' Yes imports job 3 into the emptied grid. Save-as then writes it to b.
            h.インポートToolStripMenuItem.PerformClick()
            Using f As New FileAnswers(h.SaveFileDialog1, b)
                h.名前を付けて保存ToolStripMenuItem.PerformClick()
            End Using
            h.Text備考.Text = "上書"
            h.Button報告閲覧更新.PerformClick()
            d.Answer(DialogResult.Yes)
            ' With b as the current file, 上書保存 asks for confirmation and writes the updated remark
            ' into b.
            h.上書保存ToolStripMenuItem.PerformClick()
            Assert.True(d.Saw("上書き保存します"))
            h.Close()

            HoEtuData(0) = Record(4)                              ' ＨＥＳ again, with a job from the records
            HoEtuDataCount = 1
            d.Answer(DialogResult.Yes)
            WellaRa.My.MyProject.Forms.M_Menu.Button報告閲覧.PerformClick()
            h = WellaRa.My.MyProject.Forms.HoEtuHen
            Using f As New FileAnswers(h.SaveFileDialog1, c)
                h.上書保存ToolStripMenuItem.PerformClick()        ' that job is in no file yet
            End Using
            Assert.True(File.Exists(c))
            h.Close()
            Quit()

            h = OpenHES(d, 0)
            ' The three names answer the three open dialogs that follow, in order.
            Using f As New FileAnswers(h.OpenFileDialog1, a, b, b)
                h.開くToolStripMenuItem.PerformClick()
                Assert.Equal({"邸1", "邸2"}, Column(h, 4))
                Assert.Equal("a.dbh", FileName)
                Assert.Equal(Kihon, HoEtuDRIVE)
                d.Answer(DialogResult.No, DialogResult.Yes)      ' 追加 / 後に
                h.開くToolStripMenuItem.PerformClick()
                Assert.Equal({"邸1", "邸2", "邸3"}, Column(h, 4))
                d.Answer(DialogResult.No, DialogResult.No)       ' 追加 / 前に
                h.開くToolStripMenuItem.PerformClick()
            End Using
            ' b, holding 邸3 with the remark 上書, was added after the rows and then again before
            ' them, and all rows are renumbered 1 to 4.
            Assert.Equal({"邸3", "邸1", "邸2", "邸3"}, Column(h, 4))
            Assert.Equal({"1", "2", "3", "4"}, Column(h, 0))
            Assert.Equal("上書", CStr(h.DataGrid報告閲覧.Rows(0).Cells(16).Value))
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub CancelledSaveAsAndOpen_KeepTheUnsavedWarning()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 1, DialogResult.Yes)
            ' A name of Nothing cancels the dialog.
            Using f As New FileAnswers(h.SaveFileDialog1, CStr(Nothing))
                h.名前を付けて保存ToolStripMenuItem.PerformClick()
            End Using
            Using f As New FileAnswers(h.OpenFileDialog1, CStr(Nothing))
                d.Answer(DialogResult.Yes, DialogResult.Yes)     ' 変更された状態です / 破棄して読込
                h.開くToolStripMenuItem.PerformClick()
            End Using
            ' No on the unsaved warning keeps the form open with its row, so the cancelled dialogs
            ' left the grid counted as unsaved.
            d.Answer(DialogResult.No)
            h.Close()
            Assert.True(d.Saw("保存されていません"))
            Assert.False(h.IsDisposed)
            Assert.Equal(1, h.DataGrid報告閲覧.Rows.Count)
            d.Answer(DialogResult.Yes)
        End Using
    End Sub

    <Fact>
    Public Sub HeaderSort_ThenUpdate_SavesTheShownRowsInTheShownOrder()
        FreshHome()
        Dim s = Path.Combine(Kihon, "s.dbh")
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 3, DialogResult.Yes)
            Dim g = h.DataGrid報告閲覧
            ' Two clicks on the header of column 4 sort it ascending and then descending, which
            ' gives 邸3, 邸2, 邸1.
            Raise(g, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(4, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
            Raise(g, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(4, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
            Assert.Equal({"邸3", "邸2", "邸1"}, Column(h, 4))
            ' Row 0 is now 邸3, so the update writes its remark into the sorted position.
            ClickRow(h, 0)
            h.Text備考.Text = "改"
            h.Button報告閲覧更新.PerformClick()
            Using f As New FileAnswers(h.SaveFileDialog1, s)
                h.名前を付けて保存ToolStripMenuItem.PerformClick()
            End Using
            h.新規ToolStripMenuItem.PerformClick()
            Using f As New FileAnswers(h.OpenFileDialog1, s)
                h.開くToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal({"邸3", "邸2", "邸1"}, Column(h, 4))
            ' The rows come back in the sorted order. The untouched remarks read back as a single
            ' space, and the edited remark as 改.
            Assert.Equal({"改", " ", " "}, Column(h, 16))
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub New_ClearsTheGrid_DataStartsDBnomotoRestricted_CloseClosesBoth()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 2, DialogResult.Yes)
            ' 新規 empties both the grid and the contract-name combo.
            h.新規ToolStripMenuItem.PerformClick()
            Assert.Equal(0, h.DataGrid報告閲覧.Rows.Count)
            Assert.Equal("", h.Combo契約者名称.Text)
            h.ＤＡＴＡ起動ToolStripMenuItem.PerformClick()
            Dialogs.Pump(20)
            Assert.True(d.Saw("使用を制限します"))
            Dim n = WellaRa.My.MyProject.Forms.DBnomoto
            Assert.True(n.Visible)
            ' A DBnomoto opened from ＨＥＳ has its daily-report button disabled.
            Assert.False(n.Button業務日報.Enabled)
            d.Answer(DialogResult.Yes)                        ' 保存されていません: 終了する
            ' Closing ＨＥＳ closes DBnomoto too, after the message, and gives the menu back.
            h.終了ToolStripMenuItem.PerformClick()
            Dialogs.Pump(20)
            Assert.True(d.Saw("「ＤＡＴＡ」も一緒に終了します"))
            Assert.True(h.IsDisposed)
            Assert.True(n.IsDisposed)
            Assert.True(WellaRa.My.MyProject.Forms.M_Menu.Enabled)
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    ''' <summary>Runs 印刷 on the print panel with the pages kept in memory; returns the pages of each document.</summary>
    Private Shared Function Pages(h As HoEtuHen) As Integer()
        ' Each document gets its own preview controller, so the pages are counted in memory and
        ' nothing goes to a printer.
        Dim p1 As New PreviewPrintController, p2 As New PreviewPrintController
        h.PrintDocument1.PrintController = p1
        h.PrintDocument2.PrintController = p2
        h.Button印刷.PerformClick()
        ' Returns the page counts as {document 1, document 2}. A document that did not print gives
        ' 0.
        Return {p1.GetPreviewPageInfo().Length, p2.GetPreviewPageInfo().Length}
    End Function

    <Fact>
    Public Sub Print_SixDocuments_FifteenRowsAPage_InTheChosenFont()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors()
            Dim h = OpenHES(d, 16, DialogResult.Yes)
            h.印刷ToolStripMenuItem.PerformClick()
            Assert.True(h.Panel印刷.Visible)
            Assert.Equal("PDF", h.Comboプリンター.Text)
            Assert.Equal("ＭＳ 明朝", h.ComboFont.Text)
            Dim p As New PreviewPrintController
            h.PrintDocument1.PrintController = p
            ' The timer closes the preview window once it is shown, so PerformClick can return.
            Using t As New Timer With {.Interval = 200}          ' the preview window, closed once shown
                AddHandler t.Tick, Sub() If h.PrintPreviewDialog1.Visible Then h.PrintPreviewDialog1.Close()
                t.Start()
                h.Button印刷.PerformClick()                       ' プレビュー: the panel's default
            End Using
            h.Radio表示印刷.Checked = True
            h.Button印刷.PerformClick()                           ' and then 印刷 goes where the document prints
            ' Sixteen jobs at 15 rows a page take 2 pages, and 4 documents of 2 pages each give 8.
            Assert.Equal(8, p.GetPreviewPageInfo().Length)        ' 報告書・閲覧 第二面/第四面, 2 pages each

            h.Check業務概要書.Checked = True
            ' With 業務概要書 ticked alone, only document 1 prints, 2 pages, under that document name.
            Assert.Equal({2, 0}, Pages(h))
            Assert.Equal("業務概要書印刷", h.PrintDocument1.DocumentName)
            h.Button戻る.PerformClick()
            h.印刷ToolStripMenuItem.PerformClick()               ' the four come back ticked, 業務概要書 stays
            h.Radio表示印刷.Checked = True
            ' After 戻る and reopening the panel, the four documents are ticked again and 業務概要書
            ' stays ticked: 5 documents × 2 pages gives 10.
            Assert.Equal({10, 0}, Pages(h))

            h.Check業務概要書.Checked = False
            h.Check業務記録台帳.Checked = True
            h.ComboFont.Text = "ＭＳ ゴシック"
            ' 業務記録台帳 prints through document 2, in landscape.
            Assert.Equal({0, 2}, Pages(h))
            Assert.True(h.PrintDocument2.DefaultPageSettings.Landscape)
            h.Button戻る.PerformClick()
            ' 戻る stores the panel's choices in KankyoSettei slots 32 and 30, which this test
            ' expects to hold "1" and "PDF".
            Assert.Equal("1", KankyoSettei(32))
            Assert.Equal("PDF", KankyoSettei(30))
            Assert.Empty(errs.Seen)
        End Using
    End Sub
End Class
