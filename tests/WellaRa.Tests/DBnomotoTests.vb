' The record form DBnomoto, opened from the menu (ＤＡＴＡ) as the program does.
Imports System.IO
Imports Xunit
Imports WellaRa

''' <summary>Opens DBnomoto from the menu and types records into it, as a user does.</summary>
Friend Module NomotoStart

    ''' <summary>A fresh home, the menu started and ＤＡＴＡ clicked.</summary>
    Friend Function OpenNomoto() As DBnomoto
        FreshHome()
        Start().ButtonＤＡＴＡ.PerformClick()
        Dialogs.Pump()
        ' This is the default instance kept by My.Forms, which is the one the menu button shows,
        ' so the caller gets the form the click opened.
        Return WellaRa.My.MyProject.Forms.DBnomoto
    End Function

    ''' <summary>The three records of these tests, typed in through 追加 and DATA更新.</summary>
    Friend Function OpenWithRecords(d As Dialogs) As DBnomoto
        ' The records are added in this order and numbered 1, 2 and 3, so A-001 is index 1 and
        ' B-010 is index 3. The form is left on B-010, the last one added. A-001 is the only
        ' record with an owner zip and address, and A-002 is the only one with a completion date.
        Dim f = OpenNomoto()
        AddRecord(f, d, "Text設計番号=A-001", "Text工事名称=山田邸新築工事", "Text受付年月日=2024/01/10",
                  "Text建築主郵番=100-0001", "Text建築主住所=東京都千代田区1-1", "Text建築主氏名=山田太郎",
                  "Text地名地番=東京都千代田区1-1", "Text主要用途=住宅", "Text構造階数=木造2階",
                  "Text設計元請名=甲建設", "Text工事施工名=乙工務店", "Text延申請面積=120.5")
        AddRecord(f, d, "Text設計番号=A-002", "Text工事名称=鈴木ビル増築工事", "Text受付年月日=2024/03/05",
                  "Text完了年月日=2024/09/30", "Text建築主氏名=鈴木花子", "Text地名地番=大阪府大阪市2-2",
                  "Text主要用途=事務所", "Text構造階数=RC造5階", "Text工事施工名=丙建設")
        AddRecord(f, d, "Text設計番号=B-010", "Text工事名称=田中邸改修工事", "Text受付年月日=2024/06/20",
                  "Text建築主氏名=田中一郎", "Text地名地番=千葉県千葉市3-3", "Text主要用途=住宅",
                  "Text設計元請名=甲建設")
        Return f
    End Function

    ''' <summary>追加 (Yes), the boxes filled ("name=text"), DATA更新 (Yes).</summary>
    Friend Sub AddRecord(f As DBnomoto, d As Dialogs, ParamArray boxes() As String)
        ' Both buttons ask before acting. Each answer is queued just before its click so that the
        ' question is met with Yes. Without it, the record would be neither begun nor written.
        d.Answer(DialogResult.Yes)
        f.Button追加.PerformClick()
        Fill(f, boxes)
        d.Answer(DialogResult.Yes)
        f.Button更新.PerformClick()
    End Sub

    ''' <summary>
    ''' Each entry is "control name=text" and is split at its first '=', so the text itself may
    ''' contain '='. An entry without '=' makes Substring(0, -1) throw. Find searches nested
    ''' containers, and indexing the result with (0) throws when no control has that name.
    ''' </summary>
    Friend Sub Fill(f As Form, ParamArray boxes() As String)
        For Each b In boxes
            Dim p = b.IndexOf("="c)
            f.Controls.Find(b.Substring(0, p), True)(0).Text = b.Substring(p + 1)
        Next
    End Sub

    ''' <summary>The rows of a query on the data folder's 業務記録3.mdb, as sqlite3 prints them.</summary>
    Friend Function Sql(query As String, Optional db As String = "業務記録3.mdb") As String()
        ' The database path and the query are each wrapped in double quotes on the sqlite3 command
        ' line, so a query must not contain a double quote. Columns come back joined by '|'.
        Dim p = Process.Start(New ProcessStartInfo("sqlite3", "-separator ""|"" """ & Path.Combine(Kihon, db) & """ """ & query & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
        ' Standard output is read to the end before WaitForExit. Waiting first could block for
        ' good once the child fills the pipe buffer.
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Empty entries are dropped, so a query that returns no rows gives an empty array, which
        ' Assert.Empty checks.
        Return text.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>A stand-in for one of the suite's programs in the program folder: it exits at once, touching the marker file if one is given.</summary>
    Friend Function StandIn(program As String, Optional marker As String = Nothing) As String
        Dim exe = Path.Combine(Application.StartupPath, program)
        ' A two-line shell script is written under the program's own name in the startup folder.
        ' With a marker it runs touch on that path and exits with touch's status; without one it
        ' exits 0. The caller deletes the returned path afterwards.
        File.WriteAllText(exe, "#!/bin/sh" & vbLf & If(marker Is Nothing, "exit 0", "touch """ & marker & """") & vbLf)
        Process.Start("chmod", "+x """ & exe & """").WaitForExit()
        Return exe
    End Function

    ''' <summary>Runs the action while a timer closes the first modal form of the type once it has shown.</summary>
    Friend Function WhileShown(Of T As Form)(action As Action) As T
        Dim seen As T = Nothing
        ' The timer's Tick runs on the UI thread, so it can only fire while a message loop runs,
        ' such as the modal dialog's own loop inside action.
        Dim tick As New Timer With {.Interval = 300}
        AddHandler tick.Tick, Sub()
                                  ' Only a visible instance counts, so a form of type T that is
                                  ' created but not yet shown is left alone until a later tick.
                                  Dim w = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                  If w IsNot Nothing Then
                                      seen = w
                                      w.Close()
                                  End If
                              End Sub
        tick.Start()
        Try
            action()
        Finally
            ' Disposing the timer in Finally stops the ticks even when action throws, so a later
            ' test is not hit by a timer still closing its dialogs.
            tick.Dispose()
        End Try
        ' This is Nothing when no form of type T became visible during action. Callers assert it
        ' is not Nothing to prove that a preview was really shown.
        Return seen
    End Function

    ''' <summary>The colour on the screen at the middle of the control: what the user sees there.</summary>
    Friend Function OnScreen(c As Control) As Color
        ' Pending messages are pumped first so that the control and anything over it have painted
        ' before the pixel is read.
        Dialogs.Pump()
        Using b As New Bitmap(1, 1), g = Graphics.FromImage(b)
            ' The centre point is turned from client into screen coordinates, and one pixel is
            ' copied into the 1×1 bitmap. The result is whatever is drawn on top at that point,
            ' not the control's BackColor.
            g.CopyFromScreen(c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2)), Point.Empty, New Size(1, 1))
            Return b.GetPixel(0, 0)
        End Using
    End Function
    ''' <summary>Calls one of the form's event handlers (those without a button to click).</summary>
    Friend Sub CallHandler(target As Object, handler As String)
        ' The handler is looked up by name among non-public instance methods and called with the
        ' form itself as sender and EventArgs.Empty. A wrong name leaves GetMethod returning
        ' Nothing, and the Invoke call then fails.
        target.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {target, EventArgs.Empty})
        Dialogs.Pump()
    End Sub
End Module

Public Class DBnomotoTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and disposes it afterwards, so every
    ''' test ends with Quit, whether it passes or fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    <Fact>
    Public Sub Add_ThenUpdate_WritesANewRecord()
        Using d As New Dialogs(), errs As New Errors()
            Dim f = OpenNomoto()
            ' On an empty database the form warns as soon as it opens.
            Assert.True(d.Saw("データベース内容が入力されていません"))
            AddRecord(f, d, "Text設計番号=A-001", "Text工事名称=山田邸新築工事", "Text受付年月日=2024/01/10",
                      "Text建築主氏名=山田太郎", "Text敷地面積=1,234.5")
            Assert.True(d.Saw("ＤＡＴＡを追加しました"))
            ' The thousands comma typed into 敷地面積 is gone in the stored 1234.5. The completion
            ' date that was left blank is stored as 1900-01-01 00:00:00, not as null.
            Assert.Equal({"1|A-001|山田邸新築工事|1234.5|1900-01-01 00:00:00"},
                         Sql("SELECT 設計INDEX, 設計番号, 工事名称, 敷地面積, 完了年月日 FROM 業務記録"))
            ' The new record is numbered 1 and 検索 becomes usable once there is a record.
            Assert.Equal("1", f.Text設計INDEX.Text)
            Assert.True(f.Button検索.Enabled)
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub Add_RefusesAMalformedDate()
        Using d As New Dialogs()
            Dim f = OpenNomoto()
            d.Answer(DialogResult.Yes)
            f.Button追加.PerformClick()
            ' The received date has a one-digit month without a leading zero. The next Fill gives
            ' a completion date with no slashes. Each is refused with its own message, and the
            ' table stays empty.
            Fill(f, "Text設計番号=A-001", "Text工事名称=山田邸", "Text受付年月日=2024/1/10")
            f.Button更新.PerformClick()
            Assert.True(d.Saw("受付年月日のフォーマットではないので"))
            Fill(f, "Text受付年月日=2024/01/10", "Text完了年月日=20240301")
            f.Button更新.PerformClick()
            Assert.True(d.Saw("完了年月日のフォーマットではないので"))
            Assert.Empty(Sql("SELECT * FROM 業務記録"))
        End Using
    End Sub

    <Fact>
    Public Sub Navigation_FirstPreviousNextLast()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            ' After setup the form shows B-010, the record added last.
            Assert.Equal("B-010", f.Text設計番号.Text)
            f.最初ToolStripMenuItem.PerformClick()
            Assert.Equal("A-001", f.Text設計番号.Text)
            Assert.Equal("山田太郎", f.Text建築主氏名.Text)
            f.次ToolStripMenuItem.PerformClick()
            Assert.Equal("A-002", f.Text設計番号.Text)
            Assert.Equal(Color.Cyan, f.Text設計番号.BackColor)       '完了年月日あり
            f.最後ToolStripMenuItem.PerformClick()
            Assert.Equal("B-010", f.Text設計番号.Text)
            ' Going back from the last record (index 3) lands on index 2.
            f.前ToolStripMenuItem.PerformClick()
            Assert.Equal("2", f.Text設計INDEX.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Open_ShowsTheRememberedRecord()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            f.最初ToolStripMenuItem.PerformClick()
            f.次ToolStripMenuItem.PerformClick()
            ' 終了 closes the form and gives the menu back. The record that was showing (A-002) is
            ' remembered in the settings.
            f.Button終了.PerformClick()
            Dialogs.Pump()
            Assert.True(WellaRa.My.MyProject.Forms.M_Menu.Enabled)
            Quit()
            bMark = 0
            Start().ButtonＤＡＴＡ.PerformClick()         'the next start reads it back from the settings
            Dialogs.Pump()
            Assert.Equal("A-002", WellaRa.My.MyProject.Forms.DBnomoto.Text設計番号.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Update_WritesTheChangedRecord()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            f.最初ToolStripMenuItem.PerformClick()
            Fill(f, "Text工事名称=山田邸増築工事", "Text中断年月日=2024/02/01")
            ' No is answered to the "changed" question, so 次 is cancelled and the edited A-001
            ' stays on screen without being written.
            d.Answer(DialogResult.No)
            f.次ToolStripMenuItem.PerformClick()
            Assert.True(d.Saw("DATAが変更されています。"))
            Assert.Equal("A-001", f.Text設計番号.Text)
            d.Answer(DialogResult.Yes)
            f.Button更新.PerformClick()
            Assert.True(d.Saw("ＤＡＴＡを更新しました"))
            ' 元請業者 holds the value typed into the 設計元請名 box when the record was added. The date
            ' typed as 2024/02/01 is stored with a time part. The row count stays 3, so 更新 rewrote
            ' record 1 and added nothing.
            Assert.Equal({"山田邸増築工事|2024-02-01 00:00:00|甲建設"},
                         Sql("SELECT 工事名称, 中断年月日, 元請業者 FROM 業務記録 WHERE 設計INDEX = 1"))
            Assert.Equal(3, Sql("SELECT * FROM 業務記録").Length)
        End Using
    End Sub

    <Fact>
    Public Sub Delete_RenumbersTheRest()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            ' Last then previous selects index 2 (A-002) for deletion.
            f.最後ToolStripMenuItem.PerformClick()
            f.前ToolStripMenuItem.PerformClick()
            d.Answer(DialogResult.Yes)
            f.DATA削除ToolStripMenuItem.PerformClick()
            ' The rows after the deleted one move down one number: B-010 goes from 3 to 2, and the
            ' form then shows the first record.
            Assert.Equal({"1|A-001", "2|B-010"}, Sql("SELECT 設計INDEX, 設計番号 FROM 業務記録 ORDER BY 設計INDEX"))
            Assert.Equal("A-001", f.Text設計番号.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Search_OpensDBkensakuOnTheRecord()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            f.Button検索.PerformClick()
            Dialogs.Pump()
            ' 検索 closes and disposes DBnomoto. DBkensaku opens counting all three records.
            Assert.True(f.IsDisposed)
            Dim k = WellaRa.My.MyProject.Forms.DBkensaku
            Assert.True(k.Visible)
            Assert.Equal("3", k.Label検索数.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Areas_SumAndRatios()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            ' Worked numbers: the building total is 50+10 = 60.00 and the coverage is 60/180×100 =
            ' 33.333… shown as 33.34. The floor total is 1,200+50 = 1,250.00 (the comma is
            ' accepted) and the ratio is 1250/180×100 = 694.444… shown as 694.45. Both ratios are
            ' rounded up at the second decimal.
            Fill(f, "Text敷地面積=180", "Text建申請面積=50", "Text建申請以外=10", "Text延申請面積=1,200", "Text延申請以外=50")
            Assert.Equal("60.00", f.Text建合計面積.Text)
            Assert.Equal("33.34", f.Text建ぺい率.Text)
            Assert.Equal("1,250.00", f.Text延合計面積.Text)
            Assert.Equal("694.45", f.Text容積率.Text)
            ' With the site area empty, the ratio box is blanked instead of being computed by
            ' dividing by nothing.
            Fill(f, "Text敷地面積=")
            Assert.Equal("", f.Text建ぺい率.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Areas_ShownOnARecordOfTheSameAreas()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            ' C-020 carries the same 延申請面積 as A-001, so moving from A-001 to C-020 leaves the box
            ' text unchanged. The total must still show as 120.50.
            AddRecord(f, d, "Text設計番号=C-020", "Text工事名称=佐藤邸新築工事", "Text受付年月日=2024/07/01", "Text延申請面積=120.5")
            f.最初ToolStripMenuItem.PerformClick()
            f.最後ToolStripMenuItem.PerformClick()
            Assert.Equal("C-020", f.Text設計番号.Text)
            Assert.Equal("120.50", f.Text延合計面積.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Add_ThenPreviousShowsTheRecordBeforeTheNewOne()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            f.最初ToolStripMenuItem.PerformClick()
            f.次ToolStripMenuItem.PerformClick()
            ' The new record becomes index 4, and the form's position follows it rather than
            ' staying at index 2. So 前 reaches B-010 (index 3).
            AddRecord(f, d, "Text設計番号=C-020", "Text工事名称=佐藤邸新築工事", "Text受付年月日=2024/07/01")
            f.前ToolStripMenuItem.PerformClick()
            Assert.Equal("B-010", f.Text設計番号.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddressLabels_HandsTheOwnerToValraLin()
        Dim work = Path.Combine(Path.GetTempPath(), "ValraLinWork.DAT")
        ' Any file left from an earlier run is deleted first, so only this click can produce the
        ' lines asserted below. File.Delete does not throw when the file is missing.
        File.Delete(work)
        Dim exe = StandIn("ValraLin.exe")
        Try
            Using d As New Dialogs()
                Dim f = OpenWithRecords(d)
                f.最初ToolStripMenuItem.PerformClick()
                d.Answer(DialogResult.Yes)
                f.宛名印刷ToolStripMenuItem.PerformClick()
                ' The work file gets three lines from record 1: owner zip, owner address, owner
                ' name.
                Assert.Equal({"100-0001", "東京都千代田区1-1", "山田太郎"}, File.ReadAllLines(work))
            End Using
        Finally
            File.Delete(exe)
            File.Delete(work)
        End Try
    End Sub

    <Fact>
    Public Sub DailyReports_CreatesTheDatabasesAndHandsTheProjectToBelviZo()
        Dim work = Path.Combine(Path.GetTempPath(), "WORKGYM3.DAT")
        File.Delete(work)
        Dim exe = StandIn("BelviZo.exe")
        Try
            Using d As New Dialogs()
                Dim f = OpenWithRecords(d)
                ' The first click is made on B-010, where setup left the form. The second is made
                ' on A-001. The rows of 業務日報ＤＢ come back in the order of the clicks.
                f.Button業務日報.PerformClick()
                f.最初ToolStripMenuItem.PerformClick()
                f.Button業務日報.PerformClick()
                Assert.Equal({"B-010|田中邸改修工事", "A-001|山田邸新築工事"}, Sql("SELECT * FROM 業務日報ＤＢ", "業務日報ＤＢ3.mdb"))
                ' A per-project database named DBG plus the 設計番号 is created in the data folder.
                ' The work file holds the project last handed over: its number, then its name.
                Assert.True(File.Exists(Path.Combine(Kihon, "DBGA-001.mdb")))
                Assert.Equal({"A-001", "山田邸新築工事"}, File.ReadAllLines(work))
            End Using
        Finally
            File.Delete(exe)
            File.Delete(work)
        End Try
    End Sub

    <Fact>
    Public Sub DateFormat_GoesToTheClipboard()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            ' The format text is put straight into setting 50, and the button copies that text
            ' unchanged.
            KankyoSettei(50) = "令和　　年　　月　　日"
            f.Button年月日記入.PerformClick()
            Assert.True(d.Saw("クリップボードに、コピーしました"))
            Assert.Equal("令和　　年　　月　　日", Clipboard.GetText())
        End Using
    End Sub
    <Fact>
    Public Sub Contractor_DBgyosyaHandsNameAndPhoneBack()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            ' Two pixels next to the ruled area are sampled before DBgyosya opens so they can be
            ' compared once it has closed.
            Dim seen = {OnScreen(f.Text契約月日), OnScreen(f.Button報告閲覧用DATA確認)}
            f.Button設計元請.PerformClick()
            Dialogs.Pump()
            Dim g = WellaRa.My.MyProject.Forms.DBgyosya
            Assert.True(g.Visible)
            ' DBnomoto is disabled while DBgyosya is open and is enabled again after 業者選択.
            Assert.False(f.Enabled)
            Fill(g, "Text業者名=丁設計事務所", "Text業者電話=03-1111-2222")
            d.Answer(DialogResult.Yes)
            g.Button業者登録.PerformClick()
            g.Button業者選択.PerformClick()
            Dialogs.Pump()
            Assert.Equal("丁設計事務所", f.Text設計元請名.Text)
            Assert.Equal("03-1111-2222", f.Text設計元請電話.Text)
            Assert.True(f.Enabled)
            Assert.Equal(seen, {OnScreen(f.Text契約月日), OnScreen(f.Button報告閲覧用DATA確認)})     'not covered by the ruled lines or the menu
            ' The list opened from 設計元請 writes to the 元請業者 table. 業者選択 copies both name and phone
            ' back into the record form.
            Assert.Equal({"丁設計事務所|03-1111-2222"}, Sql("SELECT 元請業者名, 電話番号 FROM 元請業者"))
        End Using
    End Sub

    <Fact>
    Public Sub XmlImport_FillsTheFields()
        ' The XML file is the only file written into the folder that Sinsei1_DRIVE is pointed at.
        ' It holds only the owner's zip and name and the building name.
        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "物件データ", "確認申請書_建築物")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "申請書データ.xml"),
            "<?xml version=""1.0"" encoding=""utf-8""?><申請書データ><第二面><建築主リスト><建築主>" &
            "<郵便番号>260-0001</郵便番号><氏名>佐藤次郎</氏名></建築主></建築主リスト>" &
            "<備考><建築物の名称>佐藤邸新築工事</建築物の名称></備考></第二面></申請書データ>")
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            Sinsei1_DRIVE = folder
            f.新確認申請DATA読込ToolStripMenuItem.PerformClick()
            Dialogs.Pump()
            Dim x = WellaRa.My.MyProject.Forms.XMLyomokomi
            ' Setting Selected raises no click, so ListView1_Click is called directly for the form
            ' to take the selected file.
            x.ListView1.Items(0).Selected = True
            CallHandler(x, "ListView1_Click")
            x.Button読込.PerformClick()
            d.Answer(DialogResult.Yes)
            x.Button書込DB.PerformClick()
            Dialogs.Pump()
            ' 書込DB fills the three matching boxes of DBnomoto and enables the form again.
            Assert.Equal("佐藤邸新築工事", f.Text工事名称.Text)
            Assert.Equal("佐藤次郎", f.Text建築主氏名.Text)
            Assert.Equal("260-0001", f.Text建築主郵番.Text)
            Assert.True(f.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Link_DATAlinkSetsTheFolder()
        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "現場写真")
        Directory.CreateDirectory(folder)
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            f.Buttonリンク２.PerformClick()
            Dialogs.Pump()
            Dim l = WellaRa.My.MyProject.Forms.DATAlink
            Assert.True(l.Visible)
            ' Setting Path moves the folder list as the user would by choosing a folder.
            l.DirListBox1.Path = folder
            d.Answer(DialogResult.Yes)
            l.Button設定.PerformClick()
            Dialogs.Pump()
            Assert.Equal(folder, f.Textリンク２.Text)
            Assert.True(f.Enabled)
            d.Answer(DialogResult.Yes)
            f.Button更新.PerformClick()
            ' The link is saved on index 3, the record showing after setup.
            Assert.Equal({folder}, Sql("SELECT リンク２ FROM 業務記録 WHERE 設計INDEX = 3"))
        End Using
    End Sub

    <Fact>
    Public Sub Help_OpensAndGivesTheFormBack()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            f.ヘルプToolStripMenuItem1.PerformClick()
            Dialogs.Pump()
            Dim h = WellaRa.My.MyProject.Forms.HelpForm
            Assert.True(h.Visible)
            Assert.Contains("DATA追加", h.TextHelp.Text)
            Assert.DoesNotContain("業務記録のバックアップ", h.TextHelp.Text)        'hidden by the form
            Assert.False(f.Enabled)
            h.Close()
            Dialogs.Pump()
            Assert.True(f.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EditData_RoundTripFromANonManagingPC()
        Using d As New Dialogs()
            OpenWithRecords(d)
            Quit()
            ' A lock naming another PC makes this start act as a PC that does not manage the data,
            ' so 更新 is disabled and only 保存 can keep a change.
            File.WriteAllLines(Lock, {"otherpc", "9:00:00"})
            Start().ButtonＤＡＴＡ.PerformClick()
            Dialogs.Pump()
            Dim f = WellaRa.My.MyProject.Forms.DBnomoto
            Assert.False(f.Button更新.Enabled)
            f.最初ToolStripMenuItem.PerformClick()
            Fill(f, "Text工事名称=山田邸新築工事（変更）")
            d.Answer(DialogResult.Yes)
            f.保存ToolStripMenuItem.PerformClick()
            ' The edit of record 1 is saved as a file named by the record index in eight digits.
            Assert.True(File.Exists(Path.Combine(Kihon, "00000001.hsd")))
            Quit()

            File.Delete(Lock)
            ' A file that sorts before the edit file is placed in the data folder, so the edit
            ' list and the 編集有 check must skip files that are not edit files.
            File.WriteAllText(Path.Combine(Kihon, "#メモ.txt"), "")      'sorts before the edit file
            Dim m = Start()
            ' With no lock, the next start finds the saved edit and shows 編集有 on the menu.
            Assert.True(m.Label編集有.Visible)
            m.ButtonＤＡＴＡ.PerformClick()
            Dialogs.Pump()
            f = WellaRa.My.MyProject.Forms.DBnomoto
            f.最初ToolStripMenuItem.PerformClick()
            f.読込ToolStripMenuItem.PerformClick()
            Assert.Equal(3, f.ListView編集.Columns.Count)
            ' Column 1 of an edit row holds the changed 工事名称.
            Assert.Equal("山田邸新築工事（変更）", f.ListView編集.Items(0).SubItems(1).Text)
            f.ListView編集.Items(0).Selected = True
            CallHandler(f, "ListView編集_Click")
            d.Answer(DialogResult.Yes)
            f.Button編集読込.PerformClick()
            Assert.Equal("山田邸新築工事（変更）", f.Text工事名称.Text)
            ' Loading an edit also works out the area total again, from the 120.5 stored for
            ' A-001.
            Assert.Equal("120.50", f.Text延合計面積.Text)
            ' デフォルト shows the stored value and 採用 brings back the edit. Taking the edit deletes
            ' its file and hides 編集有.
            f.デフォルトToolStripMenuItem.PerformClick()
            Assert.Equal("山田邸新築工事", f.Text工事名称.Text)
            f.採用ToolStripMenuItem.PerformClick()
            Assert.Equal("山田邸新築工事（変更）", f.Text工事名称.Text)
            Assert.False(File.Exists(Path.Combine(Kihon, "00000001.hsd")))
            Assert.False(f.Label編集有.Visible)
            d.Answer(DialogResult.Yes)
            f.Button更新.PerformClick()
            Assert.Equal({"山田邸新築工事（変更）"}, Sql("SELECT 工事名称 FROM 業務記録 WHERE 設計INDEX = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub EditData_DiscardDeleteAndDeleteAll()
        Using d As New Dialogs()
            OpenWithRecords(d)
            Quit()
            File.WriteAllLines(Lock, {"otherpc", "9:00:00"})
            Start().ButtonＤＡＴＡ.PerformClick()
            Dialogs.Pump()
            Dim f = WellaRa.My.MyProject.Forms.DBnomoto
            f.最初ToolStripMenuItem.PerformClick()
            For i = 1 To 3
                ' 備考 is empty in every stored record, so clearing it after 保存 lets 次 find nothing
                ' changed and move on without a question. Edit files 00000001 to 00000003 are
                ' written.
                f.Text備考.Text = "変更" & i
                d.Answer(DialogResult.Yes)
                f.保存ToolStripMenuItem.PerformClick()
                f.Text備考.Text = ""
                f.次ToolStripMenuItem.PerformClick()
            Next
            Quit()

            File.Delete(Lock)
            Start().ButtonＤＡＴＡ.PerformClick()
            Dialogs.Pump()
            f = WellaRa.My.MyProject.Forms.DBnomoto
            f.最初ToolStripMenuItem.PerformClick()
            f.編集確認ToolStripMenuItem.PerformClick()
            Assert.True(f.Label編集有.Visible)
            f.読込ToolStripMenuItem.PerformClick()
            ' 戻る followed by 読込 again must not add the columns twice.
            f.Button編集戻る.PerformClick()
            f.読込ToolStripMenuItem.PerformClick()
            Assert.Equal(3, f.ListView編集.Columns.Count)
            Assert.Equal(3, f.ListView編集.Items.Count)
            f.ListView編集.Items(1).Selected = True
            CallHandler(f, "ListView編集_Click")
            d.Answer(DialogResult.Yes)
            f.Button編集削除.PerformClick()
            ' Deleting the middle row removes 00000002.hsd and leaves the other two in order.
            Assert.Equal({"00000001.hsd", "00000003.hsd"}, f.ListView編集.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToArray())
            f.ListView編集.Items(0).Selected = True
            CallHandler(f, "ListView編集_Click")
            d.Answer(DialogResult.Yes)
            f.Button編集読込.PerformClick()
            Assert.Equal("変更1", f.Text備考.Text)
            ' 破棄 puts back the stored 備考 and deletes that record's edit file.
            f.破棄ToolStripMenuItem.PerformClick()
            Assert.Equal("", f.Text備考.Text)
            Assert.False(File.Exists(Path.Combine(Kihon, "00000001.hsd")))
            d.Answer(DialogResult.Yes)
            f.全削除ToolStripMenuItem.PerformClick()
            Assert.Empty(Directory.GetFiles(Kihon, "*.hsd"))
            Assert.False(f.Label編集有.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ReportList_SaveShowDeleteAndOpenHoEtuHen()
        ' HoEtuDataCount is module state that outlives a single test, so it is reset first.
        HoEtuDataCount = 0
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            ' The first save is made on B-010 and opens the panel, which 戻る hides again.
            f.Button報告閲覧用DATA保存.PerformClick()
            Assert.True(f.Panel報告閲覧.Visible)
            f.Button報告閲覧戻る.PerformClick()
            f.最初ToolStripMenuItem.PerformClick()
            ' A record with no received date is still saved. Its entry is the second one and
            ' begins with the 継続中 mark, then the owner, part of the project name and the address
            ' split at the prefecture.
            f.Text受付年月日.Text = ""             'a record with no received date
            f.Button報告閲覧用DATA保存.PerformClick()
            Assert.Equal(2, HoEtuDataCount)
            Assert.StartsWith("★継続中★山田太郎★山田邸★東京都★千代田区1-1★", HoEtuData(1))
            ' Saving the same record again adds no entry, as the two grid rows show.
            f.Button報告閲覧用DATA保存.PerformClick()
            f.Button報告閲覧用DATA確認.PerformClick()
            Assert.Equal(2, f.DataGridView報告閲覧.Rows.Count)
            f.DataGridView報告閲覧.Rows(0).Selected = True
            d.Answer(DialogResult.Yes)
            f.Button報告閲覧削除.PerformClick()
            Assert.Equal(1, HoEtuDataCount)
            ' After row 0 is deleted, the A-001 entry moves to position 0.
            Assert.Equal("A-001", EturanHoEtuData(0, 1))
            d.Answer(DialogResult.Yes)
            f.Button報告閲覧全削除.PerformClick()
            Assert.Equal(0, HoEtuDataCount)
            f.Button報告閲覧戻る.PerformClick()
            f.報告閲覧編集ToolStripMenuItem.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("「ＨＥＳ」を起動しますが"))
            Assert.True(WellaRa.My.MyProject.Forms.HoEtuHen.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Export_HiddenWithoutPassWord1_WritesTheRecord()
        ' The menu item stays hidden on this PC (no PassWord1 is stored); the export behind it is
        ' called as the hidden item would call it.
        Dim work = Path.Combine(Path.GetTempPath(), "SyoruiExport.DAT")
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            Assert.False(f.書類報酬エクスToolStripMenuItem.Visible)
            Try
                f.最初ToolStripMenuItem.PerformClick()
                d.Answer(DialogResult.Yes)
                f.書類報酬エクスToolStripMenuItem.PerformClick()
                ' The export writes owner name, project name, site, use, the floor area to two
                ' decimals, and structure, one per line.
                Assert.Equal({"山田太郎", "山田邸新築工事", "東京都千代田区1-1", "住宅", "120.50", "木造2階"}, File.ReadAllLines(work))
            Finally
                File.Delete(work)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Print_RefusedInTheTrial_PreviewOneRangeOrAll()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            Dim pages = 0
            ' Each PrintPage event is counted, whether it comes from printing or from building a
            ' preview.
            AddHandler f.PrintDocument1.PrintPage, Sub() pages += 1
            f.ＤＢ印刷ToolStripMenuItem.PerformClick()
            Assert.True(f.Panel印刷.Visible)
            Assert.Contains("PDF", f.Comboプリンター.Text)
            f.Radio表示印刷.Checked = True
            ' The trial refuses real printing with a message and shows no dialog, so no PrintPage
            ' is raised.
            f.Button印刷.PerformClick()
            Assert.True(d.Saw("体験版で、「印刷」は選択できません"))
            Assert.Equal(0, pages)

            f.Radio表示プレビュー.Checked = True
            ' A preview is modal, so WhileShown has to close it or the click would never return.
            ' One page is the current record.
            Assert.NotNull(WhileShown(Of PrintPreviewDialog)(Sub() f.Button印刷.PerformClick()))
            Assert.Equal(1, pages)
            pages = 0
            f.Radio全ページ.Checked = True
            WhileShown(Of PrintPreviewDialog)(Sub() f.Button印刷.PerformClick())
            ' 全ページ gives one page for each of the three records.
            Assert.Equal(3, pages)
            pages = 0
            f.Radio指定ページ.Checked = True
            f.TextBoxから.Text = "2"
            f.TextBoxまで.Text = "11"
            ' A range ending at 11 is refused with a message before any page is drawn. The range 2
            ' to 3 then gives two pages.
            f.Button印刷.PerformClick()
            Assert.True(d.Saw("ページの指定は、最大１０迄です"))
            f.TextBoxまで.Text = "3"
            WhileShown(Of PrintPreviewDialog)(Sub() f.Button印刷.PerformClick())
            Assert.Equal(2, pages)
        End Using
    End Sub

    <Fact>
    Public Sub SelectAllOption_IsKeptAndSelectsOnEntry()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            Assert.False(f.テキスト全選択ToolStripMenuItem.Checked)
            f.テキスト全選択ToolStripMenuItem.PerformClick()
            Assert.True(f.テキスト全選択ToolStripMenuItem.Checked)
            ' The option is written to setting 8 as the text "True" at once, and that is what the
            ' next start reads back.
            Assert.Equal("True", KankyoSettei(8))
            ' Pumping after Focus lets the Enter handling run. It selects the whole text when the
            ' option is on.
            f.Text工事名称.Focus()
            Dialogs.Pump()
            Assert.Equal(f.Text工事名称.Text.Length, f.Text工事名称.SelectionLength)
            Quit()
            Start().ButtonＤＡＴＡ.PerformClick()         'read back from the saved settings
            Dialogs.Pump()
            Assert.True(WellaRa.My.MyProject.Forms.DBnomoto.テキスト全選択ToolStripMenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ArrowKeys_MoveByTheLayout()
        Using d As New Dialogs()
            Dim f = OpenWithRecords(d)
            Dim press = Sub(box As TextBox, key As Keys)
                            box.Focus()
                            Dialogs.Pump()
                            ' Each box's own <name>_KeyDown handler is called by reflection with
                            ' the box as sender, after it has focus, because the move depends on
                            ' which box is active.
                            f.GetType().GetMethod(box.Name & "_KeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {box, New KeyEventArgs(key)})
                            Dialogs.Pump()
                        End Sub
            press(f.Text設計番号, Keys.Down)
            Assert.Same(f.Text工事名称, f.ActiveControl)
            press(f.Text受付年月日, Keys.Right)
            Assert.Same(f.Text中断年月日, f.ActiveControl)
            press(f.Text中断年月日, Keys.Down)
            Assert.Same(f.Text完了年月日, f.ActiveControl)
            press(f.Text完了年月日, Keys.Down)
            Assert.Same(f.Text建築主郵番, f.ActiveControl)
            press(f.Text建築主電番, Keys.Down)
            Assert.Same(f.Text建築主住所, f.ActiveControl)
            press(f.Text建築主住所, Keys.Down)
            Assert.Same(f.Text建築主氏名, f.ActiveControl)
            ' Up from the first box wraps to 工事施工電話 instead of staying put.
            press(f.Text設計番号, Keys.Up)
            Assert.Same(f.Text工事施工電話, f.ActiveControl)
        End Using
    End Sub
End Class
