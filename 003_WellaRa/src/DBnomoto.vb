' Declares the controls of a Windows Forms form together with the private state its code keeps
' between events. The controls cover a printed page range, paper and font choices, a print preview
' with its print document, several data grids with menu commands, and a report-browsing panel with
' its own grid and buttons. WithEvents on each control field lets methods with Handles clauses
' receive that control's events. The remaining fields hold data rows in Object arrays, status
' flags and print geometry, all of which persist for the life of the form instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents TextBoxまで As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxから As System.Windows.Forms.TextBox
    Friend WithEvents Radio参照ページ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio指定ページ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio全ページ As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The preview dialog displays a PrintDocument once its Document property is set, and
    ''' WithEvents on PrintDocument1 lets a handler draw each page from the PrintPage event.
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents 用紙選択List As System.Windows.Forms.ListBox
    Friend WithEvents DataGrid印刷 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents ComboFont As System.Windows.Forms.ComboBox
    Friend WithEvents DataGrid設計 As System.Windows.Forms.DataGridView
    Friend WithEvents 編集確認ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Check印刷完了物件 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 報告閲覧作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 報告閲覧編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 報告閲覧用DATA確認ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 書類報酬エクスToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ヘルプToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 免責ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents テキスト全選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel報告閲覧 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView報告閲覧 As System.Windows.Forms.DataGridView
    Friend WithEvents Button報告閲覧戻る As System.Windows.Forms.Button
    Friend WithEvents Button報告閲覧削除 As System.Windows.Forms.Button
    Friend WithEvents Button報告閲覧全削除 As System.Windows.Forms.Button
    Friend WithEvents Panel上下階枠 As System.Windows.Forms.Panel
    Friend WithEvents Button報告閲覧用DATA確認 As System.Windows.Forms.Button
    Friend WithEvents Button報告閲覧用DATA保存 As System.Windows.Forms.Button
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents ButtonＨＥＳ起動 As System.Windows.Forms.Button
    Friend WithEvents ButtonＨＥＳ起動A As System.Windows.Forms.Button
    ''' <summary>
    ''' These column objects are fields, so code can use them directly, for example to read a
    ''' column's Index, without looking the column up by its name string.
    ''' </summary>
    Friend WithEvents 番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 設計INDEX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 設計番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 工事名称 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "API宣言"
    ''' <summary>
    ''' Indexes 0 to 99 (the form uses up to 90). The elements are Object, so each value keeps its
    ''' own run-time type, and operations on it are resolved at run time.
    ''' </summary>
    Private WorkDbData(99) As Object
    ''' <summary>
    ''' Both arrays are the same size as WorkDbData, so any index valid for one of the three arrays
    ''' is valid for all of them.
    ''' </summary>
    Private DfDbData(99) As Object
    Private ReadDbData(99) As Object
    ''' <summary>
    ''' (0) the new and (1) the current 設計INDEX while renumbering. Every element starts at 0.
    ''' </summary>
    Private SekkeiNo(1) As Integer
    ''' <summary>
    ''' Boolean fields start False, so each of these reads as false until code sets it.
    ''' </summary>
    Private DataHenkouChk As Boolean        'データ変更チェック（TRUE時：変更あり）
    Private DataLkidoChk As Boolean         'データLOAD済みチェック（TRUE時：データLOAD済み）
    Private DataKenChk As Boolean           '検索中フラグ
    Private DataWorkChk As Boolean          'データワークユーザーチェック（TRUE時：ワークユーザー）

    Private SuujiHenko As String            'Case 例外処理フラグ

    ''' <summary>
    ''' Starts as Nothing until code assigns a file name.
    ''' </summary>
    Private strFileName As String

    Private pinsatu As String
    Private InsatuFont As String
    ''' <summary>
    ''' The print offsets, size and page counters are Integer fields, so each starts at 0 until set.
    ''' </summary>
    Private PrOffsetX As Integer
    Private PrOffsetY As Integer
    Private PrWidth As Integer
    Private PrHeight As Integer
    Private PeNo As Integer
    Private PeNoStart As Integer

    ''' <summary>
    ''' The initializer runs once when the form instance is constructed. GetTempPath returns the
    ''' current user's temporary folder with a trailing separator, so a file name can be appended
    ''' directly.
    ''' </summary>
    Private TempPath As String = System.IO.Path.GetTempPath() '一時ファイルのディレクトリを取得
    ''' <summary>
    ''' Declared with upper bound 20, so the array holds 21 elements, indexes 0 to 20.
    ''' </summary>
    Private SyokenPrint(20) As Object
    ''' <summary>
    ''' As an Object this starts as Nothing, and any arithmetic or comparison on it is resolved at
    ''' run time according to the value it holds.
    ''' </summary>
    Private SyokenPrintCount As Object
    Private text_moji As Object     'define text box
    Private TextHenkanMoji As String
    Private NenGaPiChk As Boolean
    Private KanryoUmuChk As Boolean
    Private m_bFlag As Boolean
    ''' <summary>
    ''' Starts False, like the other Boolean fields.
    ''' </summary>
    Private LoadChk As Boolean      '起動処理済み

#End Region
End Class
