''' <summary>
''' Holds program-wide state as public shared fields: form-open flags, drive and folder paths,
''' registration-number characters, fixed-size arrays for report and settings data, and a few
''' helpers. Any code in the project can read or set these fields directly, so their values depend
''' on the order in which forms and routines run. OpenWithShell starts a target with its associated
''' program on each platform. TabPageManager hides and restores tab pages while keeping their first
''' order. VBStrings.LenB counts the bytes a string takes in Shift_JIS.
''' </summary>
Module Module1

    ''' <summary>
    ''' Fields without an initializer start as False, 0 or Nothing; the "= False" on some of the
    ''' others only states that default.
    ''' </summary>
    Public TextSentakuChk As Boolean
    Public MODORUTOKI As Boolean                 'True= 1回目の処理で戻りボタンを押された場合
    Public ButtonChk As Boolean = False         '新規データを登録するタイミング
    Public DRIVEIdoChk As Boolean = False         '最初のDriveID
    '================================
    'フォーム確認用の変数
    Public DBnomotoFormChk As Boolean = False
    Public DBkensakuFormChk As Boolean = False
    Public DBgyosyaFormChk As Boolean = False
    Public DBversionFormChk As Boolean = False
    Public DBkankyoFormChk As Boolean = False
    Public DBkankyoDrvChk As Boolean = False
    Public DATAlinkFormChk As Boolean = False
    Public XMLyomokomiChk As Boolean = False
    Public HoEtuHenFormChk As Boolean = False

    Public Reg1Moji As String                '登録番号の頭文字 初期設定での変更に対応
    Public Reg2Moji As String                '登録番号の「-」以降の文字 初期設定での変更に対応
    Public Reg3Moji As String                '登録番号の「-」以降の文字 初期設定での変更に対応

    '各用途毎にディレクトリを設ける事を標準とし、当社での一部申請用ファイルはこの下の２つを
    'ドライブとしている
    Public PassWord As String                '検査強制解除用バスワード
    Public DBversionNo As String 'DBのバージョン
    Public KihonFolder As String 'フォルダー名「当社設定（Service）」
    '2010.11.04ファイル保存ドライブと申請書ドライブの統一
    Public DATADRIVE As String 'データドライブ
    '2010.11.04ファイル保存ドライブと申請書ドライブの統一
    Public Sinsei1_DRIVE As String '申請書ドライブ（論文用紙作成用）
    '2010.11.04ファイル保存ドライブと申請書ドライブの統一
    Public Sinsei2_DRIVE As String '申請書ドライブ（ファイル保存用）
    Public FileName As String        'ファイル名用変数
    '用紙移動用
    Public FileChk
    '報告データ用
    Public HoEtuDRIVE As String '帳表関連の格納場所
    '100個まで
    Public HoEtuData(100) As String
    ''' <summary>
    ''' A VB array size gives the top index, so this holds rows 0 to 100 and columns 0 to 2, and
    ''' HoEtuData above holds 101 entries.
    ''' </summary>
    Public EturanHoEtuData(100, 2) As String  '配列を作ってはみるが・・・
    Public HoEtuDataCount As Integer
    'ＤＢの要因（類型）の数
    Public HAYAIMONOGATI As Boolean             '要因（類型）を正式な値に書き換える
    Public KanriKotei As Boolean             '一覧表設定を管理者のみにする為の物
    Public Seigen As Boolean             '制限したものを使用するためのフラグ(開発社のみON!)
    Public Tugi_app As Boolean             '次に立ち上げるシステム
    '＊2011.7.29パスワードの管理
    Public PassM As String = "NDk1MTU1NTMzNQ==" 'SELECT_OPEN用
    Public PassS As String = "OTA2ODY2Nzg2OTg0" 'SELECT_OPEN用
    Public PassY As String = "NTI1NjUwNTQ1Nw=="       '寄贈用
    '2010.10.26追加
    Public KanriPCname As String    'システムドライブのマネージャー名
    'クラス　MainMenuListでのコンピータ名の取得
    Public Hostname As String
    '実行開始時刻
    Public KidoTime As String
    Public KIdoDate As String
    '2010.08.30追加
    Public Pinsatu As String
    '最後に開いた位置
    Public PinsatuMoji As String
    '常時監視原因追跡の処置（Timerの使用）
    Public Kansi As Boolean
    '監視間隔
    Public KansiKankaku As Integer

    Public JojiKansi As Boolean               '環境設定常時監視
    '最後にリンクしたDBのナンバー
    Public DataLinkNo As Integer
    Public DataLinkName As String
    ''' <summary>
    ''' ドライブのパスを取得（ドライブ名のみ）
    ''' </summary>
    ''' <remarks></remarks>
    Public DRIVE_PATH As String
    Public strFileName As String
    Public DRIVE_PATH2 As String
    Public strFileName2 As String
    '参照DBのドライブのパスを取得（ドライブ名のみ）
    Public SansyoDRIVE_PATH As String  '2011.07.13　参照ファイル格納場所
    Public SansyoDRIVENo As Integer    '2011.07.13　参照したDBのナンバー
    Public KOJIMEI As String
    '次候データへ移動の時使用
    Public KIDO As String

    Public XMLyomiCHK As Boolean            '2011.10.06追加 XMLファイル読込時のチェックフラグ

    Public KankyoDataChk As Boolean        '2011.07.28 KankyoSetteiDBDAOでの読込チェック
    ''' <summary>
    ''' Holds 201 entries, indices 0 through 200.
    ''' </summary>
    Public KankyoSettei(200) As String     '2011.07.27追加　環境設定の配列

    Public bMark As Integer
    Public DataAllCount As Integer                          '全てのデータの数
    Public Gyosya_chk As Boolean                            '行政区へ行ったかどうかの判定
    Public Gyosya_Name As String                            '行政区名
    Public Gyosya_TEL As String                             '行政区の電話番号
    Public LinkD_chk As Boolean                             '「当社設定DB」リンク状態チェック
    Public Form_chk As Boolean                              '常にプラスボタンを押した後で、入力完了
    Public Form1_chk As Boolean                             'ＤＢ移行時に使用（他ＤＢでは使用禁止）
    Public Write_chk As Boolean                             'もとじの記録のチェック 初期値
    Public Read_chk As Boolean
    Public Tuika_chk As Boolean
    Public CSV_chk As Boolean
    Public OnErrorCHK As Boolean

    ''' <summary>
    ''' Holds 85 entries, indices 0 through 84.
    ''' </summary>
    Public Write_memo(84) As String                         '移動時メモの保存
    Public DATALINK_chk As Boolean = False                  '判別用　判別用フラグ 
    Public DATAUMU_chk As Boolean = False                   '判別用　

    ''' <summary>
    ''' Opens a file or an address with its program: Windows' shell, elsewhere the desktop's opener
    ''' xdg-open (Mono's shell does not), given the "/" path as one quoted argument.
    ''' </summary>
    Public Sub OpenWithShell(ByVal target As String)
        ' Any platform other than Unix hands the target straight to Process.Start, which opens it
        ' with its registered program.
        If Environment.OSVersion.Platform <> PlatformID.Unix Then
            Process.Start(target)
        Else
            If target.StartsWith("www.") Then target = "http://" & target
            ' Backslashes become "/" and the whole path is wrapped in single quotes. Each inner
            ' quote is closed, escaped and reopened, so a'b is passed as 'a'\''b'.
            Process.Start("xdg-open", "'" & target.Replace("\", "/").Replace("'", "'\''") & "'")
        End If
    End Sub

    ''' <summary>
    ''' SERVICE本体で使われているクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class TabPageManager

        ''' <summary>
        ''' Holds one entry per page found at construction, in that order. Hidden pages stay
        ''' referenced here so they can be added back.
        ''' </summary>
        Private _tabPageInfos() As TabPageInfo
        Private _tabControl As TabControl

        Public Sub New(ByVal crl As TabControl)

            _tabControl = crl
            ' With no pages the bound is -1, which gives an empty array and a loop that does not
            ' run.
            ReDim _tabPageInfos(_tabControl.TabPages.Count - 1)
            For i As Integer = 0 To _tabControl.TabPages.Count - 1
                _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
            Next
        End Sub

        ''' <summary>
        ''' index is a position in the page list taken at construction, not in the control's current
        ''' pages, and an index outside that range throws. Every page starts out visible.
        ''' </summary>
        Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)

            ' Skips the rebuild when the visibility does not change.
            If _tabPageInfos(index).Visible = v Then
                Return
            End If
            _tabPageInfos(index).Visible = v
            ' Layout is held until the refill ends, so the control does not redo its layout for
            ' each page added.
            _tabControl.SuspendLayout()
            ' The control is emptied and refilled from the saved list, so the shown pages keep
            ' their first order. Hiding page 1 of pages 0, 1, 2 shows 0 and 2, and showing it
            ' again puts it back between them.
            _tabControl.TabPages.Clear()

            For i As Integer = 0 To _tabPageInfos.Length - 1
                If _tabPageInfos(i).Visible Then
                    _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
                End If
            Next
            _tabControl.ResumeLayout()
        End Sub


        Private Class TabPageInfo
            Public TabPage As TabPage
            Public Visible As Boolean
            ' ---------------------------------
            ' constructors

            Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
                TabPage = page
                Visible = v
            End Sub
        End Class
    End Class

    ''' <summary>
    '''日本語のLenB実装　例：MsgBox(VBStrings.LenB("あ今日B"))　日本語は１文字２バイトで受け取る
    ''' </summary>
    ''' <remarks></remarks>
    Public Class VBStrings
        ''' <summary>
        ''' 引数に指定された文字列のバイト数を返します。
        ''' </summary>
        ''' <param name="stTarget">バイト数を調べる文字列を指定してください。</param>
        ''' <returns>引数に指定された文字列のバイト数をIntegerで返します。</returns>
        Public Shared Function LenB(ByVal stTarget As String) As Integer
            ' Shift_JIS stores half-width characters in one byte and full-width ones in two, so
            ' "あ今日B" gives 2 + 2 + 2 + 1 = 7.
            Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
        End Function
    End Class

End Module
