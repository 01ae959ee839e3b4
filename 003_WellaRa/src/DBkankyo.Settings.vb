' Shows the settings held in the shared KankyoSettei string array, lets the user edit folders,
' printer, font and folder-watch options, and on 登録 writes the array to ＤＢ環境設定.dat in KihonFolder
' and copies it into the matching globals. Load fills the controls only once per form instance.
' FormClosing hands control back to M_Menu unless a folder is still being picked in DriveSansyo,
' which the folder buttons open after disabling this form. Changing the database folder also moves
' the hidden ZootDB3.$$$ lock file and can copy the .mdb files across. FileListBox1 serves as the
' file lister both for that copy and for the stray-file cleanup in Button異常事態_Click. HAYAIMONOGATI
' decides whether the management-only controls and folder creation are available.
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System
Imports System.Runtime.InteropServices
Imports System.Diagnostics    'Processで必要
Imports System.Drawing        'Printerオブジェクトを使用する時に必要
Imports System.Drawing.Printing 'Printerオブジェクトを使用する時に必要

Partial Public Class DBkankyo
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button本体フォルダ As System.Windows.Forms.Button
    ''' <summary>
    ''' Created in Load around TabControl1 and used only there, to hide tab pages by their index.
    ''' </summary>
    Private _tabPageManager As TabPageManager
    ''' <summary>
    ''' Set on the first Load so that any later Load event on the same instance returns at once;
    ''' nothing here resets it.
    ''' </summary>
    Dim LoadChk As Boolean = False  '表示処理済み

    '------------------------------------------------------------------------
    '　フォームオープン時の処理
    '------------------------------------------------------------------------
    '
    Private Sub DBkankyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time the window is re-created (ShowInTaskbar changes while
        ' DriveSansyo is open): the settings are shown once, as on Windows.
        If LoadChk = True Then Exit Sub
        LoadChk = True
        ' 現在の画面解像度を取得する
        Dim scr As Rectangle = Screen.PrimaryScreen.Bounds

        ' 画面中央の座標を算出する
        Me.Left = (scr.Width - Me.Width) / 2
        ' The halves are Double values that are converted to Integer on assignment; e.g. a
        ' 1080-high screen and a 601-high form give 239.5, which is stored as 240.
        Me.Top = (scr.Height - Me.Height) / 2
        ' Cleared again in FormClosing, so it stays True only while this dialog is open.
        DBkankyoFormChk = True

        '　タブコントロールを名前表示から数値へ変換
        _tabPageManager = New TabPageManager(TabControl1)
        ' RuntimeのTab1、Tab2を非表示にする
        _tabPageManager.ChangeTabPageVisible(1, False)
        ' The indexes are positions passed to TabPageManager.ChangeTabPageVisible; tab 4 is hidden
        ' as well further down, but only when this session lacks the management right.
        _tabPageManager.ChangeTabPageVisible(2, False)

        ' Without the management right, the title names the PC that holds it (KanriPCname) and
        ' GroupBox10, GroupBox11 and tab 4 are locked out; with the right, the title just marks it
        ' as held.
        If HAYAIMONOGATI = False Then
            Me.Text = Me.Text & "　　☆　管理権　" & KanriPCname & "　☆"
            GroupBox10.Enabled = False
            GroupBox11.Enabled = False
            _tabPageManager.ChangeTabPageVisible(4, False)
        Else
            Me.Text = Me.Text & "　　★　管理権有　★"
        End If

        ' Index map of KankyoSettei used in this form: 0 office name, 10 database folder, 11 and
        ' 12 the new-confirmation and application folders, 20 management flag, 30 printer, 31
        ' font, 40 to 42 folder watching, 50 document date. Button登録_Click writes the same indexes
        ' back.
        Text事務所名.Text = KankyoSettei(0)
        TextＤＢドライブ.Text = KankyoSettei(10)
        Text新確認ドライブ.Text = KankyoSettei(11)
        Text申請ドライブ.Text = KankyoSettei(12)
        ' Only the exact text "False" clears the box; any other value, including an empty one,
        ' counts as checked, which matches the "False"/"True" that 登録 stores.
        If KankyoSettei(20) = "False" Then
            Check管理権.Checked = False
        Else
            Check管理権.Checked = True
        End If

        ' Val followed by Int keeps only the whole-number part, so a stored "2.7" shows as 2 and
        ' text that is not a number shows as 0.
        Text監視間隔.Text = Int(Val(KankyoSettei(41)))
        If KankyoSettei(42) = "True" Then
            Radio監視常時.Checked = True
        Else
            Radio監視アクティブ.Checked = True
        End If

        ' The watch controls are disabled here directly as well as in Checkフォルダ監視_CheckedChanged,
        ' so their state is right whether or not setting Checked raises that event.
        If KankyoSettei(40) = "False" Then
            Checkフォルダ監視.Checked = False
            Text監視間隔.Enabled = False
            Radio監視常時.Enabled = False
            Radio監視アクティブ.Enabled = False
            Label9.Enabled = False
            Label10.Enabled = False
        Else
            Checkフォルダ監視.Checked = True
        End If
        Text書類年月日.Text = KankyoSettei(50)

        ' Both buttons stay usable only when this session holds the management right.
        If HAYAIMONOGATI = False Then
            Button異常事態.Enabled = False  '早い者勝ちを回避
            Button完全削除.Enabled = False
        End If

        'コンボボックスにプリンター名を設定する
        Dim Dummy As Object
        Dim DummyName As String
        Dim DummyNo As Integer

        プリンター列挙List.Items.Clear() '一覧リストを初期化する
        Dim sPrinter As String
        'インストールされているすべてのプリンタ名をListBoxに追加
        'PrinterSettingsクラスのInstalledPrintersプロパティは、
        'インストールされているプリンタ名のコレクションである。
        For Each sPrinter In PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(sPrinter)
        Next sPrinter
        ' Printer names pass through the hidden list box before they reach Comboプリンター, and the
        ' list box is emptied again afterwards; with no printers installed, the combo gets no
        ' items.
        If プリンター列挙List.Items.Count > 0 Then
            For DummyNo = 0 To プリンター列挙List.Items.Count - 1
                Dummy = プリンター列挙List.Items.Item(DummyNo).ToString
                Comboプリンター.Items.Add(Dummy)
            Next
        End If
        プリンター列挙List.Items.Clear() '一覧リストを初期化する

        'デフォルトプリンタを印刷対象に設定する
        Dim pd As New PrintDocument
        ' A new PrintDocument starts on the system default printer, so this gives the name shown
        ' when no printer has been saved yet.
        DummyName = pd.PrinterSettings.PrinterName

        ' Pinsatu is the printer global that 登録 sets from index 30; when it is empty the default
        ' printer is shown, otherwise the stored name is.
        If Pinsatu = "" Then
            Comboプリンター.Text = DummyName
        Else
            Comboプリンター.Text = KankyoSettei(30)
        End If

        ' Index 31 "0" selects Mincho and any other value selects Gothic, mirroring the "0"/"1"
        ' written by 登録.
        If KankyoSettei(31) = "0" Then
            Radio明朝.Checked = True
        Else
            Radioゴシック.Checked = True
        End If

        FileListBox1.Refresh()
        ' Path and Pattern are reset before each use of FileListBox1; here it lists the .mdb files
        ' of the current database folder.
        FileListBox1.Path = DATADRIVE
        FileListBox1.Pattern = "*.mdb"

        If KihonFolder = DATADRIVE Then
            Button現在フォルダ.Enabled = False
        Else
            Button現在フォルダ.Enabled = True
        End If
        Panel進捗.Left = 0
        Panel進捗.Top = 0

    End Sub


    Private Sub DBkankyo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' While a folder is being picked in DriveSansyo, the close is refused and M_Menu is left
        ' as it is.
        If DBkankyoDrvChk = True Then
            '　データベース保存先ドライブ選択中
            e.Cancel = True
            Exit Sub
        End If

        ' Every close that gets this far, whether from 登録, キャンセル or Button異常事態, gives M_Menu back
        ' its enabled state, its taskbar entry and the focus.
        M_Menu.Enabled = True
        M_Menu.ShowInTaskbar = True
        M_Menu.Activate()
        DBkankyoFormChk = False

    End Sub

    Private Sub Button登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録.Click
        Dim DummyFolder As String = ""
        Dim DummyFile As String
        Dim DummyFileNo As Integer
        '--------------------------------------------------------
        '　環境設定保存先フォルダが存在しない場合、作成する処理
        ' ＞7.1.0_2015年12月07日　「環境設定」画面の、
        ' 「データベース　フォルダ」だけ、存在しないフォルダを
        ' 変更できる様（変更を「作成」に押された際に）にする。
        '--------------------------------------------------------
        If MessageBox.Show("環境設定を保存します。" & vbCr & vbCr &
                                  "よろしいですか？", "確認",
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                  MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' Only a changed database folder goes through the create and move steps below. The text is
        ' compared with the saved index 10, so a typed trailing backslash counts as a change:
        ' saved "D:\Data" against typed "D:\Data\" enters the branch, but after the trim both
        ' folders are equal and nothing is moved.
        If KankyoSettei(10) = Trim(TextＤＢドライブ.Text) Then
            'データベース　フォルダに変更なし
        Else
            ' Records that a database folder change was attempted during this save.
            DRIVEIdoChk = True
            ' The previous folder is kept so that each abort path can restore DATADRIVE, and so
            ' the lock file and .mdb files can be taken from it.
            DummyFolder = DATADRIVE  '　変更前保存先を一時保管
            DATADRIVE = Trim(TextＤＢドライブ.Text)
            ' One trailing backslash is removed so that paths built as DATADRIVE & "\name" get no
            ' double separator; e.g. "D:\Data\" becomes "D:\Data".
            If Microsoft.VisualBasic.Right(DATADRIVE, 1) = "\" Then DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, (Len(DATADRIVE) - 1))
            If System.IO.Directory.Exists(DATADRIVE) = True Then
                'データファイル保存先フォルダが存在しない場合作成する
            Else
                '　今は早いもんがち（管理権なし）でも管理できるので、
                ' 必ず作成フォルダが存在している。
                ' ⇒　下記「Else」条件には、入らない。
                If HAYAIMONOGATI = True Then

                    ' Only a session with the management right may create a missing database
                    ' folder; declining restores the previous folder and ends the save before
                    ' anything is written.
                    If MessageBox.Show("データベースを保存する為に、" & vbCr &
                         "指定したフォルダが、存在していません。" & vbCr &
                         vbCr & "作成しますか？", "確認",
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                         MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        'フォルダを作成
                        System.IO.Directory.CreateDirectory(DATADRIVE)

                    Else
                        MessageBox.Show("登録を中止します。", "情報",
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DATADRIVE = DummyFolder
                        Exit Sub
                    End If
                Else
                    ' Without the right the whole save is refused, so none of the other edited
                    ' settings are stored either.
                    MessageBox.Show("データベースを保存したフォルダが、" & vbCr &
                    "存在していません。" & vbCr & vbCr &
                    "現在、管理権がありませんので、" & vbCr &
                    "フォルダを作成することが出来ません。" & vbCr & vbCr &
                    "「環境設定」の登録を中止します。" & vbCr, "情報",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DATADRIVE = DummyFolder
                    Exit Sub
                End If
            End If
            KankyoSettei(10) = DATADRIVE
            'データファイルフォルダがホストコンピュータの場合、
            ' データファイルフォルダにデータベースファイルがコピーされている事を確認する必要がある。
            If HAYAIMONOGATI = True Then
                'データファイルフォルダを変更の場合
                If DummyFolder <> DATADRIVE Then
                    '　データファイルフォルダ内に、データベースファイルが有る場合、
                    ' 必ず確認する。
                    If Dir(DATADRIVE & "\業務記録3.mdb") <> "" _
                    AndAlso Dir(DummyFolder & "\業務記録3.mdb") <> "" Then
                        ' Shown only when both folders already hold 業務記録3.mdb. Yes (not the
                        ' default button) puts the old folder back in DATADRIVE and stops the
                        ' save; No carries on to the move.
                        If MessageBox.Show("「データベース　フォルダ」を変更する前に、" & vbCr &
                "変更前と、変更後のフォルダに含まれる" & vbCr &
                "データベースファイル（業務記録3.mdb）は、" & vbCr &
                "どちらが重要か、確認する必要があります。" & vbCr & vbCr &
                "「環境設定」の登録を中止しますか？", "確　認",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                            DATADRIVE = DummyFolder
                            Exit Sub
                        End If
                    End If
                    ' The .mdb list is taken from the old folder, because those are the files the
                    ' copy below may bring across.
                    FileListBox1.Refresh()
                    FileListBox1.Path = DummyFolder
                    FileListBox1.Pattern = "*.mdb"
                    ' A hidden lock already present in the new folder decides the outcome: this
                    ' session's lock in the old folder is deleted, HAYAIMONOGATI is cleared so the
                    ' management right is given up, and no database files are copied.
                    If Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden) <> "" Then
                        '　変更後フォルダに、異常ファイルが有る
                        SetAttr(DummyFolder & "\ZootDB3.$$$", FileAttribute.Normal)
                        Kill(DummyFolder & "\ZootDB3.$$$")
                        HAYAIMONOGATI = False
                    Else
                        '　変更後フォルダに、異常ファイルが無い
                        SetAttr(DummyFolder & "\ZootDB3.$$$", FileAttribute.Normal)
                        ' Otherwise the lock moves with the database folder: it is made normal so
                        ' it can be copied, copied, hidden at its new place and then deleted from
                        ' the old folder.
                        System.IO.File.Copy(DummyFolder & "\ZootDB3.$$$", DATADRIVE & "\ZootDB3.$$$")
                        SetAttr(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden)
                        SetAttr(DummyFolder & "\ZootDB3.$$$", FileAttribute.Normal)
                        Kill(DummyFolder & "\ZootDB3.$$$")

                        '　データベースファイルのコピーはプログラムに任せ、
                        ' 使用者にコピー元として、変更前フォルダと、変更後フォルダ内の
                        ' 「業務記録データベース」の更新日時と、ファイルサイズを表示して、
                        ' 使用者に判断させる。
                        '　それぞれのフォルダに、「業務記録　データベース」が有る場合、
                        ' 更新日時と、ファイルサイズを提示して、どちらが重要ファイルか？
                        ' コピー元にすれば良いか、判断させる。
                        If Dir(DATADRIVE & "\業務記録3.mdb", FileAttribute.Normal) = "" _
                        OrElse (Dir(DummyFolder & "\業務記録3.mdb", FileAttribute.Normal) <> "" _
                        AndAlso MessageBox.Show("変更前フォルダ　業務記録3.mdb" & vbCr &
                                        "更新日時　　　：　" & System.IO.File.GetLastWriteTime(DummyFolder & "\業務記録3.mdb") & vbCr &
                                        "ファイルサイズ：　" & Format(FileLen(DummyFolder & "\業務記録3.mdb"), "0,0") & " Byte" & vbCr &
                                        vbCr &
                                        "変更後フォルダ　業務記録3.mdb" & vbCr &
                                        "更新日時　　　：　" & System.IO.File.GetLastWriteTime(DATADRIVE & "\業務記録3.mdb") & vbCr &
                                        "ファイルサイズ：　" & Format(FileLen(DATADRIVE & "\業務記録3.mdb"), "0,0") & " Byte" & vbCr &
                                        vbCr &
                                        "ファイルサイズが大きい方が重要と思います。" & vbCr &
                                        "コピーを実行すると、更新日時に関係なく" & vbCr &
                                        "上書きされます。" & vbCr & vbCr &
                                        "変更前から変更後のフォルダに、コピーしますか？",
                                        "コピーの確認",
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                        MessageBoxDefaultButton.Button2) = DialogResult.Yes) Then
                            'データベースファイルのコピー実行
                            If FileListBox1.Items.Count > 0 Then
                                ' Reached when the new folder has no 業務記録3.mdb, or when both
                                ' folders have it and the user chose Yes after comparing dates and
                                ' sizes. Because of OrElse, the comparison dialog is not shown
                                ' when the new folder lacks the file.
                                For DummyFileNo = 0 To FileListBox1.Items.Count - 1
                                    DummyFile = FileListBox1.Items.Item(DummyFileNo).ToString
                                    ' The True argument overwrites files of the same name, so a
                                    ' newer copy in the new folder is replaced regardless of its
                                    ' date.
                                    System.IO.File.Copy(DummyFolder & "\" & DummyFile, DATADRIVE & "\" & DummyFile, True)
                                Next
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The remaining fields are copied into the array only after every folder step has passed,
        ' so a save ended early leaves them as they were.
        KankyoSettei(0) = Text事務所名.Text
        KankyoSettei(11) = Trim(Text新確認ドライブ.Text)
        KankyoSettei(12) = Trim(Text申請ドライブ.Text)

        ' The same single trailing-backslash trim as for the database folder; e.g. "C:\Work\" is
        ' stored as "C:\Work".
        If Microsoft.VisualBasic.Right(KankyoSettei(11), 1) = "\" Then KankyoSettei(11) = Microsoft.VisualBasic.Left(KankyoSettei(11), (Len(KankyoSettei(11)) - 1))
        If Microsoft.VisualBasic.Right(KankyoSettei(12), 1) = "\" Then KankyoSettei(12) = Microsoft.VisualBasic.Left(KankyoSettei(12), (Len(KankyoSettei(12)) - 1))

        If Check管理権.Checked = False Then KankyoSettei(20) = "False" Else KankyoSettei(20) = "True"

        KankyoSettei(30) = Comboプリンター.Text
        If Radio明朝.Checked = True Then KankyoSettei(31) = "0" Else KankyoSettei(31) = "1"

        If Checkフォルダ監視.Checked = False Then KankyoSettei(40) = "False" Else KankyoSettei(40) = "True"
        ' Stored as the whole-number part of the typed text; e.g. "1.5" is saved as "1" and an
        ' empty box as "0".
        KankyoSettei(41) = Int(Val(Text監視間隔.Text))
        If Radio監視常時.Checked = True Then KankyoSettei(42) = "True" Else KankyoSettei(42) = "False"

        KankyoSettei(50) = Text書類年月日.Text

        ' The globals used elsewhere are then refreshed from the array, so after a completed save
        ' they match what is written to the file.
        DATADRIVE = KankyoSettei(10)
        Sinsei1_DRIVE = KankyoSettei(11)
        Sinsei2_DRIVE = KankyoSettei(12)

        If KankyoSettei(20) = "False" Then KanriKotei = False Else KanriKotei = True

        Pinsatu = KankyoSettei(30)
        If KankyoSettei(31) = "0" Then PinsatuMoji = "ＭＳ 明朝" Else PinsatuMoji = "ＭＳ ゴシック"

        If KankyoSettei(40) = "False" Then Kansi = False Else Kansi = True
        KansiKankaku = Int(Val(KankyoSettei(41)))
        If KankyoSettei(42) = "True" Then JojiKansi = True Else JojiKansi = False

        ' The whole array is written with FilePut in Binary mode to ＤＢ環境設定.dat in KihonFolder
        ' rather than in the database folder, so the file layout is the one FilePut produces for a
        ' String array. File number 1 is closed right after writing.
        FileOpen(1, KihonFolder & "\" & "ＤＢ環境設定.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, KankyoSettei) '確認申請の環境設定ファイル用データ
        FileClose(1)

        ' Closing goes through DBkankyo_FormClosing, which returns control to M_Menu.
        Me.Close()

    End Sub

    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    Private Sub Checkフォルダ監視_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Checkフォルダ監視.CheckedChanged

        If Checkフォルダ監視.Checked = True Then
            Text監視間隔.Enabled = True
            Radio監視常時.Enabled = True
            Radio監視アクティブ.Enabled = True
            Label9.Enabled = True
            Label10.Enabled = True
        Else
            Text監視間隔.Enabled = False
            Radio監視常時.Enabled = False
            Radio監視アクティブ.Enabled = False
            Label9.Enabled = False
            Label10.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only digits, Backspace and a decimal point get through; other keys are swallowed by setting
    ''' Handled. Pasted text does not raise KeyPress, and Val in 登録 then keeps only its leading
    ''' number.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text監視間隔.KeyPress
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves three buttons, told apart by Tag: 1 is the database folder, 2 the
    ''' new-confirmation folder and 3 the application folder. sender is late-bound, so Tag is read
    ''' without a cast.
    ''' </summary>
    Private Sub ButtonＤＢドライブ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＦＤ申請ドライブ.Click, Button新確認ドライブ.Click, ButtonＤＢドライブ.Click
        ' Tag 1 is refused while ButtonChk is True, which the message ties to other buttons having
        ' been pressed since startup; the other two folders can still be picked.
        If sender.tag = 1 And ButtonChk Then
            MessageBox.Show("データフォルダを変更する場合は、" & vbCr &
                            "ＤＢⅢ起動直後、その他のボタンを押さないで、" & vbCr &
                            "「環境設定」を選択しないと、操作できません。" & vbCr & vbCr &
                            "これ以外の変更は、登録可能です。", "注意",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The button number and the starting path are left in globals for DriveSansyo.
        SansyoDRIVENo = sender.tag
        ' The starting path is the box text, or KihonFolder when the box is blank; e.g. a blank
        ' 申請ドライブ box with Tag 3 starts at KihonFolder.
        Select Case sender.tag
            Case 1
                If Trim(TextＤＢドライブ.Text) <> "" Then
                    SansyoDRIVE_PATH = Trim(TextＤＢドライブ.Text)
                Else
                    SansyoDRIVE_PATH = KihonFolder
                End If
            Case 2
                If Trim(Text新確認ドライブ.Text) <> "" Then
                    SansyoDRIVE_PATH = Trim(Text新確認ドライブ.Text)
                Else
                    SansyoDRIVE_PATH = KihonFolder
                End If
            Case 3
                If Trim(Text申請ドライブ.Text) <> "" Then
                    SansyoDRIVE_PATH = Trim(Text申請ドライブ.Text)
                Else
                    SansyoDRIVE_PATH = KihonFolder
                End If
        End Select

        ' A typed folder that does not exist also falls back to KihonFolder.
        If Not System.IO.Directory.Exists(SansyoDRIVE_PATH) Then
            SansyoDRIVE_PATH = KihonFolder
        End If

        ' This form is disabled and taken off the taskbar while DriveSansyo is shown; the taskbar
        ' change is what can re-raise Load, which LoadChk turns away.
        Me.Enabled = False
        Me.ShowInTaskbar = False
        DriveSansyo.Show()
    End Sub

    Private Sub ButtonＤＢＤＦ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＤＢＤＦ.Click
        If MessageBox.Show("デフォルトのフォルダを表示します。" & vbCr & vbCr &
                           "よろしいですか？", "確認",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' Only the text box changes; nothing is stored until 登録, where the new value goes
            ' through the folder-change steps.
            TextＤＢドライブ.Text = KihonFolder
        End If
    End Sub

    Private Sub ButtonXp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonXp.Click
        Dim UserName As String = SystemInformation.UserName
        If MessageBox.Show("Ｘｐで使用されている場合のフォルダを表示します。" & vbCr & vbCr &
                           "よろしいですか？", "確認",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' The per-user path is built from SystemInformation.UserName. Like the button below,
            ' it only fills the box, and 登録 saves it.
            Text新確認ドライブ.Text = "C:\Documents and Settings\" & UserName & "\Application Data\確認申請プログラム\物件データ"
        End If
    End Sub

    Private Sub ButtonWIN7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWIN7.Click
        Dim UserName As String = SystemInformation.UserName
        If MessageBox.Show("Ｗｉｎ７以上のＯＳで使用されている場合の" & vbCr &
                           "フォルダを表示します。" & vbCr & vbCr &
                           "よろしいですか？", "確認",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Text新確認ドライブ.Text = "C:\Users\" & UserName & "\AppData\Roaming\確認申請プログラム\物件データ"
        End If
    End Sub

    Private Sub Button異常事態_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button異常事態.Click
        Dim FCount As Integer
        Dim ss(2), Keisetu As String
        Dim FileNo3 As Integer

        If MessageBox.Show("他のＰＣで、「建築事務所ＤＢⅢ」を起動している場合は、" & vbCr &
                           "終了させてください。" & vbCr & vbCr &
                                  "よろしいですか？", "確認",
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                  MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        If MessageBox.Show("削除の準備はできましたか？", "確認",
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                 MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        '　ZootDB3.$$$が存在している場合使用者を確認するため
        ' FileOpenする必要がある場合に使用
        Keisetu = Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden)

        ' The lock file holds two lines, the PC name and then the start time, which are compared
        ' with this session's Hostname and KidoTime. Its attributes are cleared first so that it
        ' can be opened, and it is set back to hidden wherever it is kept.
        If Keisetu <> "" Then
            SetAttr(DATADRIVE & "\ZootDB3.$$$", 0)
            FileOpen(1, DATADRIVE & "\ZootDB3.$$$", OpenMode.Input)
            ss(0) = LineInput(1) 'ＰＣネーム取得
            ss(1) = LineInput(1) '起動時間取得
            FileClose(1)
            ' There are three outcomes. When both lines match, the lock is this session's own and
            ' is kept. When only the PC name matches, it is left over from an earlier run on this
            ' PC that ended abnormally, so it is deleted and counted as one removal. Otherwise
            ' another PC holds the right and the cleanup stops here.
            If ss(0) = Hostname And ss(1) = KidoTime Then
                '　異常ファイル（ZootDB3.$$$）の使用者は、ホストコンピュータと判定
                SetAttr(DATADRIVE & "\ZootDB3.$$$", vbHidden)
            ElseIf ss(0) = Hostname Then
                '　　起動時間が一致しないが、ホスト名が一致した場合、異常終了の跡
                Kill(DATADRIVE & "\ZootDB3.$$$")
                MessageBox.Show("異常ファイル「ZootDB3.$$$」を、削除しました。" & vbCr &
                 vbCr &
                 "削除作業を続けます。",
                  "異常事態回避", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                FCount = 1

            Else
                '　　異常ファイル（ZootDB3.$$$）の使用者は、ホストコンピュータでなく
                ' クライアントコンピュータと判定
                SetAttr(DATADRIVE & "\ZootDB3.$$$", vbHidden)
                MessageBox.Show(ss(0) & "　のユーザーに、管理権があります。" & vbCr &
                         "ここからは回避できません。" & vbCr & vbCr &
                         "管理権のあるユーザーから、実行してください。",
                         "異常事態回避不能", MessageBoxButtons.OK, MessageBoxIcon.Information,
                         MessageBoxDefaultButton.Button2)
                Exit Sub
            End If
        End If
        '　他に異常ファイル（☆.$$$）が放置してある可能性を確認
        FileListBox1.Refresh()
        ' FileListBox1 is pointed at the database folder with the pattern *.$$$ to find other
        ' stray files, and the Right check then keeps only names ending in $$$.
        FileListBox1.Path = DATADRIVE
        FileListBox1.Pattern = "*.$$$"
        If FileListBox1.Items.Count = 0 Then
        Else
            For FileNo3 = 0 To FileListBox1.Items.Count - 1
                If Microsoft.VisualBasic.Right(FileListBox1.Items.Item(FileNo3).ToString, 3) = "$$$" Then
                    ' 業務記録3.$$$ is never deleted by this loop, nor the lock: a lock still there is
                    ' this session's own, kept above (the list shows hidden files too).
                    If FileListBox1.Items.Item(FileNo3).ToString = "業務記録3.$$$" OrElse FileListBox1.Items.Item(FileNo3).ToString = "ZootDB3.$$$" Then
                        'Check上記「通常使用」中判断にて回避していたが、
                        ' 上記条件なので、触らない。
                    Else
                        'もし上記　Listでファイル数が限定されないと想定し、
                        'ファイル一覧リストループでファイル数分異常ファイル消去
                        SetAttr(DATADRIVE & "\" & FileListBox1.Items.Item(FileNo3).ToString, vbNormal)
                        Kill(DATADRIVE & "\" & FileListBox1.Items.Item(FileNo3).ToString)
                        ' FCount starts at 0 and counts every deletion, including the ZootDB3.$$$
                        ' removal above; e.g. a stale lock plus two stray files gives 3.
                        FCount = FCount + 1 '回避完了
                    End If
                End If
            Next
            If FCount >= 1 Then
                MessageBox.Show("その他の異常ファイルを、削除しました。",
             "異常事態回避", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        ' With nothing deleted, the form stays open without a message. After any deletion the user
        ' is told, and this form closes, which returns control to M_Menu through FormClosing.
        If FCount = 0 Then
            Exit Sub
        ElseIf FCount >= 1 Then
            MessageBox.Show("建築士事務所ＤＢⅢを、終了します。",
             "異常事態回避終了", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If

    End Sub
End Class
