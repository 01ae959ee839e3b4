' DATAlink, the file links of the jobs (Ｗｏｒｋｓ), opened from the menu or from DBnomoto as the program does.
Imports System.IO
Imports System.Reflection
Imports Xunit
Imports WellaRa

''' <summary>
''' Each test starts by deleting the job tree and resetting the program's shared values MODORUTOKI,
''' Tuika_chk, DATAUMU_chk and DataLinkName, so values set by the previous test cannot carry over.
''' xUnit builds a new instance for every test and calls Dispose after it.
''' </summary>
Public Class DATAlinkTests
    Implements IDisposable

    ''' <summary>The job folders of a test, under the fresh home.</summary>
    Private ReadOnly Jobs As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "dljobs")

    Public Sub New()
        ' The recursive delete removes the folders and files of earlier tests, so listings show
        ' only what this test creates. The Exists check avoids the exception Directory.Delete
        ' throws on a missing path.
        If Directory.Exists(Jobs) Then Directory.Delete(Jobs, True)
        ' These values are module-level, so they outlive one test. Clearing them here gives every
        ' test the same starting values whichever test ran before.
        MODORUTOKI = False
        Tuika_chk = False
        DATAUMU_chk = False
        DataLinkName = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose runs after every test, pass or fail, so Quit is called even when an assertion
        ' has thrown.
        Quit()
    End Sub

    ''' <summary>A job folder holding the named files, each with the given last write time.</summary>
    Private Function Folder(name As String, ParamArray files() As String) As String
        ' Folder accepts nested names such as "a/sub", because CreateDirectory also makes any
        ' missing parents. Calling it again on an existing name just adds files.
        Dim d = Path.Combine(Jobs, name)
        Directory.CreateDirectory(d)
        For Each f In files
            ' "name" or "name@yyyy-MM-dd HH:mm:ss"
            Dim parts = f.Split("@"c)
            ' Each file holds its own name as text. The drop tests read that back to tell which
            ' copy of a file is in a folder.
            File.WriteAllText(Path.Combine(d, parts(0)), parts(0))
            ' The time is set after the write, because writing the file would otherwise reset it.
            ' For example, "b.txt@2024-01-05 09:07:02" gives b.txt with that last write time,
            ' parsed in the current culture.
            If parts.Length > 1 Then File.SetLastWriteTime(Path.Combine(d, parts(0)), Date.Parse(parts(1)))
        Next
        ' The full path is returned, so tests can build a "name;folder" project line from it and
        ' compare it with DirListBox paths.
        Return d
    End Function

    ''' <summary>
    ''' Writes the project list as the program keeps it (仕事記録.dat: 20 "name;folder" lines, ";" for an empty
    ''' one), starts the menu and opens Ｗｏｒｋｓ.
    ''' </summary>
    Private Function OpenWorks(ParamArray projects() As String) As DATAlink
        ' The project file is written after FreshHome and before Start, so the menu starts with
        ' exactly the lines given here.
        FreshHome()
        Directory.CreateDirectory(Kihon)
        ' The list is padded to 20 lines. With 3 projects, 17 ";" lines follow; with 20, none do.
        ' More than 20 would make the count negative, and Enumerable.Repeat throws on that.
        File.WriteAllLines(Path.Combine(Kihon, "仕事記録.dat"), projects.Concat(Enumerable.Repeat(";", 20 - projects.Length)))
        Dim m = Start()
        m.Buttonワークス.PerformClick()
        Dialogs.Pump(20)
        ' The form is read from the default instance only after the click and the Pump call, so
        ' the object returned is the one the click opened.
        Return WellaRa.My.MyProject.Forms.DATAlink
    End Function

    Private Shared Function Names(lv As ListView) As String()
        ' The row texts come back in display order, so an assertion on them checks both which
        ' files are listed and how they are sorted.
        Return lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>Selects the row of the file as a click on it does.</summary>
    Private Shared Sub ClickRow(lv As ListView, name As String)
        ' Every row is set, not just the match, so any earlier selection is cleared. A name that
        ' is not listed leaves nothing selected.
        For Each i As ListViewItem In lv.Items
            i.Selected = (i.Text = name)
        Next
        ' The click is raised after the selection is set, so the form's handler sees the new
        ' selection.
        Raise(lv, "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Works_OpensTheFirstProject_AndAnyProjectOfTheList()
        Dim lines As New List(Of String)
        ' Using 0 through 19 fills all 20 slots, so OpenWorks adds no padding and index 19 is the
        ' last entry the list can hold.
        For i = 0 To 19
            lines.Add("物件" & i & ";" & Folder("p" & i, "f" & i & ".txt"))
        Next
        Using d As New Dialogs(), errs As New Errors()
            Dim f = OpenWorks(lines.ToArray())
            Assert.Equal("物件0", f.ComboBox1.Text)
            Assert.Equal(Path.Combine(Jobs, "p0"), f.DirListBox1.Path)
            Assert.Equal({"f0.txt"}, Names(f.ListView1))
            f.ComboBox1.SelectedIndex = 19      'the last of the 20
            Dialogs.Pump()
            Assert.Equal(Path.Combine(Jobs, "p19"), f.DirListBox1.Path)
            Assert.Equal({"f19.txt"}, Names(f.ListView1))
            ' Every folder p0 to p19 exists, so the missing-folder message must not appear.
            Assert.False(d.Saw("フォルダが、ここにはありません"))
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub Works_MissingFolder_SaysSoAndKeepsTheLastProject()
        Dim a = Folder("a", "x.txt")
        Using d As New Dialogs()
            ' Only "a" is created; "gone" never is. Choosing index 1 therefore points at a folder
            ' that does not exist.
            Dim f = OpenWorks("A;" & a, "Gone;" & Path.Combine(Jobs, "gone"))
            f.ComboBox1.SelectedIndex = 1
            Dialogs.Pump()
            Assert.True(d.Saw("フォルダが、ここにはありません"))
            ' After the message the combo is back on A and the folder list still shows a.
            Assert.Equal("A", f.ComboBox1.Text)
            Assert.Equal(a, f.DirListBox1.Path)
        End Using
    End Sub

    <Fact>
    Public Sub Sort_ByNameOrDate_UpOrDown_ShowsDateAndTime()
        ' The dates rise with the names: a.doc 2023, b.txt 2024, c.xls 2025. Name order and date
        ' order therefore agree until the time is moved below.
        Dim a = Folder("a", "b.txt@2024-01-05 09:07:02", "a.doc@2023-06-01 14:00:00", "c.xls@2025-03-03 08:00:00")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            Assert.Equal({"a.doc", "b.txt", "c.xls"}, Names(f.ListView1))
            ' Row 1 is b.txt, and its second column shows the date and time as yyyy/MM/dd
            ' HH:mm:ss.
            Assert.Equal("2024/01/05 09:07:02", f.ListView1.Items(1).SubItems(1).Text)
            f.Radio降順.Checked = True
            Assert.Equal({"c.xls", "b.txt", "a.doc"}, Names(f.ListView1))
            f.Radio日付.Checked = True
            Assert.Equal({"c.xls", "b.txt", "a.doc"}, Names(f.ListView1))
            f.Radio昇順.Checked = True
            Assert.Equal({"a.doc", "b.txt", "c.xls"}, Names(f.ListView1))
            ' Moving c.xls back to 2020 makes it the oldest file. After the refresh, ascending
            ' date order is c.xls (2020), a.doc (2023), b.txt (2024), which shows the refresh
            ' reads the times again.
            File.SetLastWriteTime(Path.Combine(a, "c.xls"), #2020-01-01#)
            f.Buttonリフレッシュ.PerformClick()
            Assert.Equal({"c.xls", "a.doc", "b.txt"}, Names(f.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub LowerPane_OnTheUpperFolder_SortsByDate()
        ' Here the dates run against the names: c.xls 2023, b.txt 2024, a.doc 2025. Sorting by
        ' date ascending gives c, b, a, and descending gives a, b, c.
        Dim a = Folder("a", "b.txt@2024-01-05", "a.doc@2025-06-01", "c.xls@2023-03-03")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            f.Button表示追加.PerformClick()
            Assert.True(f.ListView2.Visible)
            ' With the lower pane shown, the form is 520 high. Compare the 427 of the reset layout
            ' in StayOnTop_And_ResetTheLayout.
            Assert.Equal(520, f.Height)
            f.Button同画面.PerformClick()
            Assert.Equal(a, f.DirListBox2.Path)
            Assert.Equal({"a.doc", "b.txt", "c.xls"}, Names(f.ListView2))
            f.Radio日付2.Checked = True
            Assert.Equal({"c.xls", "b.txt", "a.doc"}, Names(f.ListView2))
            f.Radio降順2.Checked = True
            Assert.Equal({"a.doc", "b.txt", "c.xls"}, Names(f.ListView2))
            ' A second click on Button表示追加 hides the lower pane again, so the button toggles it.
            f.Button表示追加.PerformClick()
            Assert.False(f.ListView2.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Folder_ChangedInTheFolderList_ListsThatFolder()
        Dim a = Folder("a", "x.txt")
        Dim s = Folder("a/sub", "in-sub.txt")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            ' The subfolder is the last item, listed below the current path. Double-clicking it
            ' moves the list into it.
            f.DirListBox1.SelectedIndex = f.DirListBox1.Items.Count - 1     'the subfolder, below the path
            Raise(f.DirListBox1, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(s, f.DirListBox1.Path)
            Assert.Equal({"in-sub.txt"}, Names(f.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub Icons_OnAndOff()
        Dim a = Folder("a", "x.txt", "y.doc")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            ' No images are loaded until Check画像 is ticked, and unticking empties the list again.
            Assert.Equal(0, f.ImageList1.Images.Count)
            f.Check画像.Checked = True
            Assert.Equal(2, f.ImageList1.Images.Count)
            ' Every row gets an image index once icons are on.
            Assert.True(f.ListView1.Items.Cast(Of ListViewItem)().All(Function(i) i.ImageIndex >= 0))
            f.Check画像.Checked = False
            Assert.Equal(0, f.ImageList1.Images.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SelectAll_TicksAllThenNone()
        Dim a = Folder("a", "x.txt", "y.doc")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            ' The first click ticks every row and colours it red; the second click clears every
            ' tick.
            f.Button選択.PerformClick()
            Assert.Equal(2, f.ListView1.CheckedItems.Count)
            Assert.Equal(Color.Red, f.ListView1.Items(0).ForeColor)
            f.Button選択.PerformClick()
            Assert.Equal(0, f.ListView1.CheckedItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Rename_Refresh_Delete()
        Dim a = Folder("a", "old.txt")
        Using d As New Dialogs(), input As New InputAnswer("new.txt")
            Dim f = OpenWorks("A;" & a)
            ' Nothing is selected yet, so the rename stops at the message instead of asking for a
            ' name.
            f.Buttonリネーム.PerformClick()
            Assert.True(d.Saw("ファイルが選択されていません"))
            ClickRow(f.ListView1, "old.txt")
            ' InputAnswer supplies "new.txt" as the answer to the name prompt.
            f.Buttonリネーム.PerformClick()
            Assert.True(File.Exists(Path.Combine(a, "new.txt")))
            Assert.Equal({"new.txt"}, Names(f.ListView1))

            ' other.txt is written outside the form, so it only appears in the list after the
            ' refresh.
            File.WriteAllText(Path.Combine(a, "other.txt"), "")
            f.Buttonリフレッシュ.PerformClick()
            Assert.Equal({"new.txt", "other.txt"}, Names(f.ListView1))

            ClickRow(f.ListView1, "new.txt")
            ' The confirmation is answered No first, which keeps the file; only the Yes that
            ' follows deletes it.
            d.Answer(DialogResult.No)
            f.Button削除.PerformClick()
            Assert.True(File.Exists(Path.Combine(a, "new.txt")))
            d.Answer(DialogResult.Yes)
            f.Button削除.PerformClick()
            Assert.False(File.Exists(Path.Combine(a, "new.txt")))
            Assert.Equal({"other.txt"}, Names(f.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub Delete_WithAnotherRowTicked_DeletesTheSelectedFile()
        Dim a = Folder("a", "x.txt", "y.doc", "z.xls")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            ' x.txt is clicked first, y.doc is then ticked, and z.xls is clicked last. Only the
            ' last selection decides which file is deleted.
            ClickRow(f.ListView1, "x.txt")
            f.ListView1.Items(1).Checked = True
            ClickRow(f.ListView1, "z.xls")
            d.Answer(DialogResult.Yes)
            f.Button削除.PerformClick()
            ' x.txt survives because the click on z.xls cleared its selection, and the ticked
            ' y.doc is not touched either.
            Assert.True(File.Exists(Path.Combine(a, "x.txt")))
            Assert.False(File.Exists(Path.Combine(a, "z.xls")))
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClick_HandsThePlainFileToTheOpener_InEitherPane()
        ' The name has a space, an apostrophe and non-ASCII characters, to check that the full
        ' path reaches the opener unchanged.
        Dim a = Folder("a", "作業 報告's.txt", "x.txt"), b = Folder("b", "y.doc")
        Using d As New Dialogs(), errs As New Errors(), opener As New Opener()
            Dim f = OpenWorks("A;" & a)
            ClickRow(f.ListView1, "作業 報告's.txt")
            Raise(f.ListView1, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({Path.Combine(a, "作業 報告's.txt")}, opener.Opened())
            ' Opening a file clears the selection in that pane.
            Assert.Empty(f.ListView1.SelectedItems)
            f.Button表示追加.PerformClick()
            f.DirListBox2.Path = b
            ClickRow(f.ListView2, "y.doc")
            Raise(f.ListView2, "OnDoubleClick", EventArgs.Empty)
            ' The opener's record grows across both panes, so after the lower pane it holds both
            ' paths in the order they were opened.
            Assert.Equal({Path.Combine(a, "作業 報告's.txt"), Path.Combine(b, "y.doc")}, opener.Opened(2))
            Assert.Empty(f.ListView2.SelectedItems)
            ' With a row ticked, the clicked row is the one that opens.
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "作業 報告's.txt").Checked = True
            ClickRow(f.ListView1, "x.txt")
            Raise(f.ListView1, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(Path.Combine(a, "x.txt"), opener.Opened(3).Last())
            Dialogs.Pump()
            Assert.False(f.IsDisposed)
            ' Opening files leaves the form open and raises no prompt about keeping the settings.
            Assert.False(d.Saw("今の設定を保持します"))
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub DropIn_CopiesNewFiles_AsksOnAClash()
        Dim src = Folder("src", "new.txt", "same.txt")
        Dim a = Folder("a", "same.txt")
        ' The source same.txt now differs from a's same.txt, so the later reads show which copy
        ' ended up in a.
        File.WriteAllText(Path.Combine(src, "same.txt"), "from src")
        ' The clash prompt of the first drop takes this Cancel. new.txt is still copied, and a's
        ' same.txt is left as it was.
        Using d As New Dialogs(DialogResult.Cancel)
            Dim f = OpenWorks("A;" & a)
            ' the host hands dropped files over as "/" paths
            Drop(f.ListView1, Path.Combine(src, "new.txt"), Path.Combine(src, "same.txt"))
            Assert.True(d.Saw("同名のファイルがあります"))
            Assert.Equal("new.txt", File.ReadAllText(Path.Combine(a, "new.txt")))
            Assert.Equal("same.txt", File.ReadAllText(Path.Combine(a, "same.txt")))
            Assert.Equal({"new.txt", "same.txt"}, Names(f.ListView1))

            d.Answer(DialogResult.No)           '上書き複写
            Drop(f.ListView1, Path.Combine(src, "same.txt"))
            ' After the No answer, a's same.txt holds the source's text.
            Assert.Equal("from src", File.ReadAllText(Path.Combine(a, "same.txt")))

            ' the lower pane: a file dragged from the upper pane ("folder\name") is copied into its folder
            Dim b = Folder("b")
            f.Button表示追加.PerformClick()
            f.DirListBox2.Path = b
            Drop(f.ListView2, DRIVE_PATH & "\new.txt")
            Assert.True(File.Exists(Path.Combine(b, "new.txt")))
            Assert.Equal({"new.txt"}, Names(f.ListView2))
        End Using
    End Sub

    <Fact>
    Public Sub DropIn_AFolderWithAFile_CopiesTheFile()
        Dim src = Folder("src", "new.txt")
        Dim a = Folder("a")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            ' A folder is dropped together with a file. Only the file is copied; the folder's
            ' in-sub.txt is not listed in a.
            Drop(f.ListView1, Folder("src/sub", "in-sub.txt"), Path.Combine(src, "new.txt"))
            Assert.Equal({"new.txt"}, Names(f.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub DragOut_OffersTheTickedFiles_AfterALeftPress()
        Dim a = Folder("a", "x.txt", "y.doc", "z.xls")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            ' Items 0 and 2 are x.txt and z.xls, the two files the drag below must offer.
            f.ListView1.Items(0).Checked = True
            f.ListView1.Items(2).Checked = True
            ' a right press starts no drag
            Raise(f.ListView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 20, 20, 0))
            Raise(f.ListView1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 80, 80, 0))
            ' The ticks are still there after the right press, so no drag took place.
            Assert.Equal(2, f.ListView1.CheckedItems.Count)
            ' a left press and a move out of the drag box drag the ticked files; their ticks go afterwards
            EscapeNext(f.ListView1)
            Raise(f.ListView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
            Raise(f.ListView1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 80, 80, 0))
            Assert.Equal({a & "\x.txt", a & "\z.xls"}, Offered())
            Assert.Equal(0, f.ListView1.CheckedItems.Count)
            ' the lower pane alike
            f.Button表示追加.PerformClick()
            f.Button同画面.PerformClick()
            ' The lower pane shows folder a after Button同画面, so item 1 is y.doc.
            f.ListView2.Items(1).Checked = True
            EscapeNext(f.ListView2)
            Raise(f.ListView2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
            Raise(f.ListView2, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 80, 80, 0))
            Assert.Equal({a & "\y.doc"}, Offered())
            Assert.Equal(0, f.ListView2.CheckedItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Dividers_DragWithTheLeftButton()
        Dim a = Folder("a", "x.txt")
        Using d As New Dialogs(), button As New HeldButton()
            Dim f = OpenWorks("A;" & a)
            f.Button表示追加.PerformClick()
            ' the upright divider between the folder list and the file list
            Dim x = f.DirListBox1.Right + 3, y = 150
            Raise(f, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
            ' The held button is set before the press and move events and released before the up
            ' event. The form's handlers see the left button down only between those points.
            button.Press()
            Raise(f, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
            Raise(f, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x + 40, y, 0))
            button.Release()
            Raise(f, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x + 40, y, 0))
            Assert.Equal(217, f.DirListBox1.Width)
            Assert.Equal(231, f.ListView1.Left)
            Assert.Equal(231, f.ListView2.Left)
            ' the level divider between the two panes
            x = 100 : y = f.ListView1.Bottom + 5
            Dim lower = f.ListView2.Height
            Raise(f, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
            button.Press()
            Raise(f, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
            Raise(f, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x, y + 20, 0))
            button.Release()
            Raise(f, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x, y + 20, 0))
            ' Dragging the level divider 20 pixels down shrinks the lower pane by exactly 20.
            Assert.Equal(lower - 20, f.ListView2.Height)
        End Using
    End Sub

    <Fact>
    Public Sub StayOnTop_And_ResetTheLayout()
        Dim a = Folder("a", "x.txt")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            f.Check表示前後.Checked = True
            ' TopMost follows Check表示前後 both on and off.
            Assert.True(f.TopMost)
            f.Check表示前後.Checked = False
            Assert.False(f.TopMost)
            f.Width = 700
            f.Height = 600
            d.Answer(DialogResult.Yes)
            ' With Yes, the reset brings the form back to 520 by 427 and ListView1 back to 305
            ' wide, whatever size it had before.
            f.Buttonフォーム.PerformClick()
            Assert.Equal(New Size(520, 427), f.Size)
            Assert.Equal(305, f.ListView1.Width)
        End Using
    End Sub

    <Fact>
    Public Sub ProjectList_RenameDeleteBack_KeptOnYes_WithTheLayout()
        Dim a = Folder("a", "x.txt"), b = Folder("b", "y.txt"), c = Folder("c", "z.txt")
        Using d As New Dialogs(), input As New InputAnswer("B改")
            ' There are three projects: B (index 1) is renamed to B改 through InputAnswer, and A
            ' (index 0) is deleted with Yes.
            Dim f = OpenWorks("A;" & a, "B;" & b, "C;" & c)
            f.Button物件編集.PerformClick()
            Assert.True(f.GroupBox物件削除.Visible)
            Assert.Equal({"A", "B", "C"}, f.ListBox物件削除.Items.Cast(Of String)().ToArray())
            f.ListBox物件削除.SelectedIndex = 1
            f.Button物件名変更.PerformClick()
            Assert.Equal({"A", "B改", "C"}, f.ListBox物件削除.Items.Cast(Of String)().ToArray())
            f.ListBox物件削除.SelectedIndex = 0
            d.Answer(DialogResult.Yes)
            f.Button物件削除.PerformClick()
            Assert.Equal({"B改", "C"}, f.ListBox物件削除.Items.Cast(Of String)().ToArray())
            f.Button物件戻る.PerformClick()
            Assert.False(f.GroupBox物件削除.Visible)
            ' After going back, the combo holds only B改 and C, and shows b because A is gone.
            Assert.Equal({"B改", "C"}, f.ComboBox1.Items.Cast(Of String)().ToArray())
            Assert.Equal(b, f.DirListBox1.Path)

            f.Button表示追加.PerformClick()
            f.Radio日付.Checked = True
            d.Answer(DialogResult.Yes)          '今の設定を保持します
            f.Button終了.PerformClick()
            Dialogs.Pump()
            Assert.True(f.IsDisposed)
            ' The saved file starts B改, C, then ";" for the first empty slot, in the list's new
            ' order.
            Assert.Equal({"B改;" & b, "C;" & c, ";"}, File.ReadAllLines(Path.Combine(Kihon, "仕事記録.dat")).Take(3).ToArray())

            ' the menu saves the settings on its close; the next start opens with them
            WellaRa.My.MyProject.Forms.M_Menu.Close()
            Dialogs.Pump()
            Dim m = Start()
            m.Buttonワークス.PerformClick()
            Dialogs.Pump(20)
            f = WellaRa.My.MyProject.Forms.DATAlink
            Assert.True(f.ListView2.Visible)
            Assert.True(f.Radio日付.Checked)
            Assert.Equal("B改", f.ComboBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ProjectList_RenameToBlanks_KeepsTheName()
        Dim a = Folder("a", "x.txt"), b = Folder("b", "y.txt"), c = Folder("c", "z.txt")
        ' The answer is only spaces, so the rename is refused with a message and B keeps its name.
        Using d As New Dialogs(), input As New InputAnswer("   ")
            Dim f = OpenWorks("A;" & a, "B;" & b, "C;" & c)
            f.Button物件編集.PerformClick()
            f.ListBox物件削除.SelectedIndex = 1
            f.Button物件名変更.PerformClick()
            Assert.True(d.Saw("物件名は、変更されません"))
            Assert.Equal({"A", "B", "C"}, f.ListBox物件削除.Items.Cast(Of String)().ToArray())
        End Using
    End Sub

    <Theory>
    <InlineData("ButtonＤＡＴＡ", "DBnomoto")>
    <InlineData("Button検索", "DBkensaku")>
    Public Sub Button_GoesToItsForm(button As String, form As String)
        Dim a = Folder("a", "x.txt")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            ' Controls.Find with True also searches nested containers. Indexing (0) throws if no
            ' control has that name.
            CType(f.Controls.Find(button, True)(0), Button).PerformClick()
            Dialogs.Pump(20)
            Assert.True(f.IsDisposed)
            ' Each button closes DATAlink and leaves its named form visible, with no prompt about
            ' keeping the settings.
            Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(x) x.Name = form AndAlso x.Visible)
            Assert.False(d.Saw("今の設定を保持します"))
        End Using
    End Sub

    <Fact>
    Public Sub SLM_StartsZSLMnet_OrSaysItIsMissing()
        Dim a = Folder("a", "x.txt")
        Dim exe = Path.Combine(Application.StartupPath, "ZSLMnet.exe")
        Dim started = Path.Combine(Jobs, "ZSLMnet.started")
        Using d As New Dialogs()
            Dim f = OpenWorks("A;" & a)
            ' The program is deleted first, so the first click must report it missing.
            File.Delete(exe)
            f.ButtonＳＬＭ.PerformClick()
            Assert.True(d.Saw("ＳＬＭ（ZSLMnet.exe）が"))
            ' a stand-in program in the program folder that notes its start
            StandIn("ZSLMnet.exe", started)
            Try
                f.ButtonＳＬＭ.PerformClick()
                ' The launch runs apart from the test, so the loop waits up to 50 Pump calls for
                ' the marker file before the assertion.
                For i = 1 To 50
                    If File.Exists(started) Then Exit For
                    Dialogs.Pump()
                Next
                Assert.True(File.Exists(started))
            Finally
                ' The program is deleted in Finally, so later tests find it missing even when this
                ' one fails.
                File.Delete(exe)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Link_FromARecord_OpensOnItsFolder_AndSetWritesTheShownFolder()
        Dim a = Folder("a", "x.txt"), b = Folder("b", "y.txt")
        Using d As New Dialogs(), errs As New Errors()
            Dim f = OpenWorks("A;" & a)
            f.ButtonＤＡＴＡ.PerformClick()
            Dialogs.Pump(20)
            Dim n = WellaRa.My.MyProject.Forms.DBnomoto
            ' Yes answers DBnomoto's prompt before a record is added, so the name and link fields
            ' below can be filled in.
            d.Answer(DialogResult.Yes)          'DATAを追加する準備をします
            n.Button追加.PerformClick()
            Dialogs.Pump()
            n.Text工事名称.Text = "Job"
            n.Textリンク１.Text = a
            ' Buttonリンク１ opens DATAlink on the link's folder, titled with the record's name, and
            ' disables DBnomoto while it is open.
            n.Buttonリンク１.PerformClick()
            Dialogs.Pump(20)
            f = WellaRa.My.MyProject.Forms.DATAlink
            Assert.Equal("Job", f.ComboBox1.Text)
            Assert.Equal(a, f.DirListBox1.Path)
            Assert.Equal({"x.txt"}, Names(f.ListView1))
            Assert.True(f.Button設定.Enabled)
            Assert.False(n.Enabled)

            ' Only the folder list is changed. Button設定 with Yes then writes the shown folder b
            ' into Textリンク１, closes DATAlink and enables DBnomoto again.
            f.DirListBox1.Path = b
            d.Answer(DialogResult.Yes)          'ＤＡＴＡリンクを編集します
            f.Button設定.PerformClick()
            Dialogs.Pump()
            Assert.True(f.IsDisposed)
            Assert.Equal(b, n.Textリンク１.Text)
            Assert.True(n.Enabled)
            Assert.Empty(errs.Seen)
        End Using
    End Sub
End Class

''' <summary>
''' Mono's drag loop (X11) follows the real pointer, which a test has none of: EscapeNext queues the Escape key
''' that ends the next drag as a cancel; Offered gives the files that the last drag offered.
''' </summary>
Friend Module DragLoop
    ''' <summary>
    ''' The flags cover every kind of member, because the fields and methods reached below are not
    ''' public.
    ''' </summary>
    Private ReadOnly Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    ''' <summary>
    ''' Swf is the assembly of Form, where the internal drag types are looked up by name.
    ''' </summary>
    Private ReadOnly Swf As Assembly = GetType(Form).Assembly

    Friend Sub EscapeNext(source As Control)
        Dim msg = [Enum].ToObject(Swf.GetType("System.Windows.Forms.Msg"), &H100)     'WM_KEYDOWN
        ' The parameter types pick the PostMessage overload taking (IntPtr, Msg, IntPtr, IntPtr).
        ' The method is static, so Invoke gets Nothing as its target, and &H1B is the Escape
        ' virtual key.
        Swf.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", Any, Nothing,
            {GetType(IntPtr), msg.GetType(), GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke(Nothing, {source.Handle, msg, New IntPtr(&H1B), IntPtr.Zero})
    End Sub

    Friend Function Offered() As String()
        ' Dnd is static and Nothing until a drag has set it up; Offered then returns Nothing.
        Dim dnd = Swf.GetType("System.Windows.Forms.XplatUIX11").GetField("Dnd", Any).GetValue(Nothing)
        If dnd Is Nothing Then Return Nothing
        Dim dragData = dnd.GetType().GetField("drag_data", Any).GetValue(dnd)
        Dim data = CType(dragData.GetType().GetField("Data", Any).GetValue(dragData), IDataObject)
        ' The FileDrop format gives the full paths as a string array, or Nothing when the drag
        ' held no data.
        Return If(data Is Nothing, Nothing, CType(data.GetData(DataFormats.FileDrop), String()))
    End Function
End Module

''' <summary>Holds the left mouse button down as Mono's X11 driver records it (Control.MouseButtons), for a drag without a pointer.</summary>
Friend Class HeldButton
    Implements IDisposable

    ''' <summary>
    ''' MouseState is static and not public, so one FieldInfo serves Press, Release and Dispose.
    ''' </summary>
    Private Shared ReadOnly State As FieldInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("MouseState", BindingFlags.Static Or BindingFlags.NonPublic)

    Friend Sub Press()
        State.SetValue(Nothing, MouseButtons.Left)
    End Sub

    Friend Sub Release()
        State.SetValue(Nothing, MouseButtons.None)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose releases the button, so a failed test cannot leave the left button recorded as
        ' held for the next test.
        Release()
    End Sub
End Class
