Imports System.IO
Imports Xunit
Imports ZSLMnet

' SLMlinks as the program shows it (My.Application makes it the main form): created, shown, its
' buttons clicked and its list's events raised as the user's mouse raises them, its message boxes
' answered. The program keeps ＳＬＭ環境設定.dat and フォルダ記録.dat in $HOME/CalbenoDB3; each test
' writes the ones it needs. The PC is unregistered throughout.
Public Class SLMlinksTests

    ''' <summary>
    ''' The folder the program keeps its two files in, built from HOME once for the whole class.
    ''' </summary>
    Private Shared ReadOnly DataDir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "CalbenoDB3")
    Private Shared ReadOnly FolderFile As String = Path.Combine(DataDir, "フォルダ記録.dat")
    Private Shared ReadOnly SettingsFile As String = Path.Combine(DataDir, "ＳＬＭ環境設定.dat")

    ''' <summary>A fresh folder with three files whose name order and date order differ.</summary>
    Private Shared Function NewFolder() As String
        ' A Guid in "N" format, 32 hex digits, gives each call its own empty folder under temp.
        Dim d As String = Path.Combine(Path.GetTempPath(), "zslm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        ' Name order is a, b, c while date order is b, c, a, so sorting by name and by date give
        ' different lists; each file holds its own name as text, which the drop test reads back.
        For Each f In {("b_old.txt", #1/5/2024 9:30:00 AM#), ("a_new.txt", #6/1/2025 2:00:00 PM#), ("c_mid.csv", #11/11/2024 8:05:00 AM#)}
            File.WriteAllText(Path.Combine(d, f.Item1), f.Item1)
            File.SetLastWriteTime(Path.Combine(d, f.Item1), f.Item2)
        Next
        Return d
    End Function

    ''' <summary>Writes the shortcut file as the program does: ten "name;folder" lines.</summary>
    Private Shared Sub SaveShortcuts(ParamArray rows() As String)
        Directory.CreateDirectory(DataDir)
        ' With the settings file gone, the form starts with its default sort, name ascending, as
        ' the expected lists show.
        File.Delete(SettingsFile)
        Dim lines As New List(Of String)(rows)
        ' Padded with ";" lines (an empty name and folder) up to ten; SaveShortcuts() with no rows
        ' writes ten such lines.
        Do While lines.Count < 10
            lines.Add(";")
        Loop
        File.WriteAllLines(FolderFile, lines)
    End Sub

    Private Shared Sub FirstRun()
        Directory.CreateDirectory(DataDir)
        ' Neither file exists, as on a first run, so the close test can show that closing writes
        ' them.
        File.Delete(SettingsFile)
        File.Delete(FolderFile)
    End Sub

    Private Shared Function Start(d As Dialogs) As SLMlinks
        Dim f As New SLMlinks()
        f.Show()
        ' Pumped after Show so Load runs and the trial notice it raises is answered before the
        ' test goes on.
        Dialogs.Pump()
        Return f
    End Function

    Private Shared Function Names(f As SLMlinks) As String()
        Return f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>Selects one row of the list and clicks it.</summary>
    Private Shared Sub ClickRow(f As SLMlinks, name As String)
        For Each i As ListViewItem In f.ListView1.Items
            i.Selected = (i.Text = name)
        Next
        ' Setting Selected does not raise Click, so OnClick is raised on the list, as a mouse
        ' click would raise it.
        Raise(f.ListView1, "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Start_ShowsTheTrialNotice_AndListsTheSavedShortcut()
        Dim work = NewFolder()
        SaveShortcuts("Work;" & work, "Other;" & NewFolder())
        Using d As New Dialogs()
            Dim f = Start(d)
            ' On this unregistered PC the trial notice appears at start.
            Assert.True(d.Saw("体験版です"))
            Assert.Contains("Ver 1.02b", f.Text)
            Assert.Equal("Work", f.Radio1.Text)
            Assert.Equal("Other", f.Radio2.Text)
            Assert.True(f.Radio1.Checked)
            Assert.Equal(work, f.Textフォルダ名.Text)
            Assert.Equal({"a_new.txt", "b_old.txt", "c_mid.csv"}, Names(f))
            ' Dates are shown as year/month/day with a 24-hour clock: the file written at 2 PM
            ' reads 14:00:00.
            Assert.Equal("2025/06/01 14:00:00", f.ListView1.Items(0).SubItems(1).Text)
            Assert.Equal("2024/01/05 09:30:00", f.ListView1.Items(1).SubItems(1).Text)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Start_ReadsAFolderFileOfFewerThanTenLines()
        Dim work = NewFolder()
        ' Called with no rows only to create the folder and delete the settings file; the folder
        ' file is then replaced by a single line.
        SaveShortcuts()
        File.WriteAllLines(FolderFile, {"Work;" & work})
        Using d As New Dialogs()
            Dim f = Start(d)
            Assert.Equal("Work", f.Radio1.Text)
            ' With no second line, the second shortcut's text is empty.
            Assert.Equal("", f.Radio2.Text)
            Assert.Equal({"a_new.txt", "b_old.txt", "c_mid.csv"}, Names(f))
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub List_SortsByNameOrDate_AscendingOrDescending()
        SaveShortcuts("Work;" & NewFolder())
        Using d As New Dialogs()
            Dim f = Start(d)
            ' By date, ascending: b_old, c_mid, a_new.
            f.Radio日付.PerformClick()
            Assert.Equal({"b_old.txt", "c_mid.csv", "a_new.txt"}, Names(f))
            ' Descending reverses the date order.
            f.Radio降順.PerformClick()
            Assert.Equal({"a_new.txt", "c_mid.csv", "b_old.txt"}, Names(f))
            Assert.Equal("2024/01/05 09:30:00", f.ListView1.Items(2).SubItems(1).Text)
            ' The direction stays descending when the sort goes back to name: c, b, a.
            f.Radio名前.PerformClick()
            Assert.Equal({"c_mid.csv", "b_old.txt", "a_new.txt"}, Names(f))
            Assert.Equal("2024/11/11 08:05:00", f.ListView1.Items(0).SubItems(1).Text)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ChooseShortcut_ListsItsFolder_OrShowsTheDriveWhenTheFolderIsGone()
        Dim other = NewFolder()
        File.Delete(Path.Combine(other, "c_mid.csv"))
        ' Three shortcuts, the third naming a folder that does not exist.
        SaveShortcuts("Work;" & NewFolder(), "Other;" & other, "Gone;" & other & "-missing")
        Using d As New Dialogs()
            Dim f = Start(d)
            f.Radio2.PerformClick()
            Assert.Equal(other, f.Textフォルダ名.Text)
            Assert.Equal({"a_new.txt", "b_old.txt"}, Names(f))
            f.Radio3.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("指定されたフォルダが、見つかりませんでした。"))
            ' For a missing folder the form reports it and falls back to "/", the root on this
            ' system.
            Assert.Equal("/", f.Textフォルダ名.Text)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub EditShortcut_FirstPressOpensTheFolderLists_SecondPressSavesTheRow()
        Dim other = NewFolder()
        File.Delete(Path.Combine(other, "a_new.txt"))
        SaveShortcuts("Work;" & NewFolder())
        Using d As New Dialogs()
            Dim f = Start(d)
            d.Answer(DialogResult.No)
            ' Button12 edits the second shortcut and asks before it starts.
            f.Button12.PerformClick()            ' answered No: nothing changes
            Dialogs.Pump()
            Assert.False(f.DirListBox1.Visible)
            d.Answer(DialogResult.Yes)
            f.Button12.PerformClick()
            Dialogs.Pump()
            Assert.True(f.DriveListBox1.Visible And f.DirListBox1.Visible And f.Label1.Visible)
            Assert.False(f.Textフォルダ名.ReadOnly)
            ' While editing, the shortcut buttons and Button11 are disabled; only Button12 stays
            ' on, to finish the edit.
            Assert.False(f.Radio1.Enabled Or f.Button11.Enabled)
            Assert.True(f.Button12.Enabled)
            ' The list shows the picked folder's files while the edit is still open.
            f.DirListBox1.Path = other           ' the folder the user picks
            Assert.Equal({"b_old.txt", "c_mid.csv"}, Names(f))
            ' During the edit the box takes the shortcut's name; after saving it shows the folder
            ' again.
            f.Textフォルダ名.Text = "作業"
            ' The second press saves the row: the lists hide, the name goes onto Radio2 and that
            ' shortcut is checked.
            f.Button12.PerformClick()
            Assert.False(f.DirListBox1.Visible Or f.Label1.Visible)
            Assert.True(f.Radio1.Enabled)
            Assert.Equal("作業", f.Radio2.Text)
            Assert.True(f.Radio2.Checked)
            Assert.Equal(other, f.Textフォルダ名.Text)
            ' Switching away and back lists the saved folder again.
            f.Radio1.PerformClick()
            f.Radio2.PerformClick()
            Assert.Equal({"b_old.txt", "c_mid.csv"}, Names(f))
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Close_IsRefusedWhileEditing_WritesBothFiles_AndTheShortcutsComeBack()
        FirstRun()
        Dim work = NewFolder()
        Using d As New Dialogs()
            Dim f = Start(d)
            Assert.True(d.Saw("体験版です"))
            d.Answer(DialogResult.Yes)
            ' Button11 edits the first shortcut; Yes opens the folder lists.
            f.Button11.PerformClick()
            Dialogs.Pump()
            f.DirListBox1.Path = work
            f.Textフォルダ名.Text = "作業"
            f.Button終了.PerformClick()          ' refused while the shortcut is edited
            Dialogs.Pump()
            ' The form stays and no folder file exists yet, so nothing is written until the edit
            ' ends.
            Assert.False(f.IsDisposed)
            Assert.False(File.Exists(FolderFile))
            ' The second press of Button11 saves the row; date and descending are then set so the
            ' restart can show they were kept.
            f.Button11.PerformClick()
            f.Radio日付.PerformClick()
            f.Radio降順.PerformClick()
            f.Button終了.PerformClick()
            Dialogs.Pump()
            Assert.True(f.IsDisposed)
            Assert.True(File.Exists(SettingsFile))
            ' Ten lines, though only one shortcut was set.
            Assert.Equal(10, File.ReadAllLines(FolderFile).Length)

            ' A new form reads both files back: the shortcut name, the checked shortcut and the
            ' sort choices.
            f = Start(d)
            Assert.Equal("作業", f.Radio1.Text)
            Assert.True(f.Radio1.Checked)
            Assert.True(f.Radio日付.Checked And f.Radio降順.Checked)
            ' Date descending: a_new, c_mid, b_old.
            Assert.Equal({"a_new.txt", "c_mid.csv", "b_old.txt"}, Names(f))
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub RenameAndDelete_ActOnTheClickedFile()
        Dim work = NewFolder()
        SaveShortcuts("Work;" & work)
        Using d As New Dialogs()
            Dim f = Start(d)
            f.Buttonリネーム.PerformClick()
            Dialogs.Pump()
            ' Without a clicked row, rename only reports that no file is selected.
            Assert.True(d.Saw("ファイルが選択されていません。"))

            ClickRow(f, "b_old.txt")
            ' InputAnswer supplies renamed.txt to the input box, and its prompt is checked while
            ' it is in use.
            Using i As New InputAnswer("renamed.txt")
                f.Buttonリネーム.PerformClick()
                Dialogs.Pump()
                Assert.Equal("変更するファイル名を入力してください。", i.Prompt)
            End Using
            Assert.True(d.Saw("ファイル名を変更しました。"))
            Assert.True(File.Exists(Path.Combine(work, "renamed.txt")))
            Assert.False(File.Exists(Path.Combine(work, "b_old.txt")))
            ' The list is rebuilt by name: renamed.txt sorts after c_mid.csv.
            Assert.Equal({"a_new.txt", "c_mid.csv", "renamed.txt"}, Names(f))

            ClickRow(f, "c_mid.csv")
            ' No keeps the file; Yes deletes it and the list loses its row.
            d.Answer(DialogResult.No)
            f.Button削除.PerformClick()
            Dialogs.Pump()
            Assert.True(File.Exists(Path.Combine(work, "c_mid.csv")))
            d.Answer(DialogResult.Yes)
            f.Button削除.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("ファイルを削除しました。"))
            Assert.False(File.Exists(Path.Combine(work, "c_mid.csv")))
            Assert.Equal({"a_new.txt", "renamed.txt"}, Names(f))
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Rename_KeepingTheSuggestedName_EndsWithAMessage()
        Dim work = NewFolder()
        SaveShortcuts("Work;" & work)
        Using d As New Dialogs()
            Dim f = Start(d)
            ClickRow(f, "b_old.txt")
            ' Answering with the name the file already has leaves it unchanged and ends with the
            ' failure message, not the success one.
            Using i As New InputAnswer("b_old.txt")
                f.Buttonリネーム.PerformClick()
                Dialogs.Pump()
            End Using
            Assert.True(d.Saw("ファイル名を変更できませんでした。"))
            Assert.False(d.Saw("ファイル名を変更しました。"))
            Assert.True(File.Exists(Path.Combine(work, "b_old.txt")))
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Drop_CopiesNewFiles_AndAsksBeforeReplacingOne()
        Dim work = NewFolder()
        Dim src = Path.Combine(Path.GetTempPath(), "zslm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(src)
        File.WriteAllText(Path.Combine(src, "new.txt"), "new")
        File.WriteAllText(Path.Combine(src, "a_new.txt"), "dropped")
        SaveShortcuts("Work;" & work)
        Using d As New Dialogs()
            Dim f = Start(d)
            ' A file from another folder with a new name is copied in without a question and
            ' listed.
            Drop(f.ListView1, Path.Combine(src, "new.txt"))
            Assert.Equal("new", File.ReadAllText(Path.Combine(work, "new.txt")))
            Assert.Contains("new.txt", Names(f))

            ' A file of the same name brings a question first; Cancel leaves the listed file with
            ' its own text.
            d.Answer(DialogResult.Cancel)
            Drop(f.ListView1, Path.Combine(src, "a_new.txt"))
            Assert.True(d.Saw("同名のファイルがあります。"))
            Assert.Equal("a_new.txt", File.ReadAllText(Path.Combine(work, "a_new.txt")))
            d.Answer(DialogResult.No)          ' いいえ: overwrite
            Drop(f.ListView1, Path.Combine(src, "a_new.txt"))
            Assert.Equal("dropped", File.ReadAllText(Path.Combine(work, "a_new.txt")))

            ' The count of messages is taken so the next drop can be shown to raise none.
            Dim seen = d.Shown.Count
            Drop(f.ListView1, Path.Combine(work, "c_mid.csv"))   ' from the listed folder itself: ignored
            Assert.Equal(seen, d.Shown.Count)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ListButtons_TickAllInRed_KeepOnTop_ShowIcons_AndResetTheLayout()
        SaveShortcuts("Work;" & NewFolder())
        Using d As New Dialogs()
            Dim f = Start(d)
            f.Button選択.PerformClick()
            ' Button選択 ticks all three rows and paints them red; pressed again it clears the ticks
            ' and the colour.
            Assert.Equal(3, f.ListView1.CheckedItems.Count)
            Assert.True(f.ListView1.Items.Cast(Of ListViewItem)().All(Function(i) i.ForeColor = Color.Red))
            f.Button選択.PerformClick()
            Assert.Equal(0, f.ListView1.CheckedItems.Count)
            ' Compared by ToArgb because Color equality also compares whether a colour is a named
            ' system colour, so an equal colour built another way would not match.
            Assert.Equal(SystemColors.WindowText.ToArgb(), f.ListView1.Items(0).ForeColor.ToArgb())

            ' The check boxes are driven through OnClick, as a user's click drives them; each
            ' click toggles TopMost.
            Raise(f.Check表示前後, "OnClick", EventArgs.Empty)
            Assert.True(f.TopMost)
            Raise(f.Check表示前後, "OnClick", EventArgs.Empty)
            Assert.False(f.TopMost)

            Raise(f.Check画像, "OnClick", EventArgs.Empty)
            ' One image per extension in the folder, and every row gets an index into them.
            Assert.Equal(2, f.ImageList1.Images.Count)      ' .txt and .csv
            Assert.True(f.ListView1.Items.Cast(Of ListViewItem)().All(Function(i) i.ImageIndex >= 0))

            ' The sizes are changed first, so the reset can be seen to put them back.
            f.Width = 700 : f.ListView1.Width = 400
            d.Answer(DialogResult.Yes)
            f.Buttonフォーム.PerformClick()
            Dialogs.Pump()
            ' Yes to the reset question brings the form to 520 by 427 and the list to 305 wide.
            Assert.Equal(New Size(520, 427), f.Size)
            Assert.Equal(305, f.ListView1.Width)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub OpenAndDragOut_StayLockedOnAnUnregisteredPC()
        SaveShortcuts("Work;" & NewFolder())
        Using d As New Dialogs(), opener As New Opener()
            Dim f = Start(d)
            ClickRow(f, "a_new.txt")
            ' a_new.txt is selected and the third row ticked, so the test can see whether opening
            ' or dragging cleared them.
            f.ListView1.Items(2).Checked = True
            Raise(f.ListView1, "OnDoubleClick", EventArgs.Empty)
            ' Mouse down at 20,20 and a move to 80,80 with the left button held, 60 pixels each
            ' way, far enough to count as a drag.
            Raise(f.ListView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
            Raise(f.ListView1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 80, 80, 0))
            ' Opening and dragging out both end by clearing selection and ticks; locked, both stay.
            Assert.True(f.ListView1.Items(0).Selected)
            Assert.True(f.ListView1.Items(2).Checked)
            Assert.Empty(opener.Opened())
            f.Dispose()
        End Using
    End Sub
End Class
