<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim YajirusiChk As Boolean = False  '矢印の押された時のチェック用
    Dim YajirusiNo As Integer           '矢印の時のデータ移動連番

    Dim YomikomiChk As Integer          'ファイル読込チェック用
    ''' <summary>
    ''' Each of these four selection arrays holds 21 entries, indexes 0 to 20, and every entry
    ''' starts as Nothing rather than an empty string.
    ''' </summary>
    Dim MeisyoData(20) As String        '契約者名称選択欄用
    Dim GyomuData(20) As String         '業務種類選択欄用
    Dim JujiData(20) As String          '業務従事者選択欄用
    Dim GyomuItakuData(20) As String    '業務委託先選択欄用

    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so this holds 151 rows (0 to 150) by 16 columns
    ''' (0 to 15); a row index of 151 or a column index of 16 throws IndexOutOfRangeException.
    ''' </summary>
    Dim HoWorkData(150, 15) As String     '変更閲覧用メモリー
    ''' <summary>
    ''' This is left at the Integer default of 0, the same as the explicit 0 on PeNo.
    ''' </summary>
    Dim HoWorkDataCount As Integer      '閲覧表　印刷データ用連番

    ''' <summary>
    ''' This has the same 151 by 16 shape as HoWorkData, so any row and column index valid in one is
    ''' valid in the other.
    ''' </summary>
    Dim WorkHoWorkData(150, 15) As String '変更閲覧用一覧表メモリー
    Dim WorkHoWorkDataCount As Integer  '閲覧表　印刷データ用連番

    '印刷関連
    Dim InsatuFont As String            '印刷用フォントの登録
    Dim PrOffsetX As Integer            '外枠　余白（Ｘ）
    Dim PrOffsetY As Integer            '外枠　余白（Ｙ）
    Dim PrWidth As Integer              '外枠　印刷範囲の幅
    Dim PrHeight As Integer             '外枠　印刷範囲の高さ
    Dim PeNo As Integer = 0             '印刷用ページ数読込用

    Dim INSATUNO As Integer             '印刷データ並替番号
    '用紙の向き
    Dim PejiNO As Integer               '用紙の向き
    '位置関連
    Dim PLeft As Object                 '印刷開始（X軸）
    ''' <summary>
    ''' PLeft and PTop are declared As Object, so arithmetic on them is late-bound, resolved at run
    ''' time, and compiles only with Option Strict Off.
    ''' </summary>
    Dim PTop As Object                  '印刷開始（Y軸）
    Dim InjiTop As Integer              '印刷時　行頭（サイズ）
    Dim MotoGyo As Integer              '単位ミリから行数に戻す（基盤）
    '変更閲覧用
    Dim TempPath As String = System.IO.Path.GetTempPath() '一時ファイルのディレクトリを取得
    '日本語書き
    Dim SyokenPrint(20) As Object        '報告書引渡し用印刷データ
    ''' <summary>
    ''' This is also As Object and starts as Nothing, as do text_moji and each SyokenPrint entry,
    ''' until something assigns them.
    ''' </summary>
    Dim SyokenPrintCount As Object
    Dim text_moji As Object
    Dim TextHenkanMoji As String        '英数字　全角半角変換用
    Dim 数字HenkanMoji As String        '英数字　変換用
    Dim 年月日HenkanMoji As String      '年月日　全角半角変換用
    Dim TodayOboe As String = ""        '最終日付のみ記録
    '保存されたか否か
    Dim HozonChk As Boolean = False        '保存されたか否か  True未保存
    Dim KosinYomiChk As Boolean = False    '更新場合②　True未更新
    Dim HenkoChk As Boolean = False        '変更チェック　True変更
    Dim HensyuNO As Integer                '編集データ連番

    ''' <summary>
    ''' Every WithEvents control field is Nothing until InitializeComponent assigns it, and Handles
    ''' clauses attach only at that assignment, so nothing may touch the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer created no container, so the check avoids
            ' a NullReferenceException on that path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is still disposed if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
