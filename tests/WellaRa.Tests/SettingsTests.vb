' The settings form DBkankyo (環境設定) and its folder picker DriveSansyo, opened from the menu
' as the program does.
Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite
Imports Xunit
Imports WellaRa

''' <summary>
''' Helpers that open the settings form the way the menu does; XmlTests also uses HomeFile. Each
''' click is followed by Dialogs.Pump, so the form or message box the click raised has been handled
''' before the test reads it.
''' </summary>
Friend Module SettingsStart

    ''' <summary>A fresh home, the menu started and 環境設定 clicked.</summary>
    Friend Function OpenKankyo() As DBkankyo
        ' The home is reset before Start, so the menu that starts next reads the fresh home and
        ' not files left by an earlier test.
        FreshHome()
        Return Kankyo(Start())
    End Function

    ''' <summary>環境設定 clicked on a started menu.</summary>
    Friend Function Kankyo(m As M_Menu) As DBkankyo
        m.Button環境設定.PerformClick()
        ' The click only queues the opening of the form; pumping lets it show and load before it
        ' is returned.
        Dialogs.Pump()
        ' Taken from My.Forms, so the test works on the default instance rather than on a new
        ' form.
        Return WellaRa.My.MyProject.Forms.DBkankyo
    End Function

    ''' <summary>Clicks a button of the form, on its tab page as the user has to bring it up first.</summary>
    Friend Sub Press(b As Button)
        Dim c As Control = b
        ' Walks from the button up to the form and, at each TabPage on the way, selects that page
        ' in its TabControl. For a button on a page nested in a page of an outer TabControl, the
        ' inner page is selected first and then the outer one, so both are showing.
        Do While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
        ' Pumped before the click so the tab change is handled while the button sits on a visible
        ' page, and again after it so the dialogs and forms the click opens are run.
        Dialogs.Pump()
        b.PerformClick()
        Dialogs.Pump()
    End Sub

    ''' <summary>A file in the test's home, created with its folder.</summary>
    Friend Function HomeFile(ParamArray parts() As String) As String
        ' The parts are appended to HOME: HomeFile("データ移動先", "x") gives $HOME/データ移動先/x. Only the
        ' folder is created, never the file, so callers pass a dummy last part and take its
        ' directory when they want a folder.
        Dim p = Path.Combine({Environment.GetEnvironmentVariable("HOME")}.Concat(parts).ToArray())
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        Return p
    End Function
End Module


''' <summary>
''' xUnit makes a new instance for each test and calls Dispose after it, so every test ends with the
''' flag cleared and the program quit, whatever it asserted.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        DRIVEIdoChk = False     'a changed data folder holds until the program's next start
        Quit()
    End Sub

    <Fact>
    Public Sub Register_SavesTheSettings_ShownAfterARestart()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' The box may show the folder with backslashes; they are turned into slashes before it
            ' is compared with Kihon.
            Assert.Equal(Kihon, k.TextＤＢドライブ.Text.Replace("\", "/"))
            Assert.False(k.Button現在フォルダ.Enabled)
            k.Text事務所名.Text = "山田設計事務所"
            ' Typed with a trailing backslash; after the restart the box is compared with Kihon
            ' alone, so the saved value does not keep that separator.
            k.Text新確認ドライブ.Text = Kihon & "\"
            ' The single Yes answers the confirmation 登録 asks for; the form closes itself once the
            ' settings are saved.
            d.Answer(DialogResult.Yes)
            k.Button登録.PerformClick()
            Dialogs.Pump()
            Assert.True(k.IsDisposed)
            ' Quit and a new Start, so the values checked next come from the saved settings and
            ' not from the form that was open.
            Quit()

            k = Kankyo(Start())
            Assert.Equal("山田設計事務所", k.Text事務所名.Text)
            Assert.Equal(Kihon, k.Text新確認ドライブ.Text.Replace("\", "/"))
        End Using
    End Sub

    <Fact>
    Public Sub Register_NewDataFolder_CreatedOnRequest_TakesTheLockAndTheDatabases()
        Dim moved = Path.GetDirectoryName(HomeFile("データ移動先", "x"))
        ' HomeFile created the folder; deleting it again means 登録 finds it absent and has to ask
        ' whether to create it.
        Directory.Delete(moved, True)
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            Dim m = WellaRa.My.MyProject.Forms.M_Menu
            k.TextＤＢドライブ.Text = moved
            ' Two Yes answers, one of them for the 作成しますか？ question checked below.
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            k.Button登録.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("作成しますか？"))
            Assert.True(File.Exists(Path.Combine(moved, "業務記録3.mdb")))
            Assert.True(File.Exists(Path.Combine(moved, "業務日報ＤＢ3.mdb")))
            ' The first line of the lock file in the new folder is this PC's host name, and it
            ' sits next to the two databases.
            Assert.Equal(Net.Dns.GetHostName(), File.ReadAllLines(Path.Combine(moved, "ZootDB3.$$$"))(0))
            ' Lock no longer exists, so the new folder has taken the lock rather than receiving a
            ' copy.
            Assert.False(File.Exists(Lock))
            Assert.Equal(moved, DATADRIVE)

            ' the menu asks for a restart before anything else
            m.Button検索.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("ＤＢⅢを再起動して下さい"))
            Assert.True(m.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Register_BothFoldersHoldTheRecords_WarnsAndStops()
        Dim other = Path.GetDirectoryName(HomeFile("別データ", "x"))
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' Copying the records into the new folder while the old one still has its own leaves
            ' both folders with 業務記録3.mdb, the case 登録 refuses.
            File.Copy(Path.Combine(Kihon, "業務記録3.mdb"), Path.Combine(other, "業務記録3.mdb"), True)
            k.TextＤＢドライブ.Text = other
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            k.Button登録.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("どちらが重要か、確認する必要があります"))
            ' Refused: the form stays open, the data folder is unchanged, the lock stays where it
            ' was and none is written in the new folder.
            Assert.False(k.IsDisposed)
            Assert.Equal(KihonFolder, DATADRIVE)
            Assert.True(File.Exists(Lock))
            Assert.False(File.Exists(Path.Combine(other, "ZootDB3.$$$")))
        End Using
    End Sub

    <Fact>
    Public Sub Register_OnlyTheNewFolderHoldsTheRecords_MovesTheLockAndKeepsThem()
        Dim other = Path.GetDirectoryName(HomeFile("記録あり", "x"))
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' The new folder gets a records file and the old one loses its own, so only the new
            ' folder holds records.
            File.WriteAllText(Path.Combine(other, "業務記録3.mdb"), "records")
            File.Delete(Path.Combine(Kihon, "業務記録3.mdb"))
            k.TextＤＢドライブ.Text = other
            ' One Yes is enough here, unlike the new-folder test, where creating the folder took a
            ' second answer.
            d.Answer(DialogResult.Yes)
            k.Button登録.PerformClick()
            Dialogs.Pump()
            Assert.True(k.IsDisposed)
            Assert.Equal(other, DATADRIVE)
            Assert.True(File.Exists(Path.Combine(other, "ZootDB3.$$$")))
            ' The file keeps its text, so registering did not replace the records found in the new
            ' folder.
            Assert.Equal("records", File.ReadAllText(Path.Combine(other, "業務記録3.mdb")))
        End Using
    End Sub

    <Fact>
    Public Sub Browse_DriveSansyoWritesThePickedFolderIntoItsBox()
        Dim picked = Path.GetDirectoryName(HomeFile("物件データ", "確認申請.txt"))
        ' The folder gets exactly one file, so the file list can be compared against that single
        ' name.
        File.WriteAllText(Path.Combine(picked, "確認申請.txt"), "")
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            k.Button新確認ドライブ.PerformClick()
            Dialogs.Pump()
            Dim s = WellaRa.My.MyProject.Forms.DriveSansyo
            Assert.True(s.Visible)
            ' While the picker is open the settings form is disabled, and it is enabled again once
            ' the picker closes.
            Assert.False(k.Enabled)
            ' The picker starts in Kihon, and its file list shows that folder's files, the records
            ' database among them.
            Assert.Equal(Kihon, s.DirListBox1.Path)
            Assert.Contains("業務記録3.mdb", s.FileListBox1.Items.Cast(Of String)())

            ' the user goes up one folder and into 物件データ: its files show
            s.DirListBox1.Path = Path.GetDirectoryName(Kihon)
            ' After going up to the parent, the picker goes into the picked folder; the file list
            ' follows each change of DirListBox1.Path.
            s.DirListBox1.Path = picked
            Assert.Equal({"確認申請.txt"}, s.FileListBox1.Items.Cast(Of String)().ToArray())
            ' Button1 writes the current folder into the 新確認 box only; the database box keeps
            ' Kihon.
            s.Button1.PerformClick()
            Dialogs.Pump()
            Assert.True(s.IsDisposed)
            Assert.True(k.Enabled)
            Assert.Equal(picked, k.Text新確認ドライブ.Text)
            Assert.Equal(Kihon, k.TextＤＢドライブ.Text.Replace("\", "/"))
        End Using
    End Sub

    <Fact>
    Public Sub Presets_DFXpWin7FillTheirBoxes()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            k.TextＤＢドライブ.Text = "/elsewhere"
            ' Two Yes answers, used by the DF and Xp clicks that follow.
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            k.ButtonＤＢＤＦ.PerformClick()
            k.ButtonXp.PerformClick()
            ' DF puts KihonFolder back into the database box in place of /elsewhere.
            Assert.Equal(KihonFolder, k.TextＤＢドライブ.Text)
            Assert.Equal("C:\Documents and Settings\" & SystemInformation.UserName & "\Application Data\確認申請プログラム\物件データ", k.Text新確認ドライブ.Text)
            ' Answered No, WIN7 leaves the Xp path in the box; answered Yes, it writes the Windows
            ' 7 style path.
            d.Answer(DialogResult.No)
            k.ButtonWIN7.PerformClick()
            Assert.StartsWith("C:\Documents", k.Text新確認ドライブ.Text)
            d.Answer(DialogResult.Yes)
            k.ButtonWIN7.PerformClick()
            Assert.Equal("C:\Users\" & SystemInformation.UserName & "\AppData\Roaming\確認申請プログラム\物件データ", k.Text新確認ドライブ.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FolderCheck_OpensTheFileDialogOnEachFolder()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            For Each b In {k.Button本体フォルダ, k.Buttonデフォルトフォルダ}
                ' CStr(Nothing) is the answer given to the file dialog; the test needs only that
                ' the dialog was shown and that Panel1 is enabled again afterwards.
                Using a As New FileAnswers(k.OpenFileDialog1, CStr(Nothing))
                    Press(b)
                    Assert.True(a.Shown > 0)
                End Using
                Assert.True(k.Panel1.Enabled)
            Next
            ' Checked after the loop, so the directory is the one set by the last button,
            ' デフォルトフォルダ.
            Assert.Equal(KihonFolder, k.OpenFileDialog1.InitialDirectory)
            Assert.True(d.Saw("ＤＢⅢの起動フォルダの内容を表示します"))
            Assert.True(d.Saw("デフォルトＤＡＴＡフォルダの内容を表示します"))
        End Using
    End Sub

    <Fact>
    Public Sub Emergency_DeletesAStaleLockOfThisPCAndLeftoverFiles()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' A lock naming this PC with 0:00:00 as its second line, which the emergency button
            ' treats as stale and deletes.
            File.WriteAllLines(Lock, {Net.Dns.GetHostName(), "0:00:00"})
            ' Two leftover $$$ files: DBG001.$$$ is deleted while 業務記録3.$$$ is kept, so only some
            ' leftovers are removed.
            File.WriteAllText(Path.Combine(Kihon, "DBG001.$$$"), "")
            File.WriteAllText(Path.Combine(Kihon, "業務記録3.$$$"), "")
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            Press(k.Button異常事態)
            Assert.True(d.Saw("異常ファイル「ZootDB3.$$$」を、削除しました"))
            Assert.True(d.Saw("建築士事務所ＤＢⅢを、終了します"))
            Assert.False(File.Exists(Lock))
            Assert.False(File.Exists(Path.Combine(Kihon, "DBG001.$$$")))
            Assert.True(File.Exists(Path.Combine(Kihon, "業務記録3.$$$")))
            Assert.True(k.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Emergency_KeepsTheLiveLockAndRefusesAnotherPCsLock()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' The lock here is the one the running program holds; the button keeps it and leaves
            ' the form open.
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            Press(k.Button異常事態)
            Assert.True(File.Exists(Lock))
            Assert.False(k.IsDisposed)

            ' The lock is replaced by one naming another PC; the message names that PC and the
            ' file is left as it was.
            File.WriteAllLines(Lock, {"otherpc", "9:00:00"})
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            Press(k.Button異常事態)
            Assert.True(d.Saw("otherpc　のユーザーに、管理権があります"))
            Assert.Equal("otherpc", File.ReadAllLines(Lock)(0))
            Assert.False(k.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteSettings_RemovesTheFileAndNotesAnotherDataFolder()
        Dim other = Path.GetDirectoryName(HomeFile("別データ2", "x"))
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' A settings file is created so that the deletion has something to remove.
            File.WriteAllText(Path.Combine(Kihon, "ＤＢ環境設定.dat"), "")
            ' Slot 10 of KankyoSettei is given another folder; after the deletion, that folder is
            ' the first line of ZDriveWork.DAT in the temp folder.
            KankyoSettei(10) = other
            d.Answer(DialogResult.Yes)
            Press(k.Button環境削除)
            Assert.True(d.Saw("削除が完了しました"))
            Assert.False(File.Exists(Path.Combine(Kihon, "ＤＢ環境設定.dat")))
            Assert.Equal(other, File.ReadAllLines(Path.Combine(Path.GetTempPath(), "ZDriveWork.DAT"))(0))
            Assert.True(File.Exists(Path.Combine(Kihon, "業務記録3.mdb")))
            Assert.True(k.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAll_AfterThreeConfirmations_EmptiesTheDataFolder()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' No at the third confirmation stops before anything is deleted, so the records
            ' database is still there.
            d.Answer(DialogResult.Yes, DialogResult.Yes, DialogResult.No)
            Press(k.Button完全削除)
            Assert.True(File.Exists(Path.Combine(Kihon, "業務記録3.mdb")))
            ' Three Yes answers delete every file in the data folder and close the form.
            d.Answer(DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
            Press(k.Button完全削除)
            Assert.True(d.Saw("完全削除が完了しました"))
            Assert.Empty(Directory.GetFiles(Kihon))
            Assert.True(k.IsDisposed)
        End Using
    End Sub

    ' ---- エクスポートファイル読込 ----

    ''' <summary>An export file as the older program wrote it: records of 100 values, FilePut one after another.</summary>
    Private Shared Sub Export(file As String, ParamArray records()() As Object)
        ' File number 9 is fixed, so each call must close it before the next call reuses the
        ' number.
        FileSystem.FileOpen(9, file, OpenMode.Binary, OpenAccess.Write)
        For Each r In records
            ' w holds indexes 0 to 99, so every record is written as 100 values and shorter ones
            ' are padded with Nothing: the 89-value record from ExportFolder gets 11 empty slots,
            ' a 5-value one gets 95.
            Dim w(99) As Object
            For i = 0 To r.Length - 1
                w(i) = r(i)
            Next
            ' Each record is one FilePut of the whole array, written straight after the previous
            ' one in binary mode.
            FileSystem.FilePut(9, w)
        Next
        FileSystem.FileClose(9)
    End Sub

    Private Shared Function ExportFolder() As String
        Dim folder = Path.GetDirectoryName(HomeFile("エクスポート", "x"))
        ' Files of an earlier test are removed first, so the folder holds only the five written
        ' below.
        For Each f In Directory.GetFiles(folder)
            File.Delete(f)
        Next
        Dim rec(88) As Object
        ' Slots 1, 2, 3, 8 and 80 come back as 設計番号, 工事名称, 受付年月日, 建築主氏名 and 設計INDEX in the import
        ' test; the unset 完了年月日 is read as 1900-01-01.
        rec(1) = "E-001" : rec(2) = "旧高橋邸" : rec(3) = "2010/04/01" : rec(8) = "高橋三郎" : rec(80) = "1"
        Export(Path.Combine(folder, "業務記録２.tdb"), rec)
        Export(Path.Combine(folder, "元請業者２.tdb"), New Object() {"甲建設", "03-1111-1111", "", "100-0001", "東京都"})
        ' Two records, so the import has to read past the first to find the second contractor.
        Export(Path.Combine(folder, "施工業者２.tdb"), New Object() {"乙工務店", "06-2222-2222", "", "530-0001", "大阪府"},
                                                         New Object() {"丙建設", "045-333-3333", "", "220-0001", "横浜市"})
        Export(Path.Combine(folder, "業務日報ＤＢ２.tdb"), New Object() {"E-001", "旧高橋邸"})
        ' The file name pairs DBG with the 設計番号 E-001 and is imported as DBGE-001.mdb; the empty
        ' date of the second record comes back as 1900-01-01.
        Export(Path.Combine(folder, "DBGE-001.tdb"), New Object() {"2010/05/01", "打合せ", "山田", "初回"},
                                                      New Object() {"", "現地調査", "山田", ""})
        Return folder
    End Function

    Private Shared Sub Import(k As DBkankyo, folder As String)
        ' The file dialog is answered with 業務記録２.tdb only; the other four files are found in its
        ' folder.
        Using a As New FileAnswers(k.OpenFileDialog1, Path.Combine(folder, "業務記録２.tdb"))
            Press(k.Button変換ＤＢ)
        End Using
    End Sub

    <Fact>
    Public Sub Import_ReadsEveryExportFileOfTheFolder()
        Dim folder = ExportFolder()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' OK for the import notice, then Yes to the reset question.
            d.Answer(DialogResult.OK, DialogResult.Yes)
            Import(k, folder)
            Assert.True(d.Saw("DATAをインポートします"))
            Assert.True(d.Saw("変換が終了しました"))
            Assert.False(k.Panel進捗.Visible)
            ' Five: one step for each export file ExportFolder writes.
            Assert.Equal(5, k.ProgressBar進捗.Value)
            ' Each row is compared as its columns joined with "|", and an empty date is read as
            ' 1900-01-01 00:00:00.
            Assert.Equal({"E-001|旧高橋邸|2010-04-01 00:00:00|1900-01-01 00:00:00|高橋三郎|1"},
                         Sql("SELECT 設計番号, 工事名称, 受付年月日, 完了年月日, 建築主氏名, 設計INDEX FROM 業務記録"))
            Assert.Equal({"甲建設|03-1111-1111|100-0001|東京都"}, Sql("SELECT 元請業者名, 電話番号, 郵便番号, 住所 FROM 元請業者"))
            Assert.Equal({"乙工務店|06-2222-2222", "丙建設|045-333-3333"}, Sql("SELECT 施工業者名, 電話番号 FROM 施工業者"))
            Assert.Equal({"E-001|旧高橋邸"}, Sql("SELECT 設計番号, 工事名称 FROM 業務日報ＤＢ", "業務日報ＤＢ3.mdb"))
            Assert.Equal({"2010-05-01 00:00:00|打合せ|山田|初回", "1900-01-01 00:00:00|現地調査|山田|"},
                         Sql("SELECT 年月日, 表題, 記入者, メモ FROM 業務日報 ORDER BY ID", "DBGE-001.mdb"))
        End Using
    End Sub

    <Fact>
    Public Sub Import_Reset_StartsFromTheTemplates_AndKeepsTheDataWhenOneIsMissing()
        Dim folder = ExportFolder()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            ' The row is written straight into the SQLite file, so it exists before any import and
            ' shows whether the reset deleted it.
            Using c As New SqliteConnection("Data Source=" & Path.Combine(Kihon, "業務記録3.mdb")), cmd = c.CreateCommand()
                c.Open()
                cmd.CommandText = "INSERT INTO 業務記録 (設計番号, 設計INDEX) VALUES (?, ?)"
                cmd.Parameters.Add(New SqliteParameter() With {.Value = "X-999"})
                cmd.Parameters.Add(New SqliteParameter() With {.Value = 1})
                cmd.ExecuteNonQuery()
            End Using

            ' without the template of the daily-report index nothing is deleted
            File.Delete(Path.Combine(Application.StartupPath, "業務日報ＤＢ3DF.mdb"))
            ' Try/Finally puts the templates back even if the import throws, so the tests that
            ' follow find them.
            Try
                d.Answer(DialogResult.OK, DialogResult.Yes)
                Import(k, folder)
            Finally
                Installed()         'the templates back in the program folder
            End Try
            Assert.True(d.Saw("変換中に、エラーが生じました"))
            ' The error left X-999 in place: with a template missing, nothing is deleted.
            Assert.Equal({"X-999"}, Sql("SELECT 設計番号 FROM 業務記録"))

            d.Answer(DialogResult.OK, DialogResult.Yes)
            Import(k, folder)
            Assert.True(d.Saw("変換が終了しました"))
            ' With the templates back, the reset replaces X-999 with the imported E-001.
            Assert.Equal({"E-001"}, Sql("SELECT 設計番号 FROM 業務記録"))

            ' No to the reset, Yes to adding: the records are appended
            d.Answer(DialogResult.OK, DialogResult.No, DialogResult.Yes)
            Import(k, folder)
            Assert.Equal({"E-001", "E-001"}, Sql("SELECT 設計番号 FROM 業務記録"))
        End Using
    End Sub

    <Fact>
    Public Sub Import_Reset_WithoutTheDailyReportIndex_KeepsTheRecords()
        Dim folder = ExportFolder()
        Using d As New Dialogs()
            Dim k = OpenKankyo()
            d.Answer(DialogResult.OK, DialogResult.Yes)
            Import(k, folder)
            File.Delete(Path.Combine(Kihon, "業務日報ＤＢ3.mdb"))     'a user who keeps no daily reports
            ' Unlike a missing template, a missing 業務日報ＤＢ3.mdb in the data folder raises no error,
            ' and the reset still replaces the records.
            d.Answer(DialogResult.OK, DialogResult.Yes)
            Import(k, folder)
            Assert.False(d.Saw("変換中に、エラーが生じました"))
            Assert.Equal({"E-001"}, Sql("SELECT 設計番号 FROM 業務記録"))
        End Using
    End Sub

End Class
