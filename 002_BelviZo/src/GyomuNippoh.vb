Imports System.Data.SqlClient
Imports System.Data.OleDb  'データバインディングのため
Public Class GyomuNippoh

    ''' <summary>
    ''' Registry application, section and key names passed to GetSetting; they are empty until
    ''' MojiA, MojiB and MojiC decode them from Base64 literals.
    ''' </summary>
    Dim Reg1Moji As String
    Dim Reg2Moji As String
    Dim Reg3Moji As String
    ''' <summary>
    ''' Encoded parts of the expected licence value. MojiC, MojiA and MojiB Base64-decode them in
    ''' place, then Pswhenkan turns them into characters, so they hold usable text only after both
    ''' steps have run exactly once.
    ''' </summary>
    Dim PassM As String = "NDk1MTU1NTMzNQ=="
    Dim PassS As String = "OTA2ODY2Nzg2OTg0"
    Dim PassY As String = "NTI1NjUwNTQ1Nw=="

    Dim Version As String
    ''' <summary>
    ''' True while ButtonＤ追加 has put the form into add mode; ButtonＤ更新 then inserts instead of
    ''' updating and clears it.
    ''' </summary>
    Dim Tuika_chk As Boolean
    ''' <summary>
    ''' True when the selected project's DBG file exists and the entry side is active;
    ''' DataGrid業務ＤＢ_CellClick offers to save pending edits only while it is set.
    ''' </summary>
    Dim NippoUMUchk As Boolean
    '業務日報の印刷
    Dim pinsatu As String
    ''' <summary>
    ''' The printer name sits in pinsatu (KankyoSettei(30)) and the print font face in InsatuFont.
    ''' </summary>
    Dim InsatuFont As String
    ''' <summary>
    ''' Printable-area offset and size of the chosen paper in whole millimetres, set in
    ''' Button印刷印刷_Click; 業務日報印刷 uses the offsets to place its margins.
    ''' </summary>
    Dim PrOffsetX As Integer
    Dim PrOffsetY As Integer
    Dim PrWidth As Integer
    Dim PrHeight As Integer
    ''' <summary>
    ''' Paging state for PrintPage: PeCount is the zero-based page index and PeNo how many entries
    ''' after the first one the current page prints (0 or 1), so page PeCount covers grid rows
    ''' PeCount*2 to PeCount*2+PeNo.
    ''' </summary>
    Dim PeNo As Integer = 0
    Dim PeCount As Integer = 0
    ''' <summary>
    ''' Memo text wrapped by TextHenkan into printable lines, of which at most 25 are used;
    ''' SyokenPrintCount says how many are filled.
    ''' </summary>
    Dim SyokenPrint(30)
    Dim SyokenPrintCount
    ''' <summary>
    ''' Line width limit for TextHenkan, counted in bytes of the default ANSI encoding; 業務日報印刷 sets
    ''' it to 80.
    ''' </summary>
    Dim text_moji
    Dim TextHenkanMoji As String
    ''' <summary>
    ''' Snapshot of the four edit fields (date, title, writer, memo) in slots 0 to 3, taken whenever
    ''' the fields are loaded or saved; 日報変更チェック compares against it.
    ''' </summary>
    Dim WorkDbData(10)
    Dim DataHenkouChk As Boolean
    ''' <summary>
    ''' ID of the entry shown in the edit fields; 日報更新登録 and 日報削除 put it into their WHERE clause.
    ''' </summary>
    Dim bMark As Integer
    ''' <summary>
    ''' DbMark is the selected project's 設計番号 and names its DBG&lt;number&gt;.mdb and .$$$ files.
    ''' DbMarkname is its 工事名称, shown as the group box captions and printed in the page header.
    ''' </summary>
    Dim DbMark As String = ""
    Dim DbMarkname As String = ""
    ''' <summary>
    ''' GetTempPath ends with a directory separator, so file names are appended to it directly.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath

    ''' <summary>
    ''' HayaiMonoGati1 is True while this host owns the marker beside the project database, which
    ''' gates deleting projects and creating missing project files. HayaiMonoGati2 is the same for
    ''' the open project's file, and HayaiMonoGati2Name records whose marker to remove on switching
    ''' or closing.
    ''' </summary>
    Dim HayaiMonoGati1 As Boolean
    Dim HayaiMonoGati2 As Boolean
    Dim HayaiMonoGati2Name As String
    Dim SaisyoNoFocus As Boolean
    ''' <summary>
    ''' Lines read back from a marker file: host name in slot 0, start time in slot 1.
    ''' </summary>
    Dim zz(5) As String
    ''' <summary>
    ''' The startup order matters. Settings are read before the data folder is used, then the
    ''' registry value is checked and the project-list marker claimed, and only then are the radio
    ''' buttons set, whose CheckedChanged handlers fill the grids.
    ''' </summary>
    Private Sub GyomuNippoh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aa(100) As String
        Dim bb As Integer
        Version = "Ver 1.02"
        Text = Text & "   " & Version
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ZootDB3"

        Dim kd As Date
        Dim dbhunbetu As String '業務日報DBファイル判断用
        Dim Angojikanwork As String

        ' Created on first run so the settings and list files can later be written there.
        If System.IO.Directory.Exists(KihonFolder) Then
        Else
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If

        'マイドキュメントに、環境設定データー取得のため
        If Dir(KihonFolder & "\ＧＹＭ環境設定.dat", FileAttribute.Normal) = "" Then
            '初期設定
            初期環境設定()
        Else
            ' KankyoSettei is read whole with FileGet, in the binary layout that FormClosing
            ' writes with FilePut; when the file is absent, 初期環境設定 fills in defaults instead.
            FileOpen(1, KihonFolder & "\ＧＹＭ環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If
        環境設定読込()    '環境設定読込
        ' A ＤＢ環境設定.dat file, when present, overrides only the data folder. Of the array read from
        ' it just slot 10 is used, and DATADRIVE is set again because 環境設定読込 has already copied
        ' the older value.
        If Dir(KihonFolder & "\ＤＢ環境設定.dat", FileAttribute.Normal) <> "" Then
            Dim HenkankyoSettei(200) As String
            FileOpen(1, KihonFolder & "\ＤＢ環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, HenkankyoSettei)
            FileClose(1)

            KankyoSettei(10) = HenkankyoSettei(10)
            DATADRIVE = KankyoSettei(10)

        End If

        'データ取得画面表示位置
        If KankyoSettei(5) = "" Then
            ' With no saved position the form is centred horizontally and placed 30 pixels below
            ' the working area's top; for example a 1920-wide area and an 800-wide form give Left
            ' 560.
            Dim sc_size As System.Drawing.Rectangle
            sc_size = System.Windows.Forms.SystemInformation.WorkingArea
            Me.Left = (sc_size.Width - Me.Width) / 2
            Me.Top = sc_size.Top + 30
        Else
            ' Saved Top and Left come from FormClosing, which stores them only while the window is
            ' in the normal state.
            Me.Top = Val(KankyoSettei(5))
            Me.Left = Val(KankyoSettei(6))
        End If


        '記入者読込
        Combo記入者.Items.Clear()
        ' One list item per line; 記入者編集_Click and 表題編集_Click rewrite these files.
        If Dir(KihonFolder & "\記入者一覧.DAT", FileAttribute.Normal) <> "" Then
            FileOpen(1, KihonFolder & "\記入者一覧.DAT", OpenMode.Input)
            Do Until EOF(1)
                Combo記入者.Items.Add(LineInput(1))
            Loop
            FileClose(1)
        End If

        '表題読込
        Combo表題.Items.Clear()
        If Dir(KihonFolder & "\表題一覧.DAT", FileAttribute.Normal) <> "" Then
            FileOpen(1, KihonFolder & "\表題一覧.DAT", OpenMode.Input)
            Do Until EOF(1)
                Combo表題.Items.Add(LineInput(1))
            Loop
            FileClose(1)
        End If

        Text年月日.Text = ""
        Text日報.Text = ""
        Combo記入者.Text = ""
        Combo表題.Text = ""

        'ＤＢ後作業確認
        For bb = 0 To 100
            aa(bb) = ""
        Next bb
        ' A WORKGYM3.DAT in the temp folder passes a project number to select at startup, taking
        ' precedence over the one in the settings. It is read as two lines, so it must hold at
        ' least two, and it is deleted so it applies once.
        If Dir(TempPath & "WORKGYM3.DAT", FileAttribute.Normal) <> "" Then
            FileOpen(1, TempPath & "WORKGYM3.DAT", OpenMode.Input)
            For bb = 0 To 1
                aa(bb) = LineInput(1)
            Next bb
            FileClose(1)
            DbMark = aa(0)
            'ファイル削除
            Kill(TempPath & "WORKGYM3.DAT")
        End If

        HayaiMonoGati1 = False
        HayaiMonoGati2 = False
        HayaiMonoGati2Name = ""
        SaisyoNoFocus = True
        ' MojiA to MojiC must run before GetSetting, which needs the decoded registry names, and
        ' before Pswhenkan, which expects their decoded digit text; a second run would decode
        ' already-decoded text.
        MojiA()
        MojiB()
        MojiC()
        ' GetSetting returns the empty default when the key is absent, which leads to the
        ' trial-version notice below.
        PassWord = GetSetting(Reg1Moji, Reg2Moji, Reg3Moji, "")
        Pswhenkan()   'パスワード復元()

        ' The stored value must equal the three decoded parts joined in the order S, Y, M; a
        ' mismatch only shows a notice here and limits printing later.
        If PassWord = PassS & PassY & PassM Then
        Else
            MessageBox.Show("体験版です。" & vbCr & "各種制限があります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'ホスト名の取得
        Hostname = System.Net.Dns.GetHostName
        '起動日時の登録
        kd = Date.Now
        KIdoDate = kd.ToLongDateString
        KidoTime = kd.ToLongTimeString
        ' Without the project database in the data folder the form closes at once; Exit Sub keeps
        ' the rest of Load from running against the missing file.
        dbhunbetu = Dir(DATADRIVE & "\業務日報ＤＢ3.mdb", FileAttribute.Normal)
        If dbhunbetu = "" Then
            MessageBox.Show("ここには、業務日報のデーターベースがありません。" & vbCr & vbCr & "終了します。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Me.Close()
            Exit Sub
        End If
        'データ修正発見      
        Angojikanwork = Dir(DATADRIVE & "\業務日報ＤＢ3.$$$", FileAttribute.Hidden)
        ' Dir with the Hidden attribute also finds a marker that is not hidden. With no marker,
        ' this host creates one holding its host name and start time and hides it, claiming the
        ' project list. A marker naming this host, such as one left by an earlier run on the same
        ' PC, is reclaimed. One naming another host leaves this form without the claim and with
        ' project deletion disabled.
        If Angojikanwork = "" Then
            HayaiMonoGati1 = True
            FileOpen(1, DATADRIVE & "\業務日報ＤＢ3.$$$", OpenMode.Output)
            PrintLine(1, Hostname)
            PrintLine(1, KidoTime)
            FileClose(1)
            SetAttr(DATADRIVE & "\業務日報ＤＢ3.$$$", vbHidden)
        Else
            ' The marker is unhidden only while it is read and is hidden again afterwards.
            SetAttr(DATADRIVE & "\業務日報ＤＢ3.$$$", vbNormal)
            FileOpen(1, DATADRIVE & "\業務日報ＤＢ3.$$$", OpenMode.Input)
            zz(0) = LineInput(1)
            zz(1) = LineInput(1)
            FileClose(1)
            SetAttr(DATADRIVE & "\業務日報ＤＢ3.$$$", vbHidden) ''-2147483642 repairでも暗号化ファイルは属性変更不可
            If zz(0) = Hostname Then
                HayaiMonoGati1 = True
            Else
                HayaiMonoGati1 = False
                Button削除.Enabled = False
            End If
        End If

        ' Setting a radio button raises CheckedChanged only when its state changes. That handler,
        ' DataGrid業務ＤＢソート, is what fills the DataGrid業務ＤＢ rows read below.
        If KankyoSettei(15) = "0" Then
            Radio昇順１.Checked = True
        Else
            Radio降順１.Checked = True
        End If

        ' With a remembered project number, the matching row is selected and scrolled into view,
        ' and GoTo L1 jumps past the reset. If no row matches or the grid is empty, the first
        ' row's selection is cleared when rows exist and DbMark is emptied. Without a remembered
        ' number, the last row is taken.
        If DbMark <> "" Then
            If DataGrid業務ＤＢ.Rows.Count = 0 Then
            Else
                '「前に使っていた業務日報ID」のフィールドを持ってくる
                For bb = 0 To DataGrid業務ＤＢ.Rows.Count - 1
                    If DbMark = DataGrid業務ＤＢ.Rows(bb).Cells(0).Value.ToString Then
                        DataGrid業務ＤＢ.Rows(bb).Selected = True
                        DbMarkname = DataGrid業務ＤＢ.Rows(bb).Cells(1).Value.ToString
                        DataGrid業務ＤＢ.FirstDisplayedScrollingRowIndex = bb
                        GoTo L1
                    End If
                Next bb
                DataGrid業務ＤＢ.Rows(0).Selected = False
            End If
            DbMark = ""
L1:
        Else
            If DataGrid業務ＤＢ.Rows.Count > 0 Then
                DataGrid業務ＤＢ.Rows(DataGrid業務ＤＢ.Rows.Count - 1).Selected = True
                DbMark = DataGrid業務ＤＢ.Rows(DataGrid業務ＤＢ.Rows.Count - 1).Cells(0).Value.ToString
                DbMarkname = DataGrid業務ＤＢ.Rows(DataGrid業務ＤＢ.Rows.Count - 1).Cells(1).Value.ToString
            End If
        End If
        'display文字
        GroupBox2.Text = DbMarkname
        GroupBox3.Text = DbMarkname

        ' An empty DbMark makes this look for DBG.mdb. When the project file is missing, 日報読込１
        ' still runs its marker logic for DbMark and blanks the fields, then both group boxes are
        ' disabled. Otherwise setting the second radio button leads, through DataGrid日報ソート, to the
        ' entries being loaded.
        dbhunbetu = Dir(DATADRIVE & "\DBG" & DbMark & ".mdb", FileAttribute.Normal)
        If dbhunbetu = "" Then
            NippoUMUchk = False
            日報読込１()
            DataGrid日報.DataSource = Nothing
            GroupBox2.Text = ""
            GroupBox3.Text = ""
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            ButtonＤ追加.Enabled = False
        Else
            NippoUMUchk = True
            If KankyoSettei(16) = "0" Then
                Radio昇順２.Checked = True
            Else
                Radio降順２.Checked = True
            End If
        End If

        DataHenkouChk = False

        Tuika_chk = False
        'コンボフォント
        ComboFont.Items.Clear()
        ' The two print-font choices; Button戻る_Click and Button印刷印刷_Click store 0 for the 明朝 face
        ' and 1 for any other.
        ComboFont.Items.Add("ＭＳ ゴシック")
        ComboFont.Items.Add("ＭＳ 明朝")
    End Sub


    ''' <summary>
    ''' Unsaved edits can cancel the close. Otherwise the markers this instance owns are deleted and
    ''' the settings array is written back, so the next start finds the same folder, sort orders,
    ''' project and column widths.
    ''' </summary>
    Private Sub GyomuNippoh_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Resume Next lets the settings still be written when a step fails. For example, after
        ' DataGrid日報.DataSource was set to Nothing, reading its Columns fails and that width slot
        ' keeps its old value.
        On Error Resume Next
        Dim deta As String
        DataHenkouChk = False
        日報変更チェック()
        If DataHenkouChk = True Then
            ' No is the default answer, so pressing Enter keeps the form open.
            If MessageBox.Show("ＤＡＴＡが、変更されています。" & vbCr & vbCr & "終了しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        'READ ONLY
        If HayaiMonoGati1 Then
            ' Markers are removed only by the instance that owns them, so another host's claim
            ' survives this close.
            deta = Dir(DATADRIVE & "\業務日報ＤＢ3.$$$", vbHidden)
            If deta <> "" Then
                SetAttr(DATADRIVE & "\業務日報ＤＢ3.$$$", vbNormal)
                Kill(DATADRIVE & "\業務日報ＤＢ3.$$$")
            End If
        End If
        If HayaiMonoGati2 Then
            deta = Dir(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$", vbHidden)
            If deta <> "" Then
                SetAttr(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$", vbNormal)
                Kill(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$")
            End If
        End If
        ' The bounds of a minimized or maximized window are not saved.
        If WindowState = FormWindowState.Normal Then
            KankyoSettei(5) = Me.Top
            KankyoSettei(6) = Me.Left
        End If
        KankyoSettei(10) = DATADRIVE
        ' 0 means ascending and 1 descending; Load maps these back onto the radio buttons.
        If Radio昇順１.Checked = True Then
            KankyoSettei(15) = "0"
        Else
            KankyoSettei(15) = "1"
        End If
        If Radio昇順２.Checked = True Then
            KankyoSettei(16) = "0"
        Else
            KankyoSettei(16) = "1"
        End If

        KankyoSettei(21) = DbMark

        ' Widths are stored as numbers in the string array and read back with Val.
        KankyoSettei(40) = DataGrid業務ＤＢ.Columns(0).Width '当ページのみ
        KankyoSettei(41) = DataGrid業務ＤＢ.Columns(1).Width '当ページのみ
        KankyoSettei(45) = DataGrid日報.Columns(0).Width  '当ページのみ
        KankyoSettei(46) = DataGrid日報.Columns(1).Width  '当ページのみ
        KankyoSettei(47) = DataGrid日報.Columns(2).Width  '当ページのみ
        KankyoSettei(48) = DataGrid日報.Columns(3).Width  '当ページのみ
        KankyoSettei(49) = DataGrid日報.Columns(4).Width  '当ページのみ
        ' Writes the whole array in the binary layout that FileGet reads at Load.
        FileOpen(1, KihonFolder & "\ＧＹＭ環境設定.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, KankyoSettei)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Defaults for a first run: data folder under My Documents, ascending sorts, no remembered
    ''' project (0), no printer, 明朝 print font (31 = 0), page numbers on (32 = 1), and starting
    ''' column widths in pixels for the two grids.
    ''' </summary>
    Private Sub 初期環境設定()
        KankyoSettei(0) = ""
        KankyoSettei(5) = ""
        KankyoSettei(6) = ""
        KankyoSettei(10) = KihonFolder
        KankyoSettei(15) = "0"
        KankyoSettei(16) = "0"
        KankyoSettei(21) = "0"
        KankyoSettei(30) = ""
        KankyoSettei(31) = "0"
        KankyoSettei(32) = "1"

        KankyoSettei(40) = "100"
        KankyoSettei(41) = "278"
        KankyoSettei(45) = "50"
        KankyoSettei(46) = "100"
        KankyoSettei(47) = "200"
        KankyoSettei(48) = "100"
        KankyoSettei(49) = "200"
    End Sub

    ''' <summary>
    ''' Copies settings into working variables. A project number of 0 or empty means none, so Load
    ''' then picks the last project in the list. Any error shows a message pointing to the
    ''' settings-reset menu entry instead of stopping startup.
    ''' </summary>
    Private Sub 環境設定読込()
        On Error GoTo L0
        DATADRIVE = KankyoSettei(10)
        pinsatu = KankyoSettei(30)
        If KankyoSettei(31) = "0" Then
            PinsatuMoji = "ＭＳ 明朝"
        Else
            PinsatuMoji = "ＭＳ ゴシック"
        End If
        If KankyoSettei(21) = "0" Or KankyoSettei(21) = "" Then
            DbMark = ""
        Else
            DbMark = KankyoSettei(21)

        End If
        Exit Sub
L0:
        MessageBox.Show("環境設定の読込に不具合が生じました。" & vbCr & vbCr & "環境設定の内容を削除し、デフォルトの状態で起動するように" & vbCr & "しましょう。" & vbCr & vbCr & "「ファイル」の「環境設定削除」より操作可能", "環境設定読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
    ''' <summary>
    ''' Reloads the project list in the order of the checked radio button and reselects the project
    ''' in DbMark. Switching radios raises CheckedChanged on both buttons, so the list loads twice;
    ''' Button削除_Click also calls this directly.
    ''' </summary>
    Private Sub DataGrid業務ＤＢソート(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio昇順１.CheckedChanged, Radio降順１.CheckedChanged
        Dim Cmd As OleDbCommand
        Dim Adapter As OleDbDataAdapter
        Dim DTable As DataTable
        Dim StrSQL As String = ""
        Dim DbMarkPoint As Integer
        Dim ConText As String
        ConText = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務日報ＤＢ3.mdb"
        Dim OCon As OleDbConnection = New OleDbConnection(ConText)

        Cmd = OCon.CreateCommand

        Adapter = New OleDbDataAdapter(Cmd)
        DTable = New DataTable

        StrSQL = "SELECT 設計番号, 工事名称 FROM 業務日報ＤＢ"
        If Radio昇順１.Checked = True Then
            StrSQL &= " ORDER BY 設計番号 ASC"
        Else
            StrSQL &= " ORDER BY 設計番号 DESC"
        End If
        Cmd.CommandText = StrSQL

        ' Fill opens and closes the connection itself, so no Open call is needed.
        Adapter.Fill(DTable)
        DataGrid業務ＤＢ.DataSource = DTable
        DTable.Dispose()
        Adapter.Dispose()
        Cmd.Dispose()
        OCon.Dispose()

        ' Column widths are applied only when the list has rows.
        If DataGrid業務ＤＢ.Rows.Count = 0 Then
            Exit Sub
        End If
        DataGrid業務ＤＢ.Columns(0).Width = Val(KankyoSettei(40)) '当ページのみ
        DataGrid業務ＤＢ.Columns(1).Width = Val(KankyoSettei(41))

        ' A match selects, names and scrolls to that row and ends the method; otherwise the first
        ' row's selection is cleared so no project looks chosen.
        For DbMarkPoint = 0 To DataGrid業務ＤＢ.Rows.Count - 1
            'display文字
            If DbMark = DataGrid業務ＤＢ.Rows(DbMarkPoint).Cells(0).Value.ToString Then
                DataGrid業務ＤＢ.Rows(DbMarkPoint).Selected = True
                DbMarkname = DataGrid業務ＤＢ.Rows(DbMarkPoint).Cells(1).Value.ToString
                DataGrid業務ＤＢ.FirstDisplayedScrollingRowIndex = DbMarkPoint
                Exit Sub
            End If
        Next DbMarkPoint
        If DataGrid業務ＤＢ.Rows.Count > 0 Then
            DataGrid業務ＤＢ.Rows(0).Selected = False
        End If
    End Sub

    ''' <summary>
    ''' Re-sorts entries only when the selected project's file exists, then rebinds through 業務日報読込
    ''' and shows the newest entry through 日報読込２.
    ''' </summary>
    Private Sub DataGrid日報ソート(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio昇順２.CheckedChanged, Radio降順２.CheckedChanged
        Dim angojikanwork As String
        angojikanwork = Dir(DATADRIVE & "\DBG" & DbMark & ".mdb", FileAttribute.Normal)
        If angojikanwork = "" Then
            Exit Sub
        End If
        業務日報読込()
        日報読込２()

    End Sub

    ''' <summary>
    ''' Moves this instance's project marker to DbMark, then binds DataGrid日報 to the 業務日報 table
    ''' sorted by date and selects the newest entry.
    ''' </summary>
    Private Sub 業務日報読込()
        Dim Cmd As OleDbCommand
        Dim Adapter As OleDbDataAdapter
        Dim DTable As DataTable
        Dim StrSQL As String = ""
        Dim ConText As String
        Dim deta As String
        'データ修正発見
        If HayaiMonoGati2 Then
            ' The marker held for the previous project is deleted first. When DbMark names that
            ' same project, the check below finds no file and recreates it, so reloading keeps the
            ' claim.
            deta = Dir(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$", vbHidden)
            If deta <> "" Then
                SetAttr(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$", vbNormal)
                Kill(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$")
            End If
        End If
        ' Same claim rule as the project-list marker: no marker, or one written by this host, lets
        ' this instance write to the project, while another host's marker makes that project
        ' read-only. The button handlers also test HayaiMonoGati2, so the flag, not only the
        ' button state, is what blocks writes.
        deta = Dir(DATADRIVE & "\DBG" & DbMark & ".$$$", FileAttribute.Hidden)
        If deta = "" Then
            HayaiMonoGati2 = True
            HayaiMonoGati2Name = DbMark
            FileOpen(1, DATADRIVE & "\DBG" & DbMark & ".$$$", OpenMode.Output)
            PrintLine(1, Hostname)
            PrintLine(1, KidoTime)
            FileClose(1)
            SetAttr(DATADRIVE & "\DBG" & DbMark & ".$$$", vbHidden)
        Else
            SetAttr(DATADRIVE & "\DBG" & DbMark & ".$$$", vbNormal)
            FileOpen(1, DATADRIVE & "\DBG" & DbMark & ".$$$", OpenMode.Input)
            zz(0) = LineInput(1)
            zz(1) = LineInput(1)
            FileClose(1)
            SetAttr(DATADRIVE & "\DBG" & DbMark & ".$$$", vbHidden) ''-2147483642 repairでも暗号化ファイルは属性変更不可
            If zz(0) = Hostname Then
                HayaiMonoGati2 = True
                HayaiMonoGati2Name = DbMark
                ButtonＤ追加.Enabled = True
                ButtonＤ更新.Enabled = True
                ButtonＤ削除.Enabled = True
            Else
                ButtonＤ追加.Enabled = False
                ButtonＤ更新.Enabled = False
                ButtonＤ削除.Enabled = False
                HayaiMonoGati2 = False
                HayaiMonoGati2Name = ""
                MessageBox.Show("既に、このデーターベースは、" & vbCr & "他のユーザーによって開かれています。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
        ConText = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\DBG" & DbMark & ".mdb"
        Dim OCon As OleDbConnection = New OleDbConnection(ConText)

        Cmd = OCon.CreateCommand

        Adapter = New OleDbDataAdapter(Cmd)
        DTable = New DataTable

        StrSQL = "SELECT ID, 年月日, 表題, 記入者, メモ FROM 業務日報"
        If Radio昇順２.Checked = True Then
            StrSQL &= " ORDER BY 年月日 ASC"
        Else
            StrSQL &= " ORDER BY 年月日 DESC"
        End If
        Cmd.CommandText = StrSQL

        ' Column 0 is the ID, which 日報読込２ reads into bMark.
        Adapter.Fill(DTable)
        DataGrid日報.DataSource = DTable
        DTable.Dispose()
        Adapter.Dispose()
        Cmd.Dispose()
        OCon.Dispose()

        DataGrid日報.Columns(0).Width = Val(KankyoSettei(45))
        DataGrid日報.Columns(1).Width = Val(KankyoSettei(46))
        DataGrid日報.Columns(2).Width = Val(KankyoSettei(47))
        DataGrid日報.Columns(3).Width = Val(KankyoSettei(48))
        DataGrid日報.Columns(4).Width = Val(KankyoSettei(49))
        DataGrid日報.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Ascending order puts the newest date last and descending puts it first, so either branch
        ' selects and scrolls to the newest entry, which 日報読込２ then loads.
        If Radio昇順２.Checked = True Then
            If DataGrid日報.Rows.Count > 0 Then
                DataGrid日報.Rows(DataGrid日報.Rows.Count - 1).Selected = True
            End If
            If DataGrid日報.Rows.Count > 0 Then
                DataGrid日報.FirstDisplayedScrollingRowIndex = DataGrid日報.Rows.Count - 1
            End If
        Else
            If DataGrid日報.Rows.Count > 0 Then
                DataGrid日報.Rows(0).Selected = True
            End If
            If DataGrid日報.Rows.Count > 0 Then
                DataGrid日報.FirstDisplayedScrollingRowIndex = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Claims the project marker as 業務日報読込 does, then puts the entry side into its empty state:
    ''' fields blank and disabled, with only adding available.
    ''' </summary>
    Private Sub 日報読込１()
        Dim deta As String
        If HayaiMonoGati2 Then
            deta = Dir(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$", vbHidden)
            If deta <> "" Then
                SetAttr(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$", vbNormal)
                Kill(DATADRIVE & "\DBG" & HayaiMonoGati2Name & ".$$$")
            End If
        End If
        deta = Dir(DATADRIVE & "\DBG" & DbMark & ".$$$", FileAttribute.Hidden)
        If deta = "" Then
            HayaiMonoGati2 = True
            HayaiMonoGati2Name = DbMark
            FileOpen(1, DATADRIVE & "\DBG" & DbMark & ".$$$", OpenMode.Output)
            PrintLine(1, Hostname)
            PrintLine(1, KidoTime)
            FileClose(1)
            SetAttr(DATADRIVE & "\DBG" & DbMark & ".$$$", vbHidden)
        Else
            '元持ち主確認
            SetAttr(DATADRIVE & "\DBG" & DbMark & ".$$$", vbNormal)
            FileOpen(1, DATADRIVE & "\DBG" & DbMark & ".$$$", OpenMode.Input)
            zz(0) = LineInput(1)
            zz(1) = LineInput(1)
            FileClose(1)
            SetAttr(DATADRIVE & "\DBG" & DbMark & ".$$$", vbHidden) ''-2147483642 repairでも暗号化ファイルは属性変更不可
            If zz(0) = Hostname Then
                HayaiMonoGati2 = True
                HayaiMonoGati2Name = DbMark
                ButtonＤ追加.Enabled = True
                ButtonＤ更新.Enabled = True
                ButtonＤ削除.Enabled = True
            Else
                ButtonＤ追加.Enabled = False
                ButtonＤ更新.Enabled = False
                ButtonＤ削除.Enabled = False
                HayaiMonoGati2 = False
                HayaiMonoGati2Name = ""
                MessageBox.Show("既に、このデーターベースは、" & vbCr & "他のユーザーによって開かれています。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Text年月日.Text = ""
        Combo記入者.Text = ""
        Combo表題.Text = ""
        Text日報.Text = ""
        Text年月日.Enabled = False
        Combo記入者.Enabled = False
        Combo表題.Enabled = False
        Text日報.Enabled = False
        ButtonToday.Enabled = False
        Button記入者追加.Enabled = False
        Button記入者削除.Enabled = False
        Button表題追加.Enabled = False
        Button表題削除.Enabled = False

        ' Add stays enabled even without the marker; ButtonＤ追加_Click refuses it when
        ' HayaiMonoGati2 is False.
        ButtonＤ追加.Enabled = True
        ButtonＤ更新.Enabled = False
        ButtonＤ削除.Enabled = False
        ButtonＤ印刷.Enabled = False

        ' Snapshot of the blank fields, so 日報変更チェック reports no change until the user types.
        WorkDbData(0) = Text年月日.Text
        WorkDbData(1) = Combo表題.Text
        WorkDbData(2) = Combo記入者.Text
        WorkDbData(3) = Text日報.Text

    End Sub
    ''' <summary>
    ''' Copies the selected entry into the edit fields, records its ID in bMark and enables editing.
    ''' With no rows it falls back to 日報読込１; with rows but none selected, the fields keep what they
    ''' showed and that is what gets snapshotted.
    ''' </summary>
    Private Sub 日報読込２()
        Dim f_find As Integer
        Dim 工事名 As String
        If DataGrid日報.Rows.Count = 0 Then
            日報読込１()
            Exit Sub
        End If
        For f_find = 0 To DataGrid日報.Rows.Count - 1
            If DataGrid日報.Rows(f_find).Selected Then
                ' Val turns the ID text into a number, which then identifies the row for later
                ' updates and deletes.
                bMark = Val(DataGrid日報.Rows(f_find).Cells(0).Value.ToString)
                工事名 = DataGrid日報.Rows(f_find).Cells(1).Value.ToString
                ' The date cell's text is cut at its first space, dropping any time part, and the
                ' sentinel date checked next is shown as an empty field.
                If InStr(工事名, " ") > 0 Then
                    工事名 = Microsoft.VisualBasic.Left(工事名, InStr(工事名, " ") - 1)
                End If
                If 工事名 = "1900/01/01" Then
                    工事名 = ""
                End If
                Text年月日.Text = 工事名
                Combo表題.Text = DataGrid日報.Rows(f_find).Cells(2).Value.ToString
                Combo記入者.Text = DataGrid日報.Rows(f_find).Cells(3).Value.ToString
                Text日報.Text = DataGrid日報.Rows(f_find).Cells(4).Value.ToString
                Exit For
            End If
        Next f_find
        Text年月日.Enabled = True
        Combo記入者.Enabled = True
        Combo表題.Enabled = True
        Text日報.Enabled = True
        ButtonToday.Enabled = True
        Button記入者追加.Enabled = True
        Button記入者削除.Enabled = True
        Button表題追加.Enabled = True
        Button表題削除.Enabled = True

        ButtonＤ追加.Enabled = True

        ButtonＤ更新.Enabled = True
        ButtonＤ削除.Enabled = True
        ' Printing is enabled only when the registry value equals this literal.
        If PassWord = "LICENSE-KEY-PLACEHOLDER" Then
            ButtonＤ印刷.Enabled = True
        End If

        ' Snapshot taken after loading, so only the user's edits count as changes.
        WorkDbData(0) = Text年月日.Text
        WorkDbData(1) = Combo表題.Text
        WorkDbData(2) = Combo記入者.Text
        WorkDbData(3) = Text日報.Text
    End Sub
    ''' <summary>
    ''' Sets DataHenkouChk to True at the first of the four fields that differs from WorkDbData,
    ''' otherwise to False. The comparison is exact text, so even a whitespace change counts.
    ''' </summary>
    Private Sub 日報変更チェック()

        If WorkDbData(0) <> Text年月日.Text Then
            DataHenkouChk = True
            Exit Sub
        End If
        If WorkDbData(1) <> Combo表題.Text Then
            DataHenkouChk = True
            Exit Sub
        End If
        If WorkDbData(2) <> Combo記入者.Text Then
            DataHenkouChk = True
            Exit Sub
        End If
        If WorkDbData(3) <> Text日報.Text Then
            DataHenkouChk = True
            Exit Sub
        End If
        DataHenkouChk = False
    End Sub

    ''' <summary>
    ''' Switches the selected project. It first offers to save an edit, then reads the clicked row
    ''' into DbMark and DbMarkname. The entry side is then created, emptied or loaded depending on
    ''' whether DBG&lt;number&gt;.mdb exists and has rows.
    ''' </summary>
    Private Sub DataGrid業務ＤＢ_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid業務ＤＢ.CellClick
        Dim angojikanwork As String
        Dim Agwork As String

        ' Any runtime error in this handler, such as a project file held open elsewhere, ends in
        ' the in-use message instead of an unhandled exception.
        On Error GoTo L0
        'データ修正有り チェック処理
        If NippoUMUchk = False Then
        Else
            ' An unsaved edit must be saved before DbMark changes below, because 日報更新登録 writes to
            ' the DBG file named by DbMark. As on the entry grid, it is offered only while this
            ' instance holds that project's lock.
            DataHenkouChk = False
            日報変更チェック()
            If DataHenkouChk = True And HayaiMonoGati2 Then
                If MessageBox.Show("ＤＡＴＡが、変更されています。" & vbCr & vbCr & "更新しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    日報更新登録()
                    'データ修正
                    MessageBox.Show("ＤＡＴＡを更新しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
        Dim GGGGG As Integer
        ' The row comes from CurrentCell, not from the event arguments, which is why
        ' Button削除_Click sets CurrentCell before calling this handler with Nothing. Trim strips
        ' padding from the number before it goes into file names.
        GGGGG = DataGrid業務ＤＢ.CurrentCell.RowIndex
        DbMark = Trim(DataGrid業務ＤＢ.Rows(GGGGG).Cells(0).Value.ToString)
        DbMarkname = DataGrid業務ＤＢ.Rows(GGGGG).Cells(1).Value.ToString
        angojikanwork = Dir(DATADRIVE & "\DBG" & DbMark & ".mdb", FileAttribute.Normal)
        ' Only the holder of the main lock may create a missing project database, by copying the
        ' template 業務日報3DF.mdb from the start folder. Other hosts just see the report side disabled.
        If angojikanwork = "" Then
            '業務日報の確認 なし
            If HayaiMonoGati1 = False Then
                MessageBox.Show("ここには、選択された業務日報の" & vbCr & "データーベースがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                NippoUMUchk = False
                Text年月日.Text = ""
                Text日報.Text = ""
                Combo記入者.Text = ""
                Combo表題.Text = ""
                DataGrid日報.DataSource = Nothing
                GroupBox2.Text = ""
                GroupBox3.Text = ""
                GroupBox2.Enabled = False
                GroupBox3.Enabled = False
            Else
                If MessageBox.Show("ここには、選択された業務日報の" & vbCr & "データーベースがありません。" & vbCr & vbCr & "作成しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Agwork = Dir(Application.StartupPath & "\業務日報3DF.mdb", FileAttribute.Normal)
                    If Agwork = "" Then
                        MessageBox.Show("WellaRa.exeの起動フォルダの中に、" & vbCr & "業務日報3DF.mdbが無いので、作成できません。" & vbCr & vbCr & "インストール時には、同じフォルダに入っています。" & vbCr & "もう一度、探してみてください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        NippoUMUchk = False
                        Text年月日.Text = ""
                        Text日報.Text = ""
                        Combo記入者.Text = ""
                        Combo表題.Text = ""
                        DataGrid日報.DataSource = Nothing
                        GroupBox2.Text = ""
                        GroupBox3.Text = ""
                        GroupBox2.Enabled = False
                        GroupBox3.Enabled = False
                        Exit Sub
                    End If

                    ' The copied template gives the new project an empty 業務日報 table; 業務日報読込 claims
                    ' its marker and binds the grid, and 日報読込１ resets the fields.
                    FileCopy(Application.StartupPath & "\業務日報3DF.mdb", DATADRIVE & "\DBG" & DbMark & ".mdb")
                    NippoUMUchk = True
                    業務日報読込()
                    日報読込１()
                Else
                    NippoUMUchk = False
                    Text年月日.Text = ""
                    Text日報.Text = ""
                    Combo記入者.Text = ""
                    Combo表題.Text = ""
                    DataGrid日報.DataSource = Nothing
                    GroupBox2.Text = ""
                    GroupBox3.Text = ""
                    GroupBox2.Enabled = False
                    GroupBox3.Enabled = False

                End If
            End If

        Else
            ' The file exists: its rows are counted by a separate query first, because an empty
            ' project takes the 日報読込１ path without binding the grid.
            NippoUMUchk = True
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            Dim Cmd As OleDbCommand
            Dim Adapter As OleDbDataAdapter
            Dim DTable As DataTable

            Dim ConText As String
            ConText = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\DBG" & DbMark & ".mdb"
            Dim OCon As OleDbConnection = New OleDbConnection(ConText)

            Cmd = OCon.CreateCommand

            Adapter = New OleDbDataAdapter(Cmd)
            DTable = New DataTable

            Cmd.CommandText = "SELECT * FROM 業務日報"

            Adapter.Fill(DTable)
            ' Empty project: 日報読込１ claims the marker and the grid is unbound, leaving only adding
            ' available.
            If DTable.Rows.Count = 0 Then
                '未入力
                日報読込１()

                DTable.Dispose()  '0406
                Adapter.Dispose()
                Cmd.Dispose()
                OCon.Dispose()

                DataGrid日報.DataSource = Nothing
                GroupBox2.Text = DbMarkname
                GroupBox3.Text = DbMarkname
                Exit Sub
            Else
                DTable.Dispose()  '0406
                Adapter.Dispose()
                Cmd.Dispose()
                OCon.Dispose()

                業務日報読込()
                日報読込２()
                ' Captions are set after loading so they name the newly selected project.
                GroupBox2.Text = DbMarkname
                GroupBox3.Text = DbMarkname
            End If

        End If
        Exit Sub
L0:
        MessageBox.Show("既に他のユーザーが、使用している可能性があります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The save happens before 日報読込２ because bMark still holds the previously shown entry's ID
    ''' until 日報読込２ replaces it; in the reverse order the edit would be written to the clicked
    ''' entry. Declining, or lacking the marker, discards the edit when the fields are reloaded.
    ''' </summary>
    Private Sub DataGrid日報_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid日報.CellClick
        'データ修正有り チェック処理
        DataHenkouChk = False
        日報変更チェック()
        If DataHenkouChk = True Then
            If HayaiMonoGati2 Then
                If MessageBox.Show("ＤＡＴＡが、変更されています。" & vbCr & vbCr & "更新しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    日報更新登録()
                    MessageBox.Show("ＤＡＴＡを更新しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
        '日報変更ない場合セレクター変更に伴う、ドロー
        日報読込２()
    End Sub

    ''' <summary>
    ''' Starts add mode instead of inserting: the fields are cleared and enabled, and the record is
    ''' written only when ButtonＤ更新 is pressed while Tuika_chk is set.
    ''' </summary>
    Private Sub ButtonＤ追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＤ追加.Click
        ' An empty caption means no project is selected.
        If GroupBox3.Text = "" Then
            MessageBox.Show("工事名がないので、追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If HayaiMonoGati2 = False Then
            MessageBox.Show("優先権がないので、追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("DATAを追加する準備をします。" & vbCr & "入力後、「DATA更新」で、確定" & vbCr & "しますので、必ず押して下さい。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        Tuika_chk = True
        Text年月日.Text = ""
        Combo記入者.Text = ""
        Combo表題.Text = ""
        Text日報.Text = ""
        Text年月日.Enabled = True
        Combo記入者.Enabled = True
        Combo表題.Enabled = True
        Text日報.Enabled = True
        ButtonToday.Enabled = True
        Button記入者追加.Enabled = True
        Button記入者削除.Enabled = True
        Button表題追加.Enabled = True
        Button表題削除.Enabled = True
        ButtonＤ追加.Enabled = False
        ButtonＤ更新.Enabled = True
        ButtonＤ削除.Enabled = False
        ButtonＤ印刷.Enabled = False
        ' Disabling these group boxes stops selection changes in the middle of an add;
        ' ButtonＤ更新_Click enables them again after the insert.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Commits either the pending add or an edit of the entry in bMark, then reloads the grid
    ''' through 業務日報読込. The fields are not reloaded afterwards, so they keep the saved text, which
    ''' matches the snapshot the save step took.
    ''' </summary>
    Private Sub ButtonＤ更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＤ更新.Click
        '更新も追加も同じ
        If GroupBox3.Text = "" Then
            MessageBox.Show("工事名がないので、更新できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If HayaiMonoGati2 = False Then
            MessageBox.Show("優先権がないので、更新できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A blank date is refused here, so the date-less INSERT variants in 日報追加登録 are not reached
        ' from this button.
        If Text年月日.Text = "" Then
            MessageBox.Show("年月日が書かれていませんので、" & vbCr & "終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Tuika_chk = True Then
            If MessageBox.Show("ＤＡＴＡを追加登録します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If
            日報追加登録()
            Text年月日.Enabled = True
            Combo記入者.Enabled = True
            Combo表題.Enabled = True
            Text日報.Enabled = True
            ButtonToday.Enabled = True
            Button記入者追加.Enabled = True
            Button記入者削除.Enabled = True
            Button表題追加.Enabled = True
            Button表題削除.Enabled = True

            ButtonＤ追加.Enabled = True

            ButtonＤ更新.Enabled = True
            ButtonＤ削除.Enabled = True
            If PassWord = "LICENSE-KEY-PLACEHOLDER" Then
                ButtonＤ印刷.Enabled = True
            End If
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            MessageBox.Show("ＤＡＴＡを追加登録しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If MessageBox.Show("ＤＡＴＡを更新します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If
            日報更新登録()
            'データ修正
            MessageBox.Show("ＤＡＴＡを更新しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        業務日報読込()
        If Tuika_chk = True Then
            ' The new entry has the highest ID: the next DATA更新 or DATA削除 acts on it.
            For Each r As DataGridViewRow In DataGrid日報.Rows
                ' Example: with IDs 3, 7 and 12 in the grid and bMark at 7, bMark becomes 12.
                bMark = Math.Max(bMark, Val(r.Cells(0).Value.ToString))
            Next
        End If
        Tuika_chk = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes the entry in bMark after 日報削除, which itself reloads the grid, then shows the newest
    ''' remaining entry, or the empty state when none remain.
    ''' </summary>
    Private Sub ButtonＤ削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＤ削除.Click
        If GroupBox3.Text = "" Then
            MessageBox.Show("工事名がないので、削除できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If HayaiMonoGati2 = False Then
            MessageBox.Show("優先権がないので、削除できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show("DATAを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        日報削除()
        業務日報読込()
        If DataGrid日報.Rows.Count = 0 Then
            日報読込１()
        Else
            日報読込２()
        End If
        MessageBox.Show("ＤＡＴＡを削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Opens the print panel instead of printing. It lists the installed printers, restores the
    ''' saved printer, font and page-number choices, and disables the three group boxes until
    ''' Button戻る_Click.
    ''' </summary>
    Private Sub ButtonＤ印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＤ印刷.Click
        Dim PsinsatuList As Object
        Dim ppk As Integer
        If DataGrid日報.Rows.Count = 0 Then
            Exit Sub
        End If

        On Error GoTo L0

        ' Centres the panel within the form.
        Panel印刷.Top = (Me.Height - Panel印刷.Height) / 2
        Panel印刷.Left = (Me.Width - Panel印刷.Width) / 2
        Panel印刷.Visible = True
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        GroupBox3.Enabled = False
        プリンター列挙List.Items.Clear()
        Comboプリンター.Items.Clear()
        ' Printer names pass through the hidden list into the combo; an error while enumerating
        ' leads to the printer message at L0.
        For Each Printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(Printer)
        Next
        If プリンター列挙List.Items.Count > 0 Then
            For ppk = 0 To プリンター列挙List.Items.Count - 1
                PsinsatuList = プリンター列挙List.Items(ppk).ToString

                Comboプリンター.Items.Add(PsinsatuList)
            Next ppk
        End If
        プリンター列挙List.Items.Clear()
        pinsatu = KankyoSettei(30)
        Comboプリンター.Text = pinsatu


        Radio表示プレビュー.Checked = True
        If KankyoSettei(31) = "0" Then
            InsatuFont = "ＭＳ 明朝"
        Else
            InsatuFont = "ＭＳ ゴシック"
        End If
        ComboFont.Text = InsatuFont
        ' Only 2 turns page numbers off, so both the default 1 and an empty slot show them.
        If KankyoSettei(32) <> "2" Then
            Checkページ番号.Checked = True
        Else
            Checkページ番号.Checked = False
        End If

        Exit Sub
L0:
        MessageBox.Show("接続されているプリンター内容が、" & vbCr & "読み込みできません。" & vbCr & vbCr & "Windowsのコントロールパネル「プリンター」で" & vbCr & "設定内容を確認して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Stores the panel's choices in KankyoSettei, which FormClosing writes to disk. The font saved
    ''' is InsatuFont, which takes the combo's value only when 業務日報印刷 draws a page.
    ''' </summary>
    Private Sub Button戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click
        KankyoSettei(30) = Comboプリンター.Text
        If InsatuFont = "ＭＳ 明朝" Then
            KankyoSettei(31) = "0"
        Else
            KankyoSettei(31) = "1"
        End If
        If Checkページ番号.Checked = True Then
            KankyoSettei(32) = "1"
        Else
            KankyoSettei(32) = "2"
        End If
        Panel印刷.Visible = False
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        GroupBox3.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks the printer name against the listed printers and picks A4 paper. It then records the
    ''' printable area in millimetres and either prints directly or shows a maximized preview.
    ''' </summary>
    Private Sub Button印刷印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button印刷印刷.Click
        Dim ppk As Integer
        Dim p_size As System.Drawing.Printing.PaperSize
        On Error GoTo L2
        pinsatu = Trim(Comboプリンター.Text)
        If pinsatu = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Typed text that matches no listed printer is rejected; GoTo Ls continues once a match is
        ' found.
        If Comboプリンター.Items.Count > 0 Then
            For ppk = 0 To Comboプリンター.Items.Count - 1
                If Comboプリンター.Items(ppk).ToString = pinsatu Then
                    GoTo Ls
                End If
            Next ppk
        End If
        MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
Ls:
        PrintDocument1.PrinterSettings.PrinterName = pinsatu
        用紙選択List.Items.Clear()
        ' The first paper size whose text contains A4 is used; a printer without one is refused.
        For Each p_size In PrintDocument1.PrinterSettings.PaperSizes
            用紙選択List.Items.Add(p_size)
        Next
        If 用紙選択List.Items.Count > 0 Then
            For ppk = 0 To 用紙選択List.Items.Count - 1
                If InStr(用紙選択List.Items(ppk).ToString, "A4") > 0 Then
                    用紙選択List.SelectedIndex = ppk
                    GoTo L0
                End If
            Next ppk
        End If
        MessageBox.Show("選択したプリンターでは、" & vbCr & "Ａ４版に印刷できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
L0:
        PrintDocument1.PrinterSettings.Copies = 1
        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrOffsetX = 0
        PrOffsetY = 0
        ' PrintableArea is in hundredths of an inch and 0.254 converts to millimetres: a left
        ' offset of 25 becomes 6.35, rounded to 6.
        PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0) '(1インチ = 25.4mm)
        PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0) '(1インチ = 25.4mm)
        PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0) '(1インチ = 25.4mm)
        PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0) '(1インチ = 25.4mm)
        ' Reset here and again in BeginPrint, which runs at the start of each print pass, so every
        ' pass, including printing from the preview, starts at page 0.
        PeNo = 0
        PeCount = 0
        If Radio表示印刷.Checked = True Then
            PrintDocument1.DocumentName = "業務日報印刷"
            PrintDocument1.Print()
        Else
            If Radio表示プレビュー.Checked = True Then

                PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                PrintPreviewDialog1.WindowState = FormWindowState.Maximized

                PrintDocument1.DefaultPageSettings.Landscape = False
                PrintDocument1.DocumentName = "業務日報刷"
                PrintPreviewDialog1.Document = PrintDocument1
                PrintPreviewDialog1.UseAntiAlias = True

                PrintPreviewDialog1.ShowDialog()

            End If
        End If
        ' The printer and font used are kept for the next session.
        KankyoSettei(30) = Trim(Comboプリンター.Text)
        If InsatuFont = "ＭＳ 明朝" Then
            KankyoSettei(31) = "0"
        Else
            KankyoSettei(31) = "1"
        End If

        Exit Sub
L2:
        MessageBox.Show("プリンターの選択が、できません。" & vbCr & vbCr & "このＰＣに接続されているプリンターを" & vbCr & "見直して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

    End Sub
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PeNo = 0
        PeCount = 0
    End Sub

    ''' <summary>
    ''' Prints two entries per page in grid order. While more rows remain than this page and the
    ''' earlier ones can hold, the page takes two rows and asks for another; otherwise it takes the
    ''' rest. With 5 rows: page 0 prints rows 0-1 (5 &gt; 2) and page 1 rows 2-3 (5 &gt; 4). On page
    ''' 2, 5 &gt; 6 fails, so PeNo = 5-1-4 = 0 and only row 4 prints.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim ipCount As Integer = 0
        If DataGrid日報.Rows.Count > (2 + PeCount * 2) Then
            PeNo = 1
        Else
            '最後
            PeNo = DataGrid日報.Rows.Count - 1 - PeCount * 2
            ipCount = 1
        End If
        業務日報印刷(e.Graphics)
        If ipCount = 1 Then
            e.HasMorePages = False
        Else

            e.HasMorePages = True
            ' Advanced only after drawing, because 業務日報印刷 reads PeCount for both the rows and the
            ' page number.
            PeCount = PeCount + 1
        End If
    End Sub
    '二行日報の文字列取得

    Private Sub TextHenkan()
        ' Splits TextHenkanMoji into printable lines in SyokenPrint. It first splits at the text's
        ' own line breaks, then wraps each line to text_moji bytes, and stops at 25 lines.
        Dim text_length
        Dim i
        Dim aa(30) As String
        Dim bb As Integer
        Dim cc As Integer
        Dim dd As Integer
        Dim TextHenkanFileName As String = ""
        ' Only slots 0 to 10 are blanked; the drawing loop reads no further than SyokenPrintCount,
        ' so older text past that is not printed.
        For dd = 0 To 10
            SyokenPrint(dd) = ""
        Next dd
        SyokenPrintCount = 0
        If TextHenkanMoji = "" Then
            Exit Sub
        End If

        ' Writing the text to a temp file and reading it back with LineInput splits it at its line
        ' breaks; at most 31 lines are kept.
        TextHenkanFileName = TempPath & "TextDBHenkan.txt"
        FileOpen(1, TextHenkanFileName, OpenMode.Output)
        Print(1, TextHenkanMoji)
        FileClose(1)

        bb = 0
        FileOpen(1, TextHenkanFileName, OpenMode.Input)
        Do Until EOF(1)
            aa(bb) = LineInput(1)
            bb = bb + 1
            If bb = 31 Then
                Exit Do
            End If
        Loop
        FileClose(1)

        cc = 0

        For dd = 0 To bb - 1

            Do While True
                ' Width is measured in bytes of the system's default ANSI encoding, so a character
                ' needing two bytes there counts as two.
                text_length = System.Text.Encoding.Default.GetByteCount(aa(dd))
                If text_length <= text_moji Then
                    Exit Do
                End If
                Dim Flag_bai As Object = 0
                ' Adds characters until the byte sum reaches the limit: exactly 80 keeps character
                ' i, while going past it keeps i-1. For example, 39 two-byte characters make 78
                ' and a 40th brings the sum to 80, so 40 are kept. A one-byte 40th (79) followed
                ' by a two-byte 41st (81) also keeps 40.
                For i = 1 To Len(aa(dd))
                    Flag_bai = Flag_bai + System.Text.Encoding.Default.GetByteCount(Mid(aa(dd), i, 1))
                    If Flag_bai = text_moji Then
                        SyokenPrint(cc) = Microsoft.VisualBasic.Left(aa(dd), i)
                        GoTo L0
                    ElseIf Flag_bai > text_moji Then
                        SyokenPrint(cc) = Microsoft.VisualBasic.Left(aa(dd), i - 1)
                        GoTo L0
                    End If
                Next i
L0:
                ' The remainder continues after the cut with its leading spaces removed, and the
                ' loop wraps it again.
                aa(dd) = LTrim(Mid(aa(dd), Len(SyokenPrint(cc)) + 1))
                cc = cc + 1
                SyokenPrintCount = cc
                ' At 25 lines wrapping stops and the rest of the text is dropped.
                If cc = 25 Then
                    GoTo O1
                End If

            Loop

            If cc = 25 Then
                GoTo O1
            End If
            ' The remainder, now within the limit, becomes one line.
            SyokenPrint(cc) = aa(dd)
            cc = cc + 1

            SyokenPrintCount = cc
        Next dd

O1:
        If SyokenPrintCount > 25 Then SyokenPrintCount = 25

    End Sub


    ''' <summary>
    ''' Draws one page in millimetres: the title and project name above a table 180 mm wide, then
    ''' one block per entry for rows PeCount*2 to PeCount*2+PeNo, and optionally a centred page
    ''' number.
    ''' </summary>
    Private Sub 業務日報印刷(ByVal g As System.Drawing.Graphics)
        Dim Mojifont As System.Drawing.Font

        Dim p As Integer = 0, ip As Integer = 0, PrTTop As Single = 0
        '##
        Dim p_TX As Single = 0, p_TY As Single = 0, ei_goo As Single = 0, p_haba As Single = 0
        ' The font is read from the combo on every page, which is how InsatuFont picks up the
        ' user's choice.
        InsatuFont = ComboFont.Text
        '##
        Dim S_pen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim S_Brush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        '##
        Dim mojisize As Single
        mojisize = 9
        Mojifont = New System.Drawing.Font(InsatuFont, mojisize, FontStyle.Regular)

        Dim PrBA As Single
        Dim PrBW As Single

        '## 文字列関係
        Dim m As System.Drawing.StringFormat = New StringFormat
        Dim p_size As System.Drawing.SizeF

        Dim i As Integer
        p = 0
        ip = 0
        ' All coordinates and sizes below are in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        Dim PrTLeft1, PrTTop1 As Object
        ' Offsets up to 5 mm are subtracted from 20 mm (left) and 15 mm (top); larger offsets use
        ' a fixed 15 and 10. For example, a left offset of 4 gives a left edge at 16.
        If PrOffsetX <= 5 Then
            PrTLeft1 = 20 - PrOffsetX
        Else
            PrTLeft1 = 15
        End If
        If PrOffsetY <= 5 Then
            PrTTop1 = 15 - PrOffsetY
        Else
            PrTTop1 = 10
        End If
        mojisize = 14
        Mojifont.Dispose()
        Mojifont = New System.Drawing.Font(InsatuFont, mojisize, FontStyle.Regular)
        Dim aa As String = "業　務　日　報"
        p_size = g.MeasureString(aa, Mojifont, 5000, m)
        ' The title starts 20 mm in from the left edge, and its bottom sits 9 mm below the top
        ' margin.
        PrBA = PrTLeft1 + 20 : PrBW = PrTTop1 + 9 - p_size.Height
        g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
        mojisize = 9
        Mojifont.Dispose()
        Mojifont = New System.Drawing.Font(InsatuFont, mojisize, FontStyle.Regular)
        aa = GroupBox3.Text
        p_size = g.MeasureString(aa, Mojifont, 5000, m)
        ' Right-aligned, so the project name ends at the table's right edge, 180 mm from the left
        ' edge.
        PrBA = PrTLeft1 + 180 - p_size.Width : PrBW = PrTTop1 + 9 - p_size.Height
        g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
        PrTTop = PrTTop1 + 10


        ' Each block has an 8 mm row for date and writer with dividers at 65 and 85 mm, then an 8
        ' mm row for the title. The content area runs from 16 mm to 124 mm below the block's top.
        ' Two blocks plus the 4 mm gap take 252 mm.
        For p = (PeCount * 2) To (PeNo + PeCount * 2)

            ei_goo = PrTTop
            S_pen.Width = 0.1
            g.DrawLine(S_pen, PrTLeft1, PrTTop, PrTLeft1 + 180, PrTTop) 'top
            PrTTop = PrTTop + 4
            aa = "年月日"
            p_size = g.MeasureString(aa, Mojifont, 5000, m)
            PrBA = PrTLeft1 + 10 - p_size.Width / 2 : PrBW = PrTTop - p_size.Height / 2
            g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
            ' The date is shown as in the edit field: cut at the first space, and blank for the
            ' sentinel value.
            aa = DataGrid日報.Rows(p).Cells(1).Value.ToString
            If InStr(aa, " ") > 0 Then
                aa = Microsoft.VisualBasic.Left(aa, InStr(aa, " ") - 1)
            End If
            If aa = "1900/01/01" Then
                aa = ""
            End If
            PrBA = PrTLeft1 + 23 : PrBW = PrTTop - p_size.Height / 2
            g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
            aa = "記入者"
            p_size = g.MeasureString(aa, Mojifont, 5000, m)
            PrBA = PrTLeft1 + 75 - p_size.Width / 2 : PrBW = PrTTop - p_size.Height / 2
            g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
            aa = DataGrid日報.Rows(p).Cells(3).Value.ToString
            PrBA = PrTLeft1 + 88 : PrBW = PrTTop - p_size.Height / 2
            g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
            PrTTop = PrTTop + 4
            g.DrawLine(S_pen, PrTLeft1, PrTTop, PrTLeft1 + 180, PrTTop) 'top
            g.DrawLine(S_pen, PrTLeft1 + 65, ei_goo, PrTLeft1 + 65, PrTTop) 'top
            g.DrawLine(S_pen, PrTLeft1 + 85, ei_goo, PrTLeft1 + 85, PrTTop) 'top
            PrTTop = PrTTop + 4
            aa = "表　題"
            p_size = g.MeasureString(aa, Mojifont, 5000, m)
            PrBA = PrTLeft1 + 10 - p_size.Width / 2 : PrBW = PrTTop - p_size.Height / 2
            g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
            aa = DataGrid日報.Rows(p).Cells(2).Value.ToString
            PrBA = PrTLeft1 + 23 : PrBW = PrTTop - p_size.Height / 2
            g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
            PrTTop = PrTTop + 4
            g.DrawLine(S_pen, PrTLeft1, PrTTop, PrTLeft1 + 180, PrTTop) 'top
            PrTTop = PrTTop + 4
            aa = "内　容"
            p_size = g.MeasureString(aa, Mojifont, 5000, m)
            PrBA = PrTLeft1 + 10 - p_size.Width / 2 : PrBW = PrTTop - p_size.Height / 2
            g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
            TextHenkanMoji = DataGrid日報.Rows(p).Cells(4).Value.ToString

            ' 80 bytes per line, drawn at a 4 mm pitch: 25 lines span 96 mm and fit below the
            ' label within the 104 mm step.
            text_moji = 80
            TextHenkan()

            If SyokenPrintCount > 25 Then SyokenPrintCount = 25

            For i = 1 To SyokenPrintCount
                PrBA = PrTLeft1 + 23
                PrBW = PrTTop + (4 * (i - 1)) - p_size.Height / 2
                g.DrawString(SyokenPrint(i - 1), Mojifont, Brushes.Black, PrBA, PrBW)
            Next i
            PrTTop = PrTTop + 104
            g.DrawLine(S_pen, PrTLeft1, PrTTop, PrTLeft1 + 180, PrTTop) 'top
            g.DrawLine(S_pen, PrTLeft1, ei_goo, PrTLeft1, PrTTop) 'top
            g.DrawLine(S_pen, PrTLeft1 + 20, ei_goo, PrTLeft1 + 20, PrTTop) 'top
            g.DrawLine(S_pen, PrTLeft1 + 180, ei_goo, PrTLeft1 + 180, PrTTop) 'top
            ' The gap is added only after the first block on the page.
            If p = (PeCount * 2) Then
                PrTTop = PrTTop + 4
            End If
        Next p

        If Checkページ番号.Checked = False Then
            GoTo L4
        End If
        mojisize = 12
        Mojifont.Dispose()
        Mojifont = New System.Drawing.Font(InsatuFont, mojisize, FontStyle.Regular)
        ' Page numbers count from 1, derived from PeCount, and sit 270 mm below the top margin.
        aa = "- " & PeCount + 1 & " -"
        p_size = g.MeasureString(aa, Mojifont, 5000, m)
        PrBA = PrTLeft1 + ((180 - p_size.Width) / 2) : PrBW = PrTTop1 + 270
        g.DrawString(aa, Mojifont, Brushes.Black, PrBA, PrBW)
L4:
        Mojifont.Dispose()
        m.Dispose()
        S_Brush.Dispose()
        S_pen.Dispose()
    End Sub

    Private Sub ButtonToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonToday.Click
        Dim sysdate As Date
        sysdate = Date.Now
        ' Uses the current culture's short date pattern.
        Text年月日.Text = sysdate.ToString("d")
    End Sub

    ''' <summary>
    ''' Shared by the add and delete buttons, which are told apart by Tag: 0 adds Combo記入者.Text to
    ''' 記入者一覧.DAT and 1 removes it. The file is then rewritten and the combo refilled from the same
    ''' array.
    ''' </summary>
    Private Sub 記入者編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button記入者追加.Click, Button記入者削除.Click
        Dim cc(100) As String
        Dim kazu_ko
        Dim bb As Integer = 0
        Dim file_find As String

        For bb = 0 To 100
            cc(bb) = ""
        Next bb

        If Combo記入者.Text = "" Then
            Exit Sub
        End If

        ' Up to 101 lines are read into cc. Without the file there is nothing to delete, so the
        ' delete path stops here.
        If Dir(KihonFolder & "\記入者一覧.DAT", FileAttribute.Normal) <> "" Then
            bb = 0
            FileOpen(1, KihonFolder & "\記入者一覧.DAT", OpenMode.Input)
            Do Until EOF(1)
                cc(bb) = LineInput(1)
                bb = bb + 1
                If bb = 101 Then
                    Exit Do
                End If
            Loop
            FileClose(1)
        ElseIf sender.tag = 1 Then
            Exit Sub
        End If

        If sender.tag = 0 Then
            If MessageBox.Show("左記内容を、追加登録します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            file_find = Dir(KihonFolder & "\記入者一覧.DAT", FileAttribute.Normal)
            If file_find <> "" Then
                bb = 0
                ' The list is treated as ending at its first empty slot. The loop rejects an exact
                ' duplicate, and when all 101 slots are filled, bb reaches 101 and the add is
                ' refused.
                Do
                    If cc(bb) = "" Then
                        Exit Do
                    End If
                    If Combo記入者.Text = cc(bb) Then
                        MessageBox.Show("既に登録済みです。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    bb = bb + 1
                Loop Until bb > 100
                kazu_ko = bb
                If kazu_ko = 101 Then
                    MessageBox.Show("既に可能登録件数が一杯で、追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                kazu_ko = 0
            End If

            ' The new name goes into the first empty slot, and kazu_ko becomes the count to write,
            ' so after the increment it is at least 1.
            cc(kazu_ko) = Combo記入者.Text

            kazu_ko = kazu_ko + 1
            Combo記入者.Items.Clear()

            FileOpen(1, KihonFolder & "\記入者一覧.DAT", OpenMode.Output)
            If kazu_ko = 0 Then
                GoTo L0
            End If
            For bb = 0 To kazu_ko - 1
                PrintLine(1, cc(bb))
                Combo記入者.Items.Add(cc(bb))
            Next bb
L0:
            FileClose(1)

            ' Selects the name just added.
            Combo記入者.Text = cc(kazu_ko - 1)

        ElseIf sender.tag = 1 Then
            If MessageBox.Show("左記内容を、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
            file_find = Dir(KihonFolder & "\記入者一覧.DAT", FileAttribute.Normal)
            If file_find <> "" Then
                ' Deleting needs an exact match somewhere in the list.
                For bb = 0 To 100
                    If Combo記入者.Text = cc(bb) Then
                        GoTo L1
                    End If
                Next bb
                MessageBox.Show("削除できるＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
L1:
            file_find = Combo記入者.Text

            Combo記入者.Items.Clear()
            FileOpen(1, KihonFolder & "\記入者一覧.DAT", OpenMode.Output)
            ' Rewrites every entry up to the first empty slot except those equal to the name, so
            ' any duplicates are removed together.
            For bb = 0 To 100
                If cc(bb) = "" Then
                    Exit For
                End If
                If file_find = cc(bb) Then
                Else
                    PrintLine(1, cc(bb))
                    Combo記入者.Items.Add(cc(bb))
                End If
            Next bb
            FileClose(1)
        End If
    End Sub

    ''' <summary>
    ''' Same add and delete logic as 記入者編集_Click, applied to Combo表題 and 表題一覧.DAT.
    ''' </summary>
    Private Sub 表題編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button表題追加.Click, Button表題削除.Click
        Dim cc(100) As String
        Dim kazu_ko
        Dim bb As Integer = 0
        Dim file_find As String

        For bb = 0 To 100
            cc(bb) = ""
        Next bb

        If Combo表題.Text = "" Then
            Exit Sub
        End If

        If Dir(KihonFolder & "\表題一覧.DAT", FileAttribute.Normal) <> "" Then
            bb = 0
            FileOpen(1, KihonFolder & "\表題一覧.DAT", OpenMode.Input)
            Do Until EOF(1)
                cc(bb) = LineInput(1)
                bb = bb + 1
                If bb = 101 Then
                    Exit Do
                End If
            Loop
            FileClose(1)
        ElseIf sender.tag = 1 Then
            Exit Sub
        End If

        If sender.tag = 0 Then
            If MessageBox.Show("左記内容を、追加登録します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            file_find = Dir(KihonFolder & "\表題一覧.DAT", FileAttribute.Normal)
            If file_find <> "" Then
                bb = 0
                Do
                    If cc(bb) = "" Then
                        Exit Do
                    End If
                    If Combo表題.Text = cc(bb) Then
                        MessageBox.Show("既に登録済みです。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    bb = bb + 1
                Loop Until bb > 100
                kazu_ko = bb
                If kazu_ko = 101 Then
                    MessageBox.Show("既に可能登録件数が一杯で、追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                kazu_ko = 0
            End If

            cc(kazu_ko) = Combo表題.Text

            kazu_ko = kazu_ko + 1
            Combo表題.Items.Clear()

            FileOpen(1, KihonFolder & "\表題一覧.DAT", OpenMode.Output)
            If kazu_ko = 0 Then
                GoTo L0
            End If
            For bb = 0 To kazu_ko - 1
                PrintLine(1, cc(bb))
                Combo表題.Items.Add(cc(bb))
            Next bb
L0:
            FileClose(1)

            Combo表題.Text = cc(kazu_ko - 1)

        ElseIf sender.tag = 1 Then
            If MessageBox.Show("左記内容を、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
            file_find = Dir(KihonFolder & "\表題一覧.DAT", FileAttribute.Normal)
            If file_find <> "" Then
                For bb = 0 To 100
                    If Combo表題.Text = cc(bb) Then
                        GoTo L1
                    End If
                Next bb
                MessageBox.Show("削除できるＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
L1:
            file_find = Combo表題.Text

            Combo表題.Items.Clear()
            FileOpen(1, KihonFolder & "\表題一覧.DAT", OpenMode.Output)
            For bb = 0 To 100
                If cc(bb) = "" Then
                    Exit For
                End If
                If file_find = cc(bb) Then
                Else
                    PrintLine(1, cc(bb))
                    Combo表題.Items.Add(cc(bb))
                End If
            Next bb
            FileClose(1)
        End If
    End Sub
    ''' <summary>
    ''' Inserts the edit fields as a new row of 業務日報 in the selected project's file. A blank date or
    ''' an empty memo leaves that column out of the INSERT. The ? markers are positional, so
    ''' parameters must be added in column order; their names play no part in binding.
    ''' </summary>
    Private Sub 日報追加登録()
        Dim Con As OleDbConnection
        Dim Cmd As OleDbCommand
        Dim ConText As String
        ConText = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\DBG" & DbMark & ".mdb"

        Con = New OleDbConnection(ConText)
        Cmd = Con.CreateCommand

        If Trim(Text年月日.Text) <> "" Then
            If Text日報.Text = "" Then
                Cmd.CommandText = "insert into 業務日報 ( 年月日, 表題, 記入者) " & _
                                 " values ( ?, ?, ?)"
                Cmd.Parameters.AddWithValue("@年月日", Trim(Text年月日.Text))
                Cmd.Parameters.AddWithValue("@表題", Combo表題.Text)
                Cmd.Parameters.AddWithValue("@記入者", Combo記入者.Text)
            Else
                Cmd.CommandText = "insert into 業務日報 ( 年月日, 表題, 記入者, メモ) " & _
                                             " values ( ?, ?, ?, ?)"
                Cmd.Parameters.AddWithValue("@年月日", Trim(Text年月日.Text))
                Cmd.Parameters.AddWithValue("@表題", Combo表題.Text)
                Cmd.Parameters.AddWithValue("@記入者", Combo記入者.Text)
                Cmd.Parameters.AddWithValue("@メモ", Text日報.Text)
            End If

        Else
            If Text日報.Text = "" Then
                Cmd.CommandText = "insert into 業務日報 ( 表題, 記入者) " & _
                                " values ( ?, ?)"
                Cmd.Parameters.AddWithValue("@表題", Combo表題.Text)
                Cmd.Parameters.AddWithValue("@記入者", Combo記入者.Text)
            Else
                Cmd.CommandText = "insert into 業務日報 ( 表題, 記入者, メモ) " & _
                                    " values ( ?, ?, ?)"
                Cmd.Parameters.AddWithValue("@表題", Combo表題.Text)
                Cmd.Parameters.AddWithValue("@記入者", Combo記入者.Text)
                Cmd.Parameters.AddWithValue("@メモ", Text日報.Text)
            End If
        End If

        ' Only after a successful insert is the snapshot updated, so the new text is not seen as
        ' unsaved; a failing insert raises before that.
        Con.Open()
        Cmd.ExecuteNonQuery()
        Con.Close()

        Cmd.Dispose()
        Con.Dispose()

        WorkDbData(0) = Text年月日.Text
        WorkDbData(1) = Combo表題.Text
        WorkDbData(2) = Combo記入者.Text
        WorkDbData(3) = Text日報.Text
    End Sub
    ''' <summary>
    ''' Writes the edit fields to the row whose ID is bMark in the selected project's file. The ID
    ''' is joined into the SQL text, while the other values go as positional parameters in column
    ''' order.
    ''' </summary>
    Private Sub 日報更新登録()
        Dim Con As OleDbConnection
        Dim Cmd As OleDbCommand
        Dim ConText As String
        ConText = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\DBG" & DbMark & ".mdb"

        Con = New OleDbConnection(ConText)
        Cmd = Con.CreateCommand

        If Text日報.Text = "" Then
            Cmd.CommandText = "UPDATE 業務日報 SET " & _
            "年月日 = ?, " & _
            "表題 = ?, " & _
            "記入者 = ? " & _
            "WHERE ID = " & bMark
            Cmd.Parameters.AddWithValue("@年月日", Text年月日.Text)
            Cmd.Parameters.AddWithValue("@表題", Combo表題.Text)
            Cmd.Parameters.AddWithValue("@記入者", Combo記入者.Text)
        Else
            Cmd.CommandText = "UPDATE 業務日報 SET " & _
            "年月日 = ?, " & _
            "表題 = ?, " & _
            "記入者 = ?, " & _
            "メモ = ? " & _
            "WHERE ID = " & bMark
            Cmd.Parameters.AddWithValue("@年月日", Text年月日.Text)
            Cmd.Parameters.AddWithValue("@表題", Combo表題.Text)
            Cmd.Parameters.AddWithValue("@記入者", Combo記入者.Text)
            Cmd.Parameters.AddWithValue("@メモ", Text日報.Text)
        End If

        Con.Open()
        Cmd.ExecuteNonQuery()
        Con.Close()

        Cmd.Dispose()
        Con.Dispose()

        ' Snapshot taken after the write, so the saved text no longer counts as changed.
        WorkDbData(0) = Text年月日.Text
        WorkDbData(1) = Combo表題.Text
        WorkDbData(2) = Combo記入者.Text
        WorkDbData(3) = Text日報.Text

    End Sub
    ''' <summary>
    ''' Deletes the row with ID bMark, then reloads the grid, which also re-claims the project
    ''' marker.
    ''' </summary>
    Private Sub 日報削除()
        Dim Con As OleDbConnection
        Dim Cmd As OleDbCommand
        Dim ConText As String
        ConText = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\DBG" & DbMark & ".mdb"

        Con = New OleDbConnection(ConText)
        Cmd = Con.CreateCommand

        Cmd.CommandText = "DELETE FROM 業務日報 " & _
                          "WHERE ID = " & bMark

        Con.Open()
        Cmd.ExecuteNonQuery()
        Con.Close()

        Cmd.Dispose()
        Con.Dispose()
        業務日報読込()

    End Sub


    ''' <summary>
    ''' Removes the selected project, which requires the project-list marker. It deletes the 業務日報ＤＢ
    ''' row matching both number and name and then the project's DBG file. Finally it reloads the
    ''' list and selects another project.
    ''' </summary>
    Private Sub Button削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button削除.Click
        Dim Con As OleDbConnection
        Dim Cmd As OleDbCommand
        Dim wcx As String

        If HayaiMonoGati1 = False Then

            MessageBox.Show("優先権がないので、削除できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If
        If MessageBox.Show("DATAを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        Con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務日報ＤＢ3.mdb")
        Cmd = Con.CreateCommand

        ' Both columns must match, so a row whose name differs from DbMarkname is kept.
        Cmd.CommandText = "DELETE FROM 業務日報ＤＢ " & _
                         " WHERE 設計番号 = ?" & _
                         " AND 工事名称 = ?"
        Cmd.Parameters.AddWithValue("@設計番号", DbMark)
        Cmd.Parameters.AddWithValue("@工事名称", DbMarkname)
        Con.Open()
        Cmd.ExecuteNonQuery()
        Con.Close()

        Cmd.Dispose()
        Con.Dispose()

        ' Only the .mdb file is deleted. This instance's marker for the project stays under
        ' HayaiMonoGati2Name until the next claim or the close removes it.
        wcx = Dir(DATADRIVE & "\DBG" & DbMark & ".mdb", FileAttribute.Normal)
        If wcx <> "" Then
            Kill(DATADRIVE & "\DBG" & DbMark & ".mdb")
        End If

        If KankyoSettei(15) = "0" Then
            Radio昇順１.Checked = True
        Else
            Radio降順１.Checked = True
        End If
        ' The radio's change event does not fire when it is already checked: reload the list here.
        DataGrid業務ＤＢソート(Nothing, Nothing)

        ' After deletion the last project row is chosen and its entries are read as a click on its
        ' row reads them; the deleted project's unsaved edit is dropped, not written to the chosen one.
        ' When none remain, DbMark is cleared and the entry side emptied.
        If DataGrid業務ＤＢ.Rows.Count > 0 Then
            DataGrid業務ＤＢ.Rows(DataGrid業務ＤＢ.Rows.Count - 1).Selected = True
            DbMark = DataGrid業務ＤＢ.Rows(DataGrid業務ＤＢ.Rows.Count - 1).Cells(0).Value.ToString
            DbMarkname = DataGrid業務ＤＢ.Rows(DataGrid業務ＤＢ.Rows.Count - 1).Cells(1).Value.ToString
            ' Clearing NippoUMUchk makes DataGrid業務ＤＢ_CellClick skip its save prompt.
            NippoUMUchk = False
            ' The click handler reads the row from CurrentCell, so CurrentCell is pointed at the
            ' chosen row before the handler is called with Nothing arguments.
            DataGrid業務ＤＢ.CurrentCell = DataGrid業務ＤＢ.Rows(DataGrid業務ＤＢ.Rows.Count - 1).Cells(0)
            DataGrid業務ＤＢ_CellClick(Nothing, Nothing)
        Else
            DbMark = ""
            DbMarkname = ""
            日報読込１()
            DataGrid日報.DataSource = Nothing
        End If
        GroupBox2.Text = DbMarkname
        GroupBox3.Text = DbMarkname
        MessageBox.Show("ＤＡＴＡを削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Only digits, / and Backspace are accepted when typing in the date field; any other key is
    ''' swallowed by setting Handled.
    ''' </summary>
    Private Sub Text数字以外２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text年月日.KeyPress
        If e.KeyChar < "0" Or "9" < e.KeyChar Then
            'Backspaceキーと「/」以外の時
            If e.KeyChar <> vbBack And e.KeyChar <> "/" Then
                '入力された文字を無効にする
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Base64-decodes PassS in place as UTF-8 text and sets Reg1Moji from a Base64 literal.
    ''' </summary>
    Private Sub MojiA()
        Dim Estr1 As String
        Dim bytes1() As Byte
        Dim Dstr1 As String
        '文字列an解読        
        Estr1 = PassS
        bytes1 = System.Convert.FromBase64String(Estr1)
        PassS = System.Text.Encoding.UTF8.GetString(bytes1)

        Estr1 = "WkRCM05ldA=="
        bytes1 = System.Convert.FromBase64String(Estr1)
        Dstr1 = System.Text.Encoding.UTF8.GetString(bytes1)
        Reg1Moji = Dstr1
    End Sub
    ''' <summary>
    ''' Counterpart of MojiA for PassY and Reg2Moji.
    ''' </summary>
    Private Sub MojiB()
        Dim Estr1 As String
        Dim bytes1() As Byte
        Dim Dstr1 As String
        '文字列an解読
        Estr1 = PassY
        bytes1 = System.Convert.FromBase64String(Estr1)
        PassY = System.Text.Encoding.UTF8.GetString(bytes1)
        Estr1 = "VXNlcg=="
        bytes1 = System.Convert.FromBase64String(Estr1)
        Dstr1 = System.Text.Encoding.UTF8.GetString(bytes1)
        Reg2Moji = Dstr1
    End Sub
    ''' <summary>
    ''' Counterpart of MojiA for PassM and Reg3Moji.
    ''' </summary>
    Private Sub MojiC()
        Dim Estr1 As String
        Dim bytes1() As Byte
        Dim Dstr1 As String
        '文字列an解読        
        Estr1 = PassM
        bytes1 = System.Convert.FromBase64String(Estr1)
        PassM = System.Text.Encoding.UTF8.GetString(bytes1)
        Estr1 = "UGFzc1dvcmQ="
        bytes1 = System.Convert.FromBase64String(Estr1)
        Dstr1 = System.Text.Encoding.UTF8.GetString(bytes1)
        Reg3Moji = Dstr1
    End Sub
    ''' <summary>
    ''' Turns each decoded part into its final text. Every two characters are converted implicitly
    ''' to a number and replaced by the character with that code via ChrW, so a part of 2n digits
    ''' becomes n characters. It must run once, after MojiA to MojiC.
    ''' </summary>
    Private Sub Pswhenkan()
        Dim aa As Integer         'ｶｳﾝﾀｰ
        Dim jj As String          'ﾊﾟｽﾜｰﾄﾞｴﾝｺｰﾄﾞ
        jj = PassS
        PassS = ""
        For aa = 1 To Len(jj) Step 2
            PassS = PassS & ChrW(Mid(jj, aa, 2)) '数字に変換
        Next
        jj = PassY
        PassY = ""
        For aa = 1 To Len(jj) Step 2
            PassY = PassY & ChrW(Mid(jj, aa, 2)) '数字に変換
        Next
        jj = PassM
        PassM = ""
        For aa = 1 To Len(jj) Step 2
            PassM = PassM & ChrW(Mid(jj, aa, 2)) '数字に変換
        Next
    End Sub

End Class
