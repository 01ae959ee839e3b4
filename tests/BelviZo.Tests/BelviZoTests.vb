Imports Xunit

Public Class BelviZoTests

    <Fact>
    Public Sub Start_ReadsTheSettingsAndListsAndShowsTheProjects()
        ' Projects are given as 設計番号|工事名称 pairs and Shown returns rows in the same form, so the
        ' grid keeps the order they were prepared in.
        Prepare("2026-001|山田邸新築工事", "2026-002|佐藤ビル改修")
        ' An entry is written as 年月日|表題|記入者|メモ, the order in which the later tests read it back
        ' through the date, title, writer and memo fields.
        AddProjectDb("2026-002", "2026/12/01|打合せ|鈴木|初回打合せ")
        IO.File.WriteAllLines(IO.Path.Combine(Kihon, "記入者一覧.DAT"), {"鈴木", "田中"})
        IO.File.WriteAllLines(IO.Path.Combine(Kihon, "表題一覧.DAT"), {"打合せ"})
        Using d As New Dialogs()
            Dim f = Start()
            ' Saw checks a message already shown during Start, so the trial-version notice comes
            ' up without any click.
            Assert.True(d.Saw("体験版です"))
            Assert.Contains("Ver 1.02", f.Text)
            Assert.Equal({"2026-001|山田邸新築工事", "2026-002|佐藤ビル改修"}, Shown(f.DataGrid業務ＤＢ))
            ' No project remembered: the last one opens, with its newest entry in the editor.
            Assert.Equal("佐藤ビル改修", f.GroupBox3.Text)
            Assert.Equal("2026/12/01", f.Text年月日.Text)
            Assert.Equal("初回打合せ", f.Text日報.Text)
            Assert.Equal({"鈴木", "田中"}, f.Combo記入者.Items.Cast(Of String)())
            Assert.Equal({"打合せ"}, f.Combo表題.Items.Cast(Of String)())
            ' The list database's lock file holds this PC's host name on its first line.
            ' LocksOfAnotherPc fakes a foreign lock by writing another name there.
            Assert.Equal(Net.Dns.GetHostName(), IO.File.ReadAllLines(Lock("業務日報ＤＢ3"))(0))
            ' The open project gets a lock of its own, named DBG followed by its 設計番号.
            Assert.True(IO.File.Exists(Lock("DBG2026-002")))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithWellaRasHandOffFile_OpensThatProject()
        Prepare("2026-001|山田邸新築工事", "2026-002|佐藤ビル改修")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認")
        AddProjectDb("2026-002")
        ' The hand-off file names the project by number and name on two lines. Start opens
        ' 2026-001 instead of the last project and deletes the file.
        IO.File.WriteAllLines(HandOff, {"2026-001", "山田邸新築工事"})
        Using d As New Dialogs()
            Dim f = Start()
            Assert.Equal("山田邸新築工事", f.GroupBox3.Text)
            Assert.Equal("敷地確認", f.Text日報.Text)
            Assert.False(IO.File.Exists(HandOff))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Sort_TurnsTheProjectAndEntryListsAround()
        Prepare("2026-001|山田邸新築工事", "2026-002|佐藤ビル改修")
        ' The entries are stored out of date order (12/01, 12/03, 12/02), so the ascending list 一
        ' 二 三 shows the grid sorts by date and not by order of insertion.
        AddProjectDb("2026-002", "2026/12/01|打合せ|鈴木|一", "2026/12/03|検査|田中|三", "2026/12/02|連絡|鈴木|二")
        Using d As New Dialogs()
            Dim f = Start()
            ' The fifth cell of an entry row holds the メモ.
            Assert.Equal({"一", "二", "三"}, f.DataGrid日報.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(4).Value.ToString()))
            ' Both descending options are set before either list is checked. Afterwards the editor
            ' follows the first row of the reversed entry list, 三.
            f.Radio降順１.PerformClick()
            f.Radio降順２.PerformClick()
            Assert.Equal({"2026-002|佐藤ビル改修", "2026-001|山田邸新築工事"}, Shown(f.DataGrid業務ＤＢ))
            Assert.Equal({"三", "二", "一"}, f.DataGrid日報.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(4).Value.ToString()))
            Assert.Equal("三", f.Text日報.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Pick_AProjectAndAnEntry_LoadsThem()
        Prepare("2026-001|山田邸新築工事", "2026-002|佐藤ビル改修")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認", "2026/11/25|打合せ|田中|間取り")
        Using d As New Dialogs()
            Dim f = Start()
            ' Only 2026-001 has a database here, and the editor group stays disabled until that
            ' project's row is clicked.
            Assert.False(f.GroupBox3.Enabled)
            ClickRow(f.DataGrid業務ＤＢ, 0)
            Assert.Equal("山田邸新築工事", f.GroupBox3.Text)
            ' Picking a project loads its newest entry, 11/25 間取り, and not the first one stored.
            Assert.Equal("間取り", f.Text日報.Text)
            ' The row is found by its memo rather than by a fixed index, so the check does not
            ' depend on the sort order.
            ClickRow(f.DataGrid日報, f.DataGrid日報.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(4).Value.ToString() = "敷地確認").Index)
            Assert.Equal("2026/11/20", f.Text年月日.Text)
            Assert.Equal("現調", f.Combo表題.Text)
            Assert.Equal("鈴木", f.Combo記入者.Text)
            Assert.Equal("敷地確認", f.Text日報.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Pick_AProjectWithoutItsDatabase_CreatesItFromTheTemplateInTheStartFolder()
        Prepare("2026-001|山田邸新築工事", "2026-002|佐藤ビル改修")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認")
        ' The program's start folder is the test host's: the template goes there as the build puts it beside BelviZo.exe.
        Dim installed = IO.Path.Combine(Application.StartupPath, "業務日報3DF.mdb")
        Dim copied = Not IO.File.Exists(installed)
        ' The template is copied only when none is installed yet, and the Finally deletes only a
        ' copy this test made.
        If copied Then IO.File.Copy(Template("業務日報3DF.mdb"), installed)
        Try
            Using d As New Dialogs()
                Dim f = Start()
                ClickRow(f.DataGrid業務ＤＢ, 0)
                ' The Yes is queued before the click on row 1, the project without a database, and
                ' it accepts the offer to create one.
                d.Answer(DialogResult.Yes)
                ClickRow(f.DataGrid業務ＤＢ, 1)
                Assert.True(d.Saw("作成しますか"))
                ' The created database holds the 業務日報 table, with no rows.
                Assert.Empty(Query(ProjectDb("2026-002"), "SELECT * FROM 業務日報"))
                Assert.Equal(0, f.DataGrid日報.Rows.Count)
                Assert.True(IO.File.Exists(Lock("DBG2026-002")))
                f.Close()
            End Using
        Finally
            If copied Then IO.File.Delete(installed)
        End Try
    End Sub

    <Fact>
    Public Sub AddAndUpdate_StoreTheEntriesAndTheListShowsThemAfterARestart()
        Prepare("2026-001|山田邸新築工事")
        ' The first entry has the date 1900/01/01 and an empty memo. After the restart, picking it
        ' shows an empty 年月日 field.
        AddProjectDb("2026-001", "1900/01/01|連絡|鈴木|", "2026/11/20|現調|鈴木|敷地確認")
        Using d As New Dialogs()
            Dim f = Start()
            ' Each d.Answer comes before the click whose dialogs it replies to, one value per
            ' dialog in order.
            d.Answer(DialogResult.Yes)
            f.ButtonＤ追加.PerformClick()
            f.ButtonToday.PerformClick()
            Assert.Equal(Date.Today.ToString("yyyy/MM/dd"), f.Text年月日.Text)
            f.Combo表題.Text = "現場確認"
            f.Combo記入者.Text = "田中"
            f.Text日報.Text = "配筋検査"
            ' Yes confirms the write, and OK closes the message reporting it.
            d.Answer(DialogResult.Yes, DialogResult.OK)
            f.ButtonＤ更新.PerformClick()
            Assert.True(d.Saw("ＤＡＴＡを追加登録しました"))
            ' The next DATA更新 corrects the entry just added, not the one loaded before.
            f.Text日報.Text = "配筋検査 合格"
            d.Answer(DialogResult.Yes, DialogResult.OK)
            ' The expected rows below show that this second update rewrote ID 3 in place, with no
            ' ID 4 added and ID 2 unchanged.
            f.ButtonＤ更新.PerformClick()
            ' An entry without a date is refused and not stored.
            d.Answer(DialogResult.Yes)
            f.ButtonＤ追加.PerformClick()
            f.Combo表題.Text = "連絡"
            f.Combo記入者.Text = "鈴木"
            ' The add left 年月日 empty, so this update must be refused.
            f.ButtonＤ更新.PerformClick()
            Assert.True(d.Saw("年月日が書かれていません"))
            f.Close()
            ' There are only three IDs: the dateless entry left no row behind.
            Assert.Equal({"1|1900/01/01|連絡|鈴木|", "2|2026/11/20|現調|鈴木|敷地確認",
                          "3|" & Date.Today.ToString("yyyy/MM/dd") & "|現場確認|田中|配筋検査 合格"},
                         Query(ProjectDb("2026-001"), "SELECT ID, 年月日, 表題, 記入者, メモ FROM 業務日報 ORDER BY ID"))

            ' The same Dialogs object serves the restarted form.
            f = Start()
            Assert.Equal(3, f.DataGrid日報.Rows.Count)
            ClickRow(f.DataGrid日報, 0)
            Assert.Equal("連絡", f.Combo表題.Text)
            Assert.Equal("", f.Text年月日.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Update_WithoutADate_SaysSoAndWritesNothing()
        Prepare("2026-001|山田邸新築工事")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認")
        Using d As New Dialogs()
            Dim f = Start()
            f.Text年月日.Text = ""
            f.Text日報.Text = "書き直し"
            f.ButtonＤ更新.PerformClick()
            Assert.True(d.Saw("年月日が書かれていません"))
            Assert.Equal({"2026/11/20|敷地確認"}, Query(ProjectDb("2026-001"), "SELECT 年月日, メモ FROM 業務日報"))
            ' The rejected edit stays in the field, so it can be completed and saved.
            Assert.Equal("書き直し", f.Text日報.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeleteEntry_RemovesThePickedEntry()
        Prepare("2026-001|山田邸新築工事")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認", "2026/11/25|打合せ|田中|間取り")
        Using d As New Dialogs()
            Dim f = Start()
            ' In ascending order, row 0 is 11/20 敷地確認. The query afterwards shows that ID 2
            ' survives with its ID unchanged.
            ClickRow(f.DataGrid日報, 0)
            d.Answer(DialogResult.Yes, DialogResult.OK)
            f.ButtonＤ削除.PerformClick()
            Assert.Equal({"2|間取り"}, Query(ProjectDb("2026-001"), "SELECT ID, メモ FROM 業務日報"))
            Assert.Equal(1, f.DataGrid日報.Rows.Count)
            Assert.Equal("間取り", f.Text日報.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeleteProject_RemovesItsRowAndDatabaseAndShowsTheEntriesOfTheProjectLeft()
        Prepare("2026-001|山田邸新築工事", "2026-002|佐藤ビル改修")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認")
        AddProjectDb("2026-002", "2026/12/01|打合せ|鈴木|初回打合せ")
        Using d As New Dialogs()
            Dim f = Start()
            d.Answer(DialogResult.Yes, DialogResult.OK)
            ' With no row clicked, the project removed is the one opened at start, 2026-002.
            f.Button削除.PerformClick()
            Assert.True(d.Saw("ＤＡＴＡを削除しました"))
            Assert.Equal({"2026-001|山田邸新築工事"}, Query(ListDb, "SELECT 設計番号, 工事名称 FROM 業務日報ＤＢ"))
            Assert.False(IO.File.Exists(ProjectDb("2026-002")))
            Assert.Equal({"2026-001|山田邸新築工事"}, Shown(f.DataGrid業務ＤＢ))
            ' The entry side shows the chosen project's entries; DATA更新 leaves them as they are.
            Assert.Equal({"敷地確認"}, f.DataGrid日報.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(4).Value.ToString()))
            Assert.Equal("敷地確認", f.Text日報.Text)
            d.Answer(DialogResult.Yes, DialogResult.OK)
            ' An update on the remaining project writes its entry back unchanged, ID included.
            f.ButtonＤ更新.PerformClick()
            Assert.Equal({"1|2026/11/20|現調|鈴木|敷地確認"}, Query(ProjectDb("2026-001"), "SELECT ID, 年月日, 表題, 記入者, メモ FROM 業務日報"))
            ' With no project left, the entry side is empty.
            d.Answer(DialogResult.Yes, DialogResult.OK)
            ' This second deletion removes the last project.
            f.Button削除.PerformClick()
            Assert.Equal(0, f.DataGrid日報.Rows.Count)
            Assert.Equal("", f.Text日報.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LocksOfAnotherPc_RefuseProjectDeletionAndEntryChanges()
        Prepare("2026-001|山田邸新築工事")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認")
        ' A lock file holds a host name and a time. A name other than this PC's makes the lock
        ' someone else's.
        IO.File.WriteAllLines(Lock("業務日報ＤＢ3"), {"OTHER-PC", "9:00:00"})
        IO.File.WriteAllLines(Lock("DBG2026-001"), {"OTHER-PC", "9:00:00"})
        Using d As New Dialogs()
            Dim f = Start()
            Assert.True(d.Saw("他のユーザーによって開かれています"))
            Assert.False(f.Button削除.Enabled)
            f.Text日報.Text = "上書き"
            f.ButtonＤ更新.PerformClick()
            Assert.True(d.Saw("優先権がないので、更新できません"))
            ' A click on the project list does not offer to save the edit either.
            d.Answer(DialogResult.Yes)
            ' Yes is queued, but the unsaved-edit question must not appear, so the queued reply
            ' goes unused.
            ClickRow(f.DataGrid業務ＤＢ, 0)
            Assert.False(d.Saw("ＤＡＴＡが、変更されています"))
            Assert.Equal({"敷地確認"}, Query(ProjectDb("2026-001"), "SELECT メモ FROM 業務日報"))
            ' The memo is set back to its stored text, so Close finds no edit to ask about.
            f.Text日報.Text = "敷地確認"
            f.Close()
            ' The other PC's locks stay.
            Assert.True(IO.File.Exists(Lock("業務日報ＤＢ3")))
            Assert.True(IO.File.Exists(Lock("DBG2026-001")))
        End Using
    End Sub

    <Fact>
    Public Sub WriterAndTitleLists_AddAndDeleteNames()
        Prepare("2026-001|山田邸新築工事")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認")
        Dim writers = IO.Path.Combine(Kihon, "記入者一覧.DAT")
        Using d As New Dialogs()
            Dim f = Start()
            f.Combo記入者.Text = "田中"
            d.Answer(DialogResult.Yes)
            f.Button記入者追加.PerformClick()
            f.Combo記入者.Text = "佐藤"
            d.Answer(DialogResult.Yes)
            f.Button記入者追加.PerformClick()
            ' Names are appended to the .DAT file in the order they are added, one per line.
            Assert.Equal({"田中", "佐藤"}, IO.File.ReadAllLines(writers))
            f.Combo記入者.Text = "田中"
            d.Answer(DialogResult.Yes)
            f.Button記入者削除.PerformClick()
            Assert.Equal({"佐藤"}, IO.File.ReadAllLines(writers))
            Assert.Equal({"佐藤"}, f.Combo記入者.Items.Cast(Of String)())
            f.Combo表題.Text = "検査"
            d.Answer(DialogResult.Yes)
            f.Button表題追加.PerformClick()
            d.Answer(DialogResult.Yes)
            f.Button表題削除.PerformClick()
            ' Deleting the last title leaves the file in place with zero lines.
            Assert.Equal(0, IO.File.ReadAllLines(IO.Path.Combine(Kihon, "表題一覧.DAT")).Length)
            ' Writer and title are set back to the loaded entry's values, so Close finds nothing
            ' changed.
            f.Combo記入者.Text = "鈴木"
            f.Combo表題.Text = "現調"
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Close_AsksAboutEditsRemovesTheLocksAndRemembersTheProject()
        Prepare("2026-001|山田邸新築工事", "2026-002|佐藤ビル改修")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認")
        AddProjectDb("2026-002")
        Using d As New Dialogs()
            Dim f = Start()
            ClickRow(f.DataGrid業務ＤＢ, 0)
            f.Text日報.Text = "書きかけ"
            ' No to the quit question cancels the close, and the form stays visible.
            d.Answer(DialogResult.No)
            f.Close()
            Assert.True(d.Saw("終了しますか"))
            Assert.True(f.Visible)
            d.Answer(DialogResult.Yes)
            f.Close()
            ' After the Yes, both of this PC's locks are gone, and the unsaved 書きかけ was not
            ' written.
            Assert.False(IO.File.Exists(Lock("業務日報ＤＢ3")))
            Assert.False(IO.File.Exists(Lock("DBG2026-001")))
            Assert.Equal({"敷地確認"}, Query(ProjectDb("2026-001"), "SELECT メモ FROM 業務日報"))
            ' The restart opens 2026-001, the project picked before closing, rather than the last
            ' one, 2026-002.
            f = Start()
            Assert.Equal("山田邸新築工事", f.GroupBox3.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Print_IsGatedByTheLicenceAndPrintsTwoEntriesAPage()
        Prepare("2026-001|山田邸新築工事")
        AddProjectDb("2026-001", "2026/11/20|現調|鈴木|敷地確認", "2026/11/25|打合せ|田中|間取り", "2026/12/01|検査|鈴木|配筋")
        ' The PDFs already present are noted so that the one made by this test can be told apart
        ' from older ones.
        Dim before = PrintedPdf.Existing()
        Using d As New Dialogs()
            Dim f = Start()
            ' An unregistered PC: DATA印刷 stays off at the start and when an entry is picked. Behind
            ' it, the print code itself.
            Assert.False(f.ButtonＤ印刷.Enabled)
            ClickRow(f.DataGrid日報, 0)
            Assert.False(f.ButtonＤ印刷.Enabled)
            ' Printing goes through PrintDocument1 directly, because the disabled button cannot be
            ' clicked.
            f.PrintDocument1.PrinterSettings.PrinterName = "PDF"
            f.PrintDocument1.DocumentName = "BelviZoTest"
            f.PrintDocument1.Print()
            f.Close()
        End Using
        Dim pdf = PrintedPdf.Take(before)
        ' Three entries at two per page give two pages: 間取り falls on the first, 配筋 on the second.
        Assert.Matches("Pages:\s+2\n", pdf.Info)
        Dim pages = pdf.Pages
        Assert.Contains("間取り", pages(0))
        Assert.Contains("配筋", pages(1))
    End Sub
End Class
