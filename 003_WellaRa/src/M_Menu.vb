' Runs the program's main menu. At start it allows only one running instance, loads the shared
' settings array from a binary file under the user's documents folder, settles the data folder,
' copies missing database files from templates beside the executable, and claims or reports a
' shared management lock file in the data folder. Most buttons first check that the data folder,
' the lock file and the settings file are still as they were at start, then hide the menu and open
' a child form or an external program. On closing, open child forms are closed, settings are
' written back, and this PC's lock is removed unless fixed management is on.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Menu form whose Load and FormClosing handlers bracket the session: Load fills the shared globals
''' that the other handlers and child forms read, and FormClosing saves them back.
''' </summary>
Public Class M_Menu
    ''' <summary>
    ''' Set only when the settings file existed at start, so the buttons can tell that it was
    ''' deleted while the program was running.
    ''' </summary>
    Dim KankyoFileChk As Boolean = False
    ''' <summary>
    ''' One process object is shared by both external-program buttons, and each click rewrites its
    ''' StartInfo file name before calling Start.
    ''' </summary>
    Dim WithEvents objProcess As New Process   'プロセス宣言
    ''' <summary>
    ''' Temp folder used for the drive hand-off file read at start and the work file deleted on
    ''' close.
    ''' </summary>
    Dim TempPath As String = Path.GetTempPath
    Dim LoadChk As Boolean = False  '起動処理済み

    ''' <summary>
    ''' Startup sequence: the order matters, because the settings must be loaded before DATADRIVE is
    ''' read, and DATADRIVE must be settled before the database copy, the lock file and the folder
    ''' scans.
    ''' </summary>
    Private Sub M_Menu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time the window is re-created (ShowInTaskbar changes): the
        ' start runs once, as on Windows.
        If LoadChk = True Then Exit Sub
        LoadChk = True
        '二重起動チェック
        Dim SubName As String = Process.GetCurrentProcess.ProcessName
        ' The current process is itself in this list, so a length above 1 means another copy with
        ' the same process name is already running.
        Dim p() As Process = Process.GetProcessesByName(SubName)
        Dim P1 As Integer = 0
        If p.Length > 1 Then
            '起動中のプロセスがある。
            Me.Close()
            Exit Sub
        End If

        Dim scr As Rectangle
        Dim i As Integer
        Dim j As Integer
        Dim DateT As Date
        Dim DBkanriPath As String = ""
        Dim LinkCheck() As String

        scr = SystemInformation.WorkingArea
        ' Centres the form in the work area; the Double from / is rounded when assigned, e.g. a
        ' width of 1920 and a form of 800 give Left = 560.
        Me.Left = (scr.Width - Me.Width) / 2
        Me.Top = (scr.Height - Me.Height) / 2

        DBversionNo = "Ver 1.06d"
        '*****************************************************
        '外部公開なのでチェックコード削除
        '*****************************************************
        KankyoDataChk = True

        DataLinkNo = 0 'DATAlink上書き０新規１
        MODORUTOKI = False '画面を消さない
        ButtonChk = False 'フォルダ移動でUNC化を解除させない
        HoEtuHenFormChk = False '報告書閲覧書作成画面が出ていない
        DBnomotoFormChk = False
        ' Base folder for the settings file and the work file; it is also the default for every
        ' data path and the fallback data folder.
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ZootDB3" 'ドキュメント
        If System.IO.Directory.Exists(KihonFolder) Then
        Else
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If


        ' The three decoders must run before GetSetting, because they fill the registry key names,
        ' and before Pswhenkan, because they turn the Pass parts into the digit strings that it
        ' converts.
        MojiA()
        MojiB()
        MojiC()
        PassWord = GetSetting(Reg1Moji, Reg2Moji, Reg3Moji, "")
        Pswhenkan()

        ' The stored registry value is compared with the three converted parts joined in S, Y, M
        ' order; a match hides the purchase-mail button, any other value shows the trial notice
        ' and later caps bMark.
        If PassWord = PassS & PassY & PassM Then
            Buttonメール要領.Visible = False
        Else
            MessageBox.Show("体験版です。" & vbCr & "各種制限があります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        '環境設定
        If Dir(KihonFolder & "\ＤＢ環境設定.dat", vbNormal) = "" Then
            '未保存
            初期環境設定()
        Else
            ' Reads the whole settings array in binary form; FormClosing writes it back with
            ' FilePut in the same format.
            FileOpen(1, KihonFolder & "\ＤＢ環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
            KankyoFileChk = True '環境設定ファイルあり
        End If

        ' A hand-off file in the temp folder overrides the data folder (index 10) for this start
        ' only and is then deleted, and this must happen before 環境設定読込 copies index 10 into
        ' DATADRIVE.
        If Dir(TempPath & "ZDriveWork.DAT", vbNormal) <> "" Then
            FileOpen(1, TempPath & "ZDriveWork.DAT", OpenMode.Input)
            KankyoSettei(10) = LineInput(1)
            FileClose(1)
            Kill(TempPath & "ZDriveWork.DAT")
        End If

        環境設定読込()

        If IO.Directory.Exists(DATADRIVE) Then
            '最新DBファイルコピー
            If Dir(DATADRIVE & "\業務記録3.mdb", vbNormal) = "" And Dir(Application.StartupPath & "\業務記録3DF.mdb", vbNormal) <> "" Then
                File.Copy(Application.StartupPath & "\業務記録3DF.mdb", DATADRIVE & "\業務記録3.mdb")
            End If
            If Dir(DATADRIVE & "\業務日報ＤＢ3.mdb", vbNormal) = "" And Dir(Application.StartupPath & "\業務日報ＤＢ3DF.mdb", vbNormal) <> "" Then
                File.Copy(Application.StartupPath & "\業務日報ＤＢ3DF.mdb", DATADRIVE & "\業務日報ＤＢ3.mdb")
            End If
        Else
            If MessageBox.Show("データベースファイルが保存されている" & vbCr &
                               "フォルダが見つかりません。" & vbCr &
                               vbCr &
                               "デフォルトのフォルダに変更します　：「はい」" & vbCr &
                               "終了して、フォルダを確認する。　　：「いいえ」",
                               "確認",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' Choosing Yes switches only this session's data folder to the base folder; index
                ' 10 of the settings array keeps the old path.
                DATADRIVE = KihonFolder
                '最新DBファイルコピー
                If Dir(DATADRIVE & "\業務記録3.mdb", vbNormal) = "" And Dir(Application.StartupPath & "\業務記録3DF.mdb", vbNormal) <> "" Then
                    File.Copy(Application.StartupPath & "\業務記録3DF.mdb", DATADRIVE & "\業務記録3.mdb")
                End If
                If Dir(DATADRIVE & "\業務日報ＤＢ3.mdb", vbNormal) = "" And Dir(Application.StartupPath & "\業務日報ＤＢ3DF.mdb", vbNormal) <> "" Then
                    File.Copy(Application.StartupPath & "\業務日報ＤＢ3DF.mdb", DATADRIVE & "\業務日報ＤＢ3.mdb")
                End If
            Else
                Me.Close()
                Exit Sub
            End If
        End If

        Hostname = Net.Dns.GetHostName()
        LabelPCNAME.Text = "PC Name : " & Hostname

        DateT = Date.Now ' 現在の日時を取得
        KIdoDate = DateT.ToLongDateString '起動日
        KidoTime = DateT.ToLongTimeString '起動時間

        ' The hidden lock file holds the host name and start time of the PC that holds the
        ' management right; an empty Dir result means nobody holds it.
        DBkanriPath = Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden)
        HAYAIMONOGATI = False
        If DBkanriPath = "" Then
            HAYAIMONOGATI = True
            Label管理権.Text = "★ 管理権 有 ★"
            ' Claims the right by writing two lines, host name then start time, and hiding the
            ' file so the button checks can find it with the Hidden attribute.
            FileOpen(1, DATADRIVE & "\ZootDB3.$$$", OpenMode.Output)
            PrintLine(1, Hostname)
            PrintLine(1, KidoTime)
            FileClose(1)
            SetAttr(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden)
            hsd_chk()
        Else
            ReDim LinkCheck(2)
            ' The attribute is cleared for reading and set back to Hidden afterwards, so that
            ' later Dir calls with FileAttribute.Hidden still find the file.
            SetAttr(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Normal)
            FileOpen(1, DATADRIVE & "\ZootDB3.$$$", OpenMode.Input)
            LinkCheck(0) = LineInput(1) '保存パソコン名
            LinkCheck(1) = LineInput(1) 'Kido時間
            FileClose(1)
            SetAttr(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden)

            KanriPCname = LinkCheck(0)
            ' The same host and the same long time string mean this start wrote the file, so the
            ' right is simply kept.
            If Hostname = LinkCheck(0) And KidoTime = LinkCheck(1) Then
                HAYAIMONOGATI = True
                Label管理権.Text = "★ 管理権 有 ★"
                hsd_chk()
            ElseIf Hostname = LinkCheck(0) Then
                HAYAIMONOGATI = True
                Label管理権.Text = "★ 管理権 有 ★"
                SetAttr(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Normal)
                Kill(DATADRIVE & "\ZootDB3.$$$")
                FileOpen(1, DATADRIVE & "\ZootDB3.$$$", OpenMode.Output)
                PrintLine(1, Hostname)
                PrintLine(1, KidoTime)
                FileClose(1)
                SetAttr(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden)
                hsd_chk()
            Else
                ' Another PC holds the lock: this instance neither takes the right nor fixes it,
                ' and the label names the holder read from the file.
                HAYAIMONOGATI = False
                KanriKotei = False
                Label管理権.Text = "☆ 管理権　" & LinkCheck(0) & " ☆"
            End If
        End If


        ' Clears all 101 slots (0 to 100) of the report list and resets its count.
        For i = 0 To 100
            HoEtuData(i) = ""
        Next
        HoEtuDataCount = 0

        Application.DoEvents()
        Panel1.Focus()
        ' GYM_chk runs after the data folder is final, because it scans DATADRIVE to decide
        ' whether the daily-report button stays enabled.
        GYM_chk()

        ' Display-scaling warning counter: starts with values 0, 1 and 2 each show it and raise
        ' the value by one, e.g. "0" becomes 1 with "2 more times"; Cancel stores "5" so Val is
        ' never below 3 again, and the value persists only because FormClosing saves the array.
        If Val(KankyoSettei(200)) < 3 Then
            j = CInt(Val(KankyoSettei(200)))
            j += 1
            KankyoSettei(200) = CStr(j)
            If MessageBox.Show("Windowsの「デスクトップのカスタマイズ」で、" & vbCr &
                            "文字表示を大きくされている場合、" & vbCr &
                            "操作途中ですべて表示できないフォームが" & vbCr &
                            "現れます。" & vbCr &
                            vbCr &
                            "操作に困る場合は、カスタマイズを、" & vbCr &
                            "規定（100%）に戻して下さい。" & vbCr &
                            vbCr &
                            "あと " & (3 - j) & " 回表示します。" & vbCr &
                            vbCr &
                            "表示しなくてよい場合は、「キャンセル」" & vbCr &
                            "して下さい。",
                            "注意",
                            MessageBoxButtons.OKCancel,
                            MessageBoxIcon.Warning,
                            MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.OK Then
                KankyoSettei(200) = "5"
            End If
        End If

    End Sub

    ''' <summary>
    ''' FormClosing also runs when Load or a button calls Me.Close, so it must cope with whatever
    ''' state was set up to that point.
    ''' </summary>
    Private Sub M_Menu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim DBkanriPath As String = ""
        ' An error in one step does not stop the remaining steps, so the settings save and the
        ' lock release still run.
        On Error Resume Next

        ' Each flag marks a child form as open; only those forms are closed here.
        If DBnomotoFormChk = True Then
            DBnomoto.Close()
        End If

        If HoEtuHenFormChk = True Then
            HoEtuHen.Close()
        End If

        If DBkensakuFormChk = True Then
            DBkensaku.Close()
        End If

        If DBgyosyaFormChk = True Then
            DBgyosya.Close()
        End If

        If DATAlinkFormChk = True Then
            DATAlink.Close()
        End If
        If XMLyomokomiChk = True Then
            XMLyomokomi.Close()
        End If

        If Dir(TempPath & "ValraLinWork.DAT", vbNormal) <> "" Then
            Kill(TempPath & "ValraLinWork.DAT")
        End If

        ' KankyoDataChk is set to True in Load, so the array, including any index changed in this
        ' session, is saved on every close after that point.
        If KankyoDataChk = True Then
            FileOpen(1, KihonFolder & "\ＤＢ環境設定.dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(1, KankyoSettei)
            FileClose(1)
        End If

        ' When this PC holds the right and fixed management (index 20) is on, the lock file is
        ' left in place so that the right survives the restart.
        If HAYAIMONOGATI = True And KanriKotei = True Then
            Exit Sub
        End If

        If HAYAIMONOGATI = True Then
            ' The lock is deleted only by the PC that holds the right, and only if the hidden file
            ' is still there.
            DBkanriPath = Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden)
            If DBkanriPath <> "" Then
                SetAttr(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Normal)
                Kill(DATADRIVE & "\ZootDB3.$$$")
            End If
        End If
    End Sub
    '
    Private Sub M_Menu_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' While the version or settings child form is open, activating the menu brings that child
        ' to the front instead.
        If DBversionFormChk = True Then
            DBversion.BringToFront()
            Exit Sub
        End If

        If DBkankyoFormChk = True Then
            DBkankyo.BringToFront()
            Exit Sub
        End If

    End Sub
    Private Sub Button終了_Click(sender As Object, e As EventArgs) Handles Button終了.Click
        Me.Close()
    End Sub

    Private Sub ButtonＤＡＴＡ_Click(sender As Object, e As EventArgs) Handles ButtonＤＡＴＡ.Click
        ' Each guarded button sets ButtonChk before checking; the three checks that follow make
        ' the menu close rather than work on a changed data folder, a lost lock file or a deleted
        ' settings file.
        ButtonChk = True
        If DRIVEIdoChk = True Then
            MessageBox.Show("データフォルダ変更後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' Dir with the Hidden attribute returns "" once the lock file is gone, e.g. after another
        ' instance removed it.
        If Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden) = "" Then
            MessageBox.Show("異常事態回避後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' Only a settings file that existed at start counts as deleted; on a first run with no
        ' file, KankyoFileChk stays False and this check passes.
        If KankyoFileChk = True And Dir(KihonFolder & "\ＤＢ環境設定.dat", vbNormal) = "" Then
            MessageBox.Show("「ＤＢ環境設定.dat」削除後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。",
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If


        ' Top = 5000 moves the menu off screen, and it is hidden from the taskbar and disabled
        ' while the child form is shown.
        Me.Top = 5000
        ShowInTaskbar = False
        Panel1.Focus()
        Me.Enabled = False
        DBnomoto.Show()
    End Sub

    Private Sub Button検索_Click(sender As Object, e As EventArgs) Handles Button検索.Click
        ButtonChk = True
        If DRIVEIdoChk = True Then
            MessageBox.Show("データフォルダ変更後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        If Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden) = "" Then
            MessageBox.Show("異常事態回避後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        If KankyoFileChk = True And Dir(KihonFolder & "\ＤＢ環境設定.dat", vbNormal) = "" Then
            MessageBox.Show("「ＤＢ環境設定.dat」削除後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。",
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' Same hide-and-disable sequence as the data button, before the search form is shown.
        Me.Top = 5000
        ShowInTaskbar = False
        Panel1.Focus()
        Me.Enabled = False
        DBkensaku.Show()

    End Sub

    ''' <summary>
    ''' This button checks the folder change and the deleted settings file but not the lock file, so
    ''' it still works on a PC that doesn't hold the right.
    ''' </summary>
    Private Sub Button環境設定_Click(sender As Object, e As EventArgs) Handles Button環境設定.Click
        If DRIVEIdoChk = True Then
            MessageBox.Show("データフォルダ変更後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        If KankyoFileChk = True And Dir(KihonFolder & "\ＤＢ環境設定.dat", vbNormal) = "" Then
            MessageBox.Show("「ＤＢ環境設定.dat」削除後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。",
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        Panel1.Focus()
        Me.Enabled = False
        ShowInTaskbar = False
        DBkankyo.Show()

    End Sub

    Private Sub Button宛名印刷_Click(sender As Object, e As EventArgs) Handles Button宛名印刷.Click


        ' Launches the helper executable in the startup folder, with no folder or lock checks, and
        ' shows an error if the file is not there.
        If Dir(Application.StartupPath & "\ValraLin.exe", vbNormal) <> "" Then
            With objProcess.StartInfo 'プロセス開始準備
                .FileName = IO.Path.Combine(Application.StartupPath, "ValraLin.exe") 'アプリケーション名指定
            End With
            objProcess.Start() '指定アプリケーション開始
        Else
            MessageBox.Show("宛名印刷（ValraLin.exe）が、" & vbCr &
                            "フォルダの中にありません。" & vbCr &
                            vbCr &
                            "作業を中止します。",
                            "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub Button業務日報_Click(sender As Object, e As EventArgs) Handles Button業務日報.Click
        ButtonChk = True
        If DRIVEIdoChk = True Then
            MessageBox.Show("データフォルダ変更後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        If Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden) = "" Then
            MessageBox.Show("異常事態回避後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        If KankyoFileChk = True And Dir(KihonFolder & "\ＤＢ環境設定.dat", vbNormal) = "" Then
            MessageBox.Show("「ＤＢ環境設定.dat」削除後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。",
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' After the same three checks as the other data buttons, launches the helper executable in
        ' the startup folder through the shared process object.
        If Dir(Application.StartupPath & "\BelviZo.exe", vbNormal) <> "" Then
            With objProcess.StartInfo 'プロセス開始準備
                .FileName = IO.Path.Combine(Application.StartupPath, "BelviZo.exe") 'アプリケーション名指定
            End With
            objProcess.Start() '指定アプリケーション開始
        Else
            MessageBox.Show("業務日報（BelviZo.exe）が、" & vbCr &
                            "フォルダの中にありません。" & vbCr &
                            vbCr &
                            "作業を中止します。",
                            "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Opens the report form with no folder, lock or settings checks, using the same
    ''' hide-and-disable sequence.
    ''' </summary>
    Private Sub Button報告閲覧_Click(sender As Object, e As EventArgs) Handles Button報告閲覧.Click
        Me.Top = 5000
        ShowInTaskbar = False
        Panel1.Focus()
        Me.Enabled = False
        HoEtuHen.Show()
    End Sub

    Private Sub Buttonワークス_Click(sender As Object, e As EventArgs) Handles Buttonワークス.Click
        ButtonChk = True
        If DRIVEIdoChk = True Then
            MessageBox.Show("データフォルダ変更後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        If Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden) = "" Then
            MessageBox.Show("異常事態回避後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        If KankyoFileChk = True And Dir(KihonFolder & "\ＤＢ環境設定.dat", vbNormal) = "" Then
            MessageBox.Show("「ＤＢ環境設定.dat」削除後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。",
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' The link form opens only if a work-record file exists in the base folder; otherwise an
        ' information message is shown and nothing changes.
        If Dir(KihonFolder & "\仕事記録.dat", vbNormal) <> "" Then
            Cursor.Current = Cursors.WaitCursor
            Me.Top = 5000
            ShowInTaskbar = False
            Panel1.Focus()
            Me.Enabled = False
            DATAlink.Show()

        Else
            MessageBox.Show("記録されているWORKファイルがありませんので、" & vbCr &
                            vbCr &
                            "まだ使用できません。",
                            "情報",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Buttonバージョン_Click(sender As Object, e As EventArgs) Handles Buttonバージョン.Click
        If DRIVEIdoChk = True Then
            MessageBox.Show("データフォルダ変更後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        If Dir(DATADRIVE & "\ZootDB3.$$$", FileAttribute.Hidden) = "" Then
            MessageBox.Show("異常事態回避後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。" & vbCr,
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        If KankyoFileChk = True And Dir(KihonFolder & "\ＤＢ環境設定.dat", vbNormal) = "" Then
            MessageBox.Show("「ＤＢ環境設定.dat」削除後は、使用できません。" & vbCr &
                            "ＤＢⅢを再起動して下さい。" & vbCr &
                            vbCr &
                            "終了します。",
                            "注意",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        Panel1.Focus()
        Me.Enabled = False
        ShowInTaskbar = False
        DBversion.Show()

    End Sub

    ''' <summary>
    ''' Defaults used when no settings file exists: indexes 10 to 13 all point to the base folder,
    ''' and the width block 70 to 82 matches the reset values in 環境設定読込; unlisted indexes keep their
    ''' current contents.
    ''' </summary>
    Private Sub 初期環境設定()
        KankyoSettei(0) = ""    '色設定不要
        KankyoSettei(8) = "False"
        KankyoSettei(10) = KihonFolder
        KankyoSettei(11) = KihonFolder
        KankyoSettei(12) = KihonFolder
        KankyoSettei(13) = KihonFolder
        KankyoSettei(20) = "False"
        KankyoSettei(21) = "0"
        KankyoSettei(30) = ""
        KankyoSettei(31) = "0"
        KankyoSettei(32) = "0"
        KankyoSettei(40) = "False"
        KankyoSettei(41) = "30"
        KankyoSettei(42) = "True"
        KankyoSettei(50) = "令和年月日"

        KankyoSettei(60) = "0"
        KankyoSettei(61) = "0"
        KankyoSettei(62) = "501"
        KankyoSettei(63) = "732"
        KankyoSettei(64) = "1"
        KankyoSettei(70) = "90"
        KankyoSettei(71) = "90"
        KankyoSettei(72) = "90"
        KankyoSettei(73) = "90"
        KankyoSettei(74) = "90"
        KankyoSettei(75) = "250"
        KankyoSettei(76) = "250"
        KankyoSettei(77) = "140"
        KankyoSettei(78) = "140"
        KankyoSettei(79) = "140"
        KankyoSettei(80) = "110"
        KankyoSettei(81) = "140"
        KankyoSettei(82) = "140"
        KankyoSettei(90) = "0"
        KankyoSettei(91) = "0"
        KankyoSettei(92) = "375"
        KankyoSettei(93) = "663"
        KankyoSettei(100) = "200"   'PC一覧の最大人数
        KankyoSettei(101) = "100"
        KankyoSettei(102) = "100"
        KankyoSettei(103) = "100"
        KankyoSettei(104) = "250"
        KankyoSettei(120) = ""
        KankyoSettei(121) = ""
        KankyoSettei(122) = ""
        KankyoSettei(123) = ""
        KankyoSettei(124) = ""
        KankyoSettei(125) = ""
        KankyoSettei(126) = ""
        KankyoSettei(127) = ""
        KankyoSettei(128) = ""
        KankyoSettei(130) = "1"
        KankyoSettei(131) = "1"
        KankyoSettei(132) = "1"
        KankyoSettei(133) = "1"
        KankyoSettei(135) = "1"
        KankyoSettei(140) = ""
        KankyoSettei(141) = "False"
        KankyoSettei(145) = ""
        KankyoSettei(160) = "False"
        KankyoSettei(200) = "0"

    End Sub

    ''' <summary>
    ''' Copies the settings array into the shared globals; any runtime error jumps to REGERR, which
    ''' only shows a message, so the globals set before the error keep their new values and the rest
    ''' keep their old ones.
    ''' </summary>
    Private Sub 環境設定読込()
        Dim s As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        On Error GoTo REGERR
        'DATAlink時の上書確認
        If KankyoSettei(8) = "True" Then
            TextSentakuChk = True
        Else
            TextSentakuChk = False
        End If
        'Ｄドライブのデフォルト名をいれる
        DATADRIVE = KankyoSettei(10)
        Sinsei1_DRIVE = KankyoSettei(11)
        Sinsei2_DRIVE = KankyoSettei(12)
        ' An empty index 13 falls back to the base folder, while indexes 10 to 12 are used as they
        ' are.
        If KankyoSettei(13) = "" Then
            HoEtuDRIVE = KihonFolder
        Else
            HoEtuDRIVE = KankyoSettei(13)
        End If

        If KankyoSettei(20) = "False" Then
            KanriKotei = False
        Else
            KanriKotei = True
        End If

        ' Val returns 0 for non-numeric text, so a bad index 21 gives bMark = 0; without a
        ' password match, any value above 10 is cut back to 1, e.g. 15 becomes 1.
        bMark = CInt(Val(KankyoSettei(21)))
        If PassWord <> PassS & PassY & PassM Then
            If bMark > 10 Then
                bMark = 1 '体験版バージョンでレジストリを改変して１０を超えていた　時の処理
            End If
        End If

        Pinsatu = KankyoSettei(30)
        If KankyoSettei(31) = "0" Then
            PinsatuMoji = "ＭＳ 明朝"
        Else
            PinsatuMoji = "ＭＳ ゴシック"
        End If

        If KankyoSettei(40) = "False" Then
            Kansi = False '監視しない
        Else
            Kansi = True '監視する
        End If
        ' Int truncates, e.g. "30.7" gives an interval of 30.
        KansiKankaku = CInt(Int(Val(KankyoSettei(41))))
        If KankyoSettei(42) = "True" Then
            JojiKansi = True ' 常時監視
        Else
            JojiKansi = False
        End If

        ' A zero or blank index 82 is taken to mean the width block was never saved, so all
        ' thirteen widths from 70 to 82 are reset together.
        If Val(KankyoSettei(82)) = 0 Then
            KankyoSettei(70) = "90"
            KankyoSettei(71) = "90"
            KankyoSettei(72) = "90"
            KankyoSettei(73) = "90"
            KankyoSettei(74) = "90"
            KankyoSettei(75) = "250"
            KankyoSettei(76) = "250"
            KankyoSettei(77) = "140"
            KankyoSettei(78) = "140"
            KankyoSettei(79) = "140"
            KankyoSettei(80) = "110"
            KankyoSettei(81) = "140"
            KankyoSettei(82) = "140"
        End If

        If KankyoSettei(160) = "" Then
            KankyoSettei(160) = "False"
        End If

        If KankyoSettei(165) = "" Then
        End If

        Exit Sub
REGERR:
        MessageBox.Show("環境設定の読込に不具合が生じました。" & vbCr &
                            vbCr &
                            "環境設定の内容を削除し、デフォルトの状態で起動するように" & vbCr &
                            "しましょう。" & vbCr &
                            vbCr &
                            "「ファイル」の「環境設定削除」より操作可能",
                            "環境設定読込",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)

    End Sub

    ''' <summary>
    ''' Shows the "edited" label when any file name in the data folder ends in "hsd", e.g.
    ''' "abc.hsd"; Load calls it only on the paths where this PC holds the right.
    ''' </summary>
    Private Sub hsd_chk()
        Dim i As Integer
        '監視するフォルダにhsdファイル持込チェック
        FileListBox1.Refresh()
        FileListBox1.Path = DATADRIVE
        Label編集有.Visible = False
        If FileListBox1.Items.Count > 0 Then
            For i = 1 To FileListBox1.Items.Count
                If VB.Right(FileListBox1.Items(CInt(i - 1)).ToString, 3) = "hsd" Then
                    Label編集有.Visible = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps the daily-report button enabled only when the data folder holds both the fixed
    ''' daily-report database and at least one file whose name starts with "DBG" and ends with
    ''' ".mdb"; any other case falls through and disables the button.
    ''' </summary>
    Private Sub GYM_chk()
        Dim i As Integer
        Dim j As Integer
        FileListBox1.Refresh()
        FileListBox1.Path = DATADRIVE
        If FileListBox1.Items.Count > 0 Then
            For i = 1 To FileListBox1.Items.Count
                If FileListBox1.Items(CInt(i - 1)).ToString = "業務日報ＤＢ3.mdb" Then
                    For j = 1 To FileListBox1.Items.Count
                        If VB.Left(FileListBox1.Items(CInt(j - 1)).ToString, 3) = "DBG" And VB.Right(FileListBox1.Items(CInt(j - 1)).ToString, 4) = ".mdb" Then
                            ' Finding both files returns early, which skips the Enabled = False
                            ' below.
                            Exit Sub
                        End If
                    Next
                End If
            Next
        End If
        Button業務日報.Enabled = False
    End Sub

    Private Sub Buttonメール要領_Click(sender As Object, e As EventArgs) Handles Buttonメール要領.Click

        ' Eleven slots are declared, but only indexes 0 to 8 are joined into the text.
        Dim AR(10) As String
        Dim TextA As String = ""
        Dim i As Integer

        AR(0) = "////////////////////////////////////////////////////////////////"
        AR(1) = "1. ソフトウェア名　　：　「建築士事務所ＤＢⅢ」"
        AR(2) = "2. 振り込んだ日　　　：      年  月  日"
        AR(3) = "3. 振り込み人名　　　：　"
        AR(4) = "4. 振り込み金額　　　：　8,800円(消費税10%含む)"
        AR(5) = "5. 登録者名　　　　　：　"
        AR(6) = "6. メールアドレス　　：　"
        AR(7) = "////////////////////////////////////////////////////////////////"
        AR(8) = "消費税が変更された場合は、再計算が必要です。"

        For i = 0 To 8
            TextA = TextA & AR(i) & vbCrLf
        Next
        ' Passing True keeps the text on the clipboard after the program exits.
        Clipboard.SetDataObject(TextA, True)
        MessageBox.Show("購入時のメール送信要領を、" & vbCr &
                        "クリップボードに作成しました。" & vbCr &
                        vbCr &
                        "使用するメーラーを開いて、" & vbCr &
                        "右クリック「貼付」で、送信要領が" & vbCr &
                        "書かれます。",
                        "情報",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Replaces PassS with its Base64-decoded UTF-8 text and sets the first registry key name from
    ''' a literal; the shared value is overwritten in place, so a second call would decode text that
    ''' is already decoded, and the LoadChk guard keeps it to one run.
    ''' </summary>
    Private Sub MojiA()
        'MojiToBase64化
        Dim PS As String
        Dim eStr() As Byte
        PS = PassS
        eStr = System.Convert.FromBase64String(PS) '文字列->バイト配列へデコード
        PassS = System.Text.Encoding.UTF8.GetString(eStr) 'バイト配列->文字列へエンコード
        Dim CS As String = "WkRCM05ldA=="
        eStr = System.Convert.FromBase64String(CS) '文字列->バイト配列へデコード
        Reg1Moji = System.Text.Encoding.UTF8.GetString(eStr) 'バイト配列->文字列へエンコード
    End Sub
    ''' <summary>
    ''' Same in-place decoding as MojiA, for PassY and the second registry key name.
    ''' </summary>
    Private Sub MojiB()
        Dim PY As String
        Dim eStr() As Byte
        PY = PassY
        eStr = System.Convert.FromBase64String(PY) '文字列->バイト配列へデコード
        PassY = System.Text.Encoding.UTF8.GetString(eStr) 'バイト配列->文字列へエンコード
        Dim CY As String = "VXNlcg=="
        eStr = System.Convert.FromBase64String(CY) '文字列->バイト配列へデコード
        Reg2Moji = System.Text.Encoding.UTF8.GetString(eStr) 'バイト配列->文字列へエンコード
    End Sub
    ''' <summary>
    ''' Same in-place decoding as MojiA, for PassM and the third registry key name.
    ''' </summary>
    Private Sub MojiC()
        Dim PM As String
        Dim eStr() As Byte
        PM = PassM
        eStr = System.Convert.FromBase64String(PM) '文字列->バイト配列へデコード
        PassM = System.Text.Encoding.UTF8.GetString(eStr) 'バイト配列->文字列へエンコード
        Dim CM As String = "UGFzc1dvcmQ="
        eStr = System.Convert.FromBase64String(CM) '文字列->バイト配列へデコード
        Reg3Moji = System.Text.Encoding.UTF8.GetString(eStr) 'バイト配列->文字列へエンコード

    End Sub
    ''' <summary>
    ''' Rebuilds each part from two-digit decimal character codes, e.g. "6566" becomes "AB"; an odd
    ''' final digit is read alone, and a pair that is not numeric makes CInt throw.
    ''' </summary>
    Private Sub Pswhenkan()
        Dim Iz As Integer
        Dim PSbu As String
        'パスワード２文字変換
        PSbu = PassS
        PassS = ""
        For Iz = 1 To Len(PSbu) Step 2
            PassS = PassS & ChrW(CInt(Mid(PSbu, Iz, 2)))
        Next Iz
        PSbu = PassY
        PassY = ""
        For Iz = 1 To Len(PSbu) Step 2
            PassY = PassY & ChrW(CInt(Mid(PSbu, Iz, 2)))
        Next Iz
        PSbu = PassM
        PassM = ""
        For Iz = 1 To Len(PSbu) Step 2
            PassM = PassM & ChrW(CInt(Mid(PSbu, Iz, 2)))
        Next Iz
    End Sub
End Class
