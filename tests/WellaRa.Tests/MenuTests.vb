' WellaRa's start (M_Menu), its buttons, DBversion and the close.
Imports System.IO
Imports Xunit
Imports WellaRa

Public Class MenuTests
    Implements IDisposable

    ' Whatever a test leaves open (also after a failed assertion) is closed before the next one.
    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    <Fact>
    Public Sub Start_FreshHome_CopiesTemplatesAndTakesTheLock()
        FreshHome()
        Using d As New Dialogs()
            Dim m = Start()
            Assert.True(d.Saw("体験版です"))
            Assert.True(File.Exists(Path.Combine(Kihon, "業務記録3.mdb")))
            Assert.True(File.Exists(Path.Combine(Kihon, "業務日報ＤＢ3.mdb")))
            Assert.Equal(Net.Dns.GetHostName(), File.ReadAllLines(Lock)(0))
            Assert.Equal("★ 管理権 有 ★", m.Label管理権.Text)
            Assert.False(m.Label編集有.Visible)
            ' Daily reports stay disabled while the data folder has no DBG001.mdb.
            Assert.False(m.Button業務日報.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Start_ShowsWaitingEditFilesAndEnablesDailyReports()
        FreshHome()
        Directory.CreateDirectory(Kihon)
        ' An .hsd file waiting in the data folder makes the menu show its edit label.
        File.WriteAllText(Path.Combine(Kihon, "0001.hsd"), "")
        File.Copy(Path.Combine(Application.StartupPath, "業務日報3DF.mdb"), Path.Combine(Kihon, "DBG001.mdb"))
        Using d As New Dialogs()
            Dim m = Start()
            Assert.True(m.Label編集有.Visible)
            Assert.True(m.Button業務日報.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Start_MissingDataFolder_NoCloses_YesTakesTheDefault()
        FreshHome()
        Dim missing = Path.Combine(Kihon, "gone")
        Using d As New Dialogs()
            Dim m = Start()
            ' The data folder setting is changed before the close, so the close saves the missing
            ' folder for the next start.
            KankyoSettei(10) = missing
            m.Close()
        End Using
        ' OK dismisses the folder message and No refuses the default folder, so the menu closes
        ' itself.
        Using d As New Dialogs(DialogResult.OK, DialogResult.No)
            Dim m = Start()
            Assert.True(d.Saw("フォルダが見つかりません"))
            Assert.True(m.IsDisposed)
        End Using
        File.Delete(Path.Combine(Kihon, "業務記録3.mdb"))
        ' Yes takes the default folder, and the template is copied again because 業務記録3.mdb was
        ' deleted.
        Using d As New Dialogs(DialogResult.OK, DialogResult.Yes)
            Dim m = Start()
            Assert.Equal(KihonFolder, DATADRIVE)
            Assert.True(File.Exists(Path.Combine(Kihon, "業務記録3.mdb")))
            Assert.True(File.Exists(Lock))
        End Using
    End Sub

    <Fact>
    Public Sub Close_SavesTheSettingsAndReleasesTheLock()
        FreshHome()
        Using d As New Dialogs()
            Dim m = Start()
            m.Button報告閲覧.PerformClick()
            Dialogs.Pump()
            ' With the menu enabled, its close also closes ＨＥＳ.
            m.Enabled = True        'as when the menu is given back while a child stays open (DATAlink → ＤＡＴＡ)
            m.Close()
            Dialogs.Pump()
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) f.Name = "HoEtuHen")
            ' The trial countdown goes from 2 to 1 between two starts.
            Assert.True(d.Saw("あと 2 回"))
            Assert.True(File.Exists(Path.Combine(Kihon, "ＤＢ環境設定.dat")))
            Assert.False(File.Exists(Lock))
            Start()
            Assert.True(d.Saw("あと 1 回"))
        End Using
    End Sub

    <Fact>
    Public Sub Close_LeavesTheLockOfAnotherPCAndAKeptLock()
        FreshHome()
        Directory.CreateDirectory(Kihon)
        ' The first line of the lock names the PC holding it. A lock naming another PC is shown in
        ' the label and left in place at close.
        File.WriteAllLines(Lock, {"otherpc", "9:00:00"})
        Using d As New Dialogs()
            Dim m = Start()
            Assert.Equal("☆ 管理権　otherpc ☆", m.Label管理権.Text)
            m.Close()
            Assert.Equal("otherpc", File.ReadAllLines(Lock)(0))

            File.Delete(Lock)
            m = Start()
            ' Slot 20 set to "True" keeps the lock through the close, so the next start holds it
            ' again.
            KankyoSettei(20) = "True"      '管理権を固定（環境設定）
            m.Close()
            m = Start()
            Assert.Equal("★ 管理権 有 ★", m.Label管理権.Text)
            m.Close()
            Assert.Equal(Net.Dns.GetHostName(), File.ReadAllLines(Lock)(0))
        End Using
    End Sub

    <Theory>
    <InlineData("ButtonＤＡＴＡ", "DBnomoto")>
    <InlineData("Button検索", "DBkensaku")>
    <InlineData("Button環境設定", "DBkankyo")>
    <InlineData("Button報告閲覧", "HoEtuHen")>
    <InlineData("Buttonワークス", "DATAlink")>
    <InlineData("Buttonバージョン", "DBversion")>
    Public Sub Button_OpensItsForm(button As String, form As String)
        FreshHome()
        Directory.CreateDirectory(Kihon)
        ' the project list as DATAlink writes it: 20 lines, ";" for an empty slot
        File.WriteAllLines(Path.Combine(Kihon, "仕事記録.dat"), {"sample;" & Kihon}.Concat(Enumerable.Repeat(";", 19)))
        Using d As New Dialogs(), errs As New Errors()
            Dim m = Start()
            ' Searching all children finds a button placed inside a container.
            CType(m.Controls.Find(button, True)(0), Button).PerformClick()
            Dialogs.Pump(20)
            Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.Name = form AndAlso f.Visible)
            Assert.Empty(errs.Seen)
            ' The menu stays disabled while the form it opened is shown.
            Assert.False(m.Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData("Button宛名印刷", "ValraLin.exe")>
    <InlineData("Button業務日報", "BelviZo.exe")>
    Public Sub Button_StartsItsProgram(button As String, program As String)
        FreshHome()
        Directory.CreateDirectory(Kihon)
        File.Copy(Path.Combine(Application.StartupPath, "業務日報3DF.mdb"), Path.Combine(Kihon, "DBG001.mdb"))
        ' a stand-in program in the program folder that notes its start in the home folder
        Dim started = Path.Combine(Environment.GetEnvironmentVariable("HOME"), program & ".started")
        File.Delete(started)
        Dim exe = StandIn(program, started)
        Try
            Using d As New Dialogs()
                Dim m = Start()
                CType(m.Controls.Find(button, True)(0), Button).PerformClick()
                ' Polls up to 50 pump rounds for the marker, since the program starts outside this
                ' process.
                For i = 1 To 50
                    If File.Exists(started) Then Exit For
                    Dialogs.Pump()
                Next
                Assert.True(File.Exists(started))
            End Using
        Finally
            ' Finally removes the program file even when the assertion fails.
            File.Delete(exe)
        End Try
    End Sub

    <Fact>
    Public Sub Button_RefusesWithoutProjectsOrWhenTheLockOrTheSettingsVanished()
        FreshHome()
        Using d As New Dialogs()
            Dim m = Start()
            m.Buttonワークス.PerformClick()
            ' Without 仕事記録.dat the button only warns, and the menu stays enabled.
            Assert.True(d.Saw("記録されているWORKファイルがありません"))
            Assert.True(m.Enabled)

            ' Deleting the lock while the menu runs makes the next button close the menu. Deleting
            ' the settings file does the same.
            File.Delete(Lock)
            m.Button検索.PerformClick()
            Assert.True(d.Saw("異常事態回避後は、使用できません"))
            Assert.True(m.IsDisposed)

            m = Start()
            File.Delete(Path.Combine(Kihon, "ＤＢ環境設定.dat"))
            m.Buttonバージョン.PerformClick()
            Assert.True(d.Saw("「ＤＢ環境設定.dat」削除後は、使用できません"))
            Assert.True(m.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub MailGuide_PutsTheTextOnTheClipboard()
        FreshHome()
        Using d As New Dialogs()
            Dim m = Start()
            Assert.True(m.Buttonメール要領.Visible)
            m.Buttonメール要領.PerformClick()
            Assert.True(d.Saw("クリップボードに作成しました"))
            ' The clipboard text holds the transfer guide, which includes 振り込み金額.
            Assert.Contains("振り込み金額", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub Version_ShowsTrialAndRefusesAWrongKey()
        FreshHome()
        Using d As New Dialogs()
            Dim m = Start()
            m.Buttonバージョン.PerformClick()
            Dialogs.Pump()
            Dim v = WellaRa.My.MyProject.Forms.DBversion
            Assert.Equal("Ver 1.06d", v.Label2.Text)
            Assert.Equal("体験版", v.Label3.Text)
            v.Button登録表示.PerformClick()
            ' A wrong key is refused, and the label stays 体験版.
            v.TextBox1.Text = "0000000000000000"
            v.Button登録.PerformClick()
            Assert.True(d.Saw("パスワードが間違ってます。"))
            Assert.Equal("体験版", v.Label3.Text)
            v.Close()
            Dialogs.Pump()
            ' Closing DBversion gives the menu back.
            Assert.True(m.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Version_TheLinkGoesToTheOpener()
        FreshHome()
        Using d As New Dialogs(), errs As New Errors(), opener As New Opener()
            Dim m = Start()
            m.Buttonバージョン.PerformClick()
            Dialogs.Pump()
            Dim v = WellaRa.My.MyProject.Forms.DBversion
            ' The link is handed to the opener rather than a browser, and the version form stays
            ' open.
            Raise(v.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(v.LinkLabel1.Links(0)))
            Assert.Equal({"http://www.sample-office.example/index.htm"}, opener.Opened())
            Assert.False(v.IsDisposed)
            Assert.Empty(errs.Seen)
        End Using
    End Sub
End Class
