Partial Class DBnomoto
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DBnomoto))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DATA追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DATA更新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DATA削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.業務記録のバックアップToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.業務記録BackDataからコピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.設計INDEXの最適化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.新確認申請DATA読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FD申請DATA読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.編集DATAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集確認ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.書類報酬エクスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.報告閲覧作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.報告閲覧用DATA確認ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.報告閲覧編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.テキスト全選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ＤＢ印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.宛名印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.免責ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最初ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.前ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.次ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最後ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.変更値ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デフォルトToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.採用ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.破棄ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button業務日報 = New System.Windows.Forms.Button()
        Me.Button設計元請 = New System.Windows.Forms.Button()
        Me.Button工事施工 = New System.Windows.Forms.Button()
        Me.Button年月日記入 = New System.Windows.Forms.Button()
        Me.Buttonリンク１ = New System.Windows.Forms.Button()
        Me.Buttonリンク２ = New System.Windows.Forms.Button()
        Me.Buttonリンク３ = New System.Windows.Forms.Button()
        Me.Buttonリンク４ = New System.Windows.Forms.Button()
        Me.Button検索 = New System.Windows.Forms.Button()
        Me.Button追加 = New System.Windows.Forms.Button()
        Me.Button更新 = New System.Windows.Forms.Button()
        Me.Buttonワーク = New System.Windows.Forms.Button()
        Me.Button備考 = New System.Windows.Forms.Button()
        Me.Text中断年月日 = New System.Windows.Forms.TextBox()
        Me.Text完了年月日 = New System.Windows.Forms.TextBox()
        Me.Text受付年月日 = New System.Windows.Forms.TextBox()
        Me.Button報告閲覧削除 = New System.Windows.Forms.Button()
        Me.Button報告閲覧全削除 = New System.Windows.Forms.Button()
        Me.Button報告閲覧用DATA確認 = New System.Windows.Forms.Button()
        Me.Button報告閲覧用DATA保存 = New System.Windows.Forms.Button()
        Me.ButtonＨＥＳ起動 = New System.Windows.Forms.Button()
        Me.ButtonＨＥＳ起動A = New System.Windows.Forms.Button()
        Me.Button報告閲覧戻る = New System.Windows.Forms.Button()
        Me.Panelベース = New System.Windows.Forms.Panel()
        Me.Panel上 = New System.Windows.Forms.Panel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Text建築主電番 = New System.Windows.Forms.TextBox()
        Me.Text建築主郵番 = New System.Windows.Forms.TextBox()
        Me.Text建築主氏名 = New System.Windows.Forms.TextBox()
        Me.Text建築主住所 = New System.Windows.Forms.TextBox()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGrid設計 = New System.Windows.Forms.DataGridView()
        Me.Text備考 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Textリンク４ = New System.Windows.Forms.TextBox()
        Me.Textリンク３ = New System.Windows.Forms.TextBox()
        Me.Textリンク２ = New System.Windows.Forms.TextBox()
        Me.Textリンク１ = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Text工事施工電話 = New System.Windows.Forms.TextBox()
        Me.Text設計元請電話 = New System.Windows.Forms.TextBox()
        Me.Text工事施工名 = New System.Windows.Forms.TextBox()
        Me.Text設計元請名 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Text報酬金額 = New System.Windows.Forms.TextBox()
        Me.Textその他 = New System.Windows.Forms.TextBox()
        Me.Checkその他 = New System.Windows.Forms.CheckBox()
        Me.Check構造計算 = New System.Windows.Forms.CheckBox()
        Me.Check積算 = New System.Windows.Forms.CheckBox()
        Me.Check工事監理 = New System.Windows.Forms.CheckBox()
        Me.Check申請手続 = New System.Windows.Forms.CheckBox()
        Me.Check実施設計 = New System.Windows.Forms.CheckBox()
        Me.Check基本設計 = New System.Windows.Forms.CheckBox()
        Me.Check調査企画 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text容積率 = New System.Windows.Forms.TextBox()
        Me.Text建ぺい率 = New System.Windows.Forms.TextBox()
        Me.Text延申請面積 = New System.Windows.Forms.TextBox()
        Me.Text延申請以外 = New System.Windows.Forms.TextBox()
        Me.Text建申請以外 = New System.Windows.Forms.TextBox()
        Me.Text建合計面積 = New System.Windows.Forms.TextBox()
        Me.Text延合計面積 = New System.Windows.Forms.TextBox()
        Me.Text建申請面積 = New System.Windows.Forms.TextBox()
        Me.Text工事金額 = New System.Windows.Forms.TextBox()
        Me.Combo工事種別 = New System.Windows.Forms.ComboBox()
        Me.Text構造階数 = New System.Windows.Forms.TextBox()
        Me.Text主要用途 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Combo防火地域 = New System.Windows.Forms.ComboBox()
        Me.Combo用途地域 = New System.Windows.Forms.ComboBox()
        Me.Combo日影規制 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Textその他地区 = New System.Windows.Forms.TextBox()
        Me.Text高度地区 = New System.Windows.Forms.TextBox()
        Me.Text敷地面積 = New System.Windows.Forms.TextBox()
        Me.Text住居表示 = New System.Windows.Forms.TextBox()
        Me.Text地名地番 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Text完了検査月日 = New System.Windows.Forms.TextBox()
        Me.Text完了交付月日 = New System.Windows.Forms.TextBox()
        Me.Text完了検査番号 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Text中間検査月日３ = New System.Windows.Forms.TextBox()
        Me.Text中間交付月日３ = New System.Windows.Forms.TextBox()
        Me.Text中間検査月日２ = New System.Windows.Forms.TextBox()
        Me.Text中間交付月日２ = New System.Windows.Forms.TextBox()
        Me.Text中間検査月日１ = New System.Windows.Forms.TextBox()
        Me.Text中間交付月日１ = New System.Windows.Forms.TextBox()
        Me.Text計変月日３ = New System.Windows.Forms.TextBox()
        Me.Text計変月日２ = New System.Windows.Forms.TextBox()
        Me.Text計変月日１ = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Text中間検査番号３ = New System.Windows.Forms.TextBox()
        Me.Text中間検査番号２ = New System.Windows.Forms.TextBox()
        Me.Text中間検査番号１ = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Text計変確認番号３ = New System.Windows.Forms.TextBox()
        Me.Text計変確認番号２ = New System.Windows.Forms.TextBox()
        Me.Text計変確認番号１ = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Text確認月日 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Text実施完月日 = New System.Windows.Forms.TextBox()
        Me.Text工事完月日 = New System.Windows.Forms.TextBox()
        Me.Text工事着月日 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Text契約月日 = New System.Windows.Forms.TextBox()
        Me.Text基本完月日 = New System.Windows.Forms.TextBox()
        Me.Text基本着月日 = New System.Windows.Forms.TextBox()
        Me.Text実施着月日 = New System.Windows.Forms.TextBox()
        Me.Text確認番号 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Text現場監督２ = New System.Windows.Forms.TextBox()
        Me.Text現場監督１ = New System.Windows.Forms.TextBox()
        Me.Text工事監理２ = New System.Windows.Forms.TextBox()
        Me.Text工事監理１ = New System.Windows.Forms.TextBox()
        Me.Text設計その他 = New System.Windows.Forms.TextBox()
        Me.Text設計空調 = New System.Windows.Forms.TextBox()
        Me.Text設計給排 = New System.Windows.Forms.TextBox()
        Me.Text設計電気 = New System.Windows.Forms.TextBox()
        Me.Text設計積算 = New System.Windows.Forms.TextBox()
        Me.Text設計構造 = New System.Windows.Forms.TextBox()
        Me.Text設計意匠 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text設計総括 = New System.Windows.Forms.TextBox()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label編集有 = New System.Windows.Forms.Label()
        Me.Text設計番号 = New System.Windows.Forms.TextBox()
        Me.Text工事名称 = New System.Windows.Forms.TextBox()
        Me.Text設計INDEX = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Comboプリンター = New System.Windows.Forms.ComboBox()
        Me.プリンター列挙List = New System.Windows.Forms.ListBox()
        Me.FileListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.Panel編集 = New System.Windows.Forms.Panel()
        Me.Button編集戻る = New System.Windows.Forms.Button()
        Me.Button編集削除 = New System.Windows.Forms.Button()
        Me.Button編集読込 = New System.Windows.Forms.Button()
        Me.ListView編集 = New System.Windows.Forms.ListView()
        Me.Panel印刷 = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.ComboFont = New System.Windows.Forms.ComboBox()
        Me.DataGrid印刷 = New System.Windows.Forms.DataGridView()
        Me.用紙選択List = New System.Windows.Forms.ListBox()
        Me.Button戻る = New System.Windows.Forms.Button()
        Me.Button印刷 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Radio表示プレビュー = New System.Windows.Forms.RadioButton()
        Me.Radio表示印刷 = New System.Windows.Forms.RadioButton()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Check印刷完了物件 = New System.Windows.Forms.CheckBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TextBoxまで = New System.Windows.Forms.TextBox()
        Me.TextBoxから = New System.Windows.Forms.TextBox()
        Me.Radio参照ページ = New System.Windows.Forms.RadioButton()
        Me.Radio指定ページ = New System.Windows.Forms.RadioButton()
        Me.Radio全ページ = New System.Windows.Forms.RadioButton()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel報告閲覧 = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.DataGridView報告閲覧 = New System.Windows.Forms.DataGridView()
        Me.番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.設計INDEX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.設計番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.工事名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel上下階枠 = New System.Windows.Forms.Panel()
        Me.MenuStrip1.SuspendLayout()
        Me.Panelベース.SuspendLayout()
        Me.Panel上.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGrid設計, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel編集.SuspendLayout()
        Me.Panel印刷.SuspendLayout()
        CType(Me.DataGrid印刷, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel報告閲覧.SuspendLayout()
        CType(Me.DataGridView報告閲覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel上下階枠.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.検索ToolStripMenuItem, Me.印刷ToolStripMenuItem, Me.ヘルプToolStripMenuItem, Me.最初ToolStripMenuItem, Me.前ToolStripMenuItem, Me.次ToolStripMenuItem, Me.最後ToolStripMenuItem, Me.編集ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DATA追加ToolStripMenuItem, Me.DATA更新ToolStripMenuItem, Me.DATA削除ToolStripMenuItem, Me.ToolStripSeparator1, Me.業務記録のバックアップToolStripMenuItem, Me.業務記録BackDataからコピーToolStripMenuItem, Me.ToolStripSeparator2, Me.設計INDEXの最適化ToolStripMenuItem, Me.ToolStripSeparator3, Me.新確認申請DATA読込ToolStripMenuItem, Me.FD申請DATA読込ToolStripMenuItem, Me.ToolStripSeparator4, Me.編集DATAToolStripMenuItem, Me.ToolStripSeparator6, Me.書類報酬エクスToolStripMenuItem, Me.ToolStripSeparator9, Me.報告閲覧作成ToolStripMenuItem, Me.報告閲覧用DATA確認ToolStripMenuItem, Me.報告閲覧編集ToolStripMenuItem, Me.ToolStripSeparator10, Me.テキスト全選択ToolStripMenuItem, Me.ToolStripSeparator5, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(76, 22)
        Me.ファイルToolStripMenuItem.Text = " ファイル "
        '
        'DATA追加ToolStripMenuItem
        '
        Me.DATA追加ToolStripMenuItem.Name = "DATA追加ToolStripMenuItem"
        Me.DATA追加ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.DATA追加ToolStripMenuItem.Text = "DATA追加"
        '
        'DATA更新ToolStripMenuItem
        '
        Me.DATA更新ToolStripMenuItem.Name = "DATA更新ToolStripMenuItem"
        Me.DATA更新ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.DATA更新ToolStripMenuItem.Text = "DATA更新"
        '
        'DATA削除ToolStripMenuItem
        '
        Me.DATA削除ToolStripMenuItem.Name = "DATA削除ToolStripMenuItem"
        Me.DATA削除ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.DATA削除ToolStripMenuItem.Text = "DATA削除"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(337, 6)
        '
        '業務記録のバックアップToolStripMenuItem
        '
        Me.業務記録のバックアップToolStripMenuItem.Name = "業務記録のバックアップToolStripMenuItem"
        Me.業務記録のバックアップToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.業務記録のバックアップToolStripMenuItem.Text = "業務記録のバックアップ"
        Me.業務記録のバックアップToolStripMenuItem.Visible = False
        '
        '業務記録BackDataからコピーToolStripMenuItem
        '
        Me.業務記録BackDataからコピーToolStripMenuItem.Name = "業務記録BackDataからコピーToolStripMenuItem"
        Me.業務記録BackDataからコピーToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.業務記録BackDataからコピーToolStripMenuItem.Text = "業務記録BackDataからコピー"
        Me.業務記録BackDataからコピーToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(337, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        '設計INDEXの最適化ToolStripMenuItem
        '
        Me.設計INDEXの最適化ToolStripMenuItem.Name = "設計INDEXの最適化ToolStripMenuItem"
        Me.設計INDEXの最適化ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.設計INDEXの最適化ToolStripMenuItem.Text = "設計INDEXの最適化"
        Me.設計INDEXの最適化ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(337, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        '新確認申請DATA読込ToolStripMenuItem
        '
        Me.新確認申請DATA読込ToolStripMenuItem.Name = "新確認申請DATA読込ToolStripMenuItem"
        Me.新確認申請DATA読込ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.新確認申請DATA読込ToolStripMenuItem.Text = "新確認申請DATA読込"
        '
        'FD申請DATA読込ToolStripMenuItem
        '
        Me.FD申請DATA読込ToolStripMenuItem.Name = "FD申請DATA読込ToolStripMenuItem"
        Me.FD申請DATA読込ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.FD申請DATA読込ToolStripMenuItem.Text = "FD申請DATA読込"
        Me.FD申請DATA読込ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(337, 6)
        '
        '編集DATAToolStripMenuItem
        '
        Me.編集DATAToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.読込ToolStripMenuItem, Me.保存ToolStripMenuItem, Me.編集確認ToolStripMenuItem, Me.全削除ToolStripMenuItem})
        Me.編集DATAToolStripMenuItem.Name = "編集DATAToolStripMenuItem"
        Me.編集DATAToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.編集DATAToolStripMenuItem.Text = "編集DATA"
        '
        '読込ToolStripMenuItem
        '
        Me.読込ToolStripMenuItem.Name = "読込ToolStripMenuItem"
        Me.読込ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.読込ToolStripMenuItem.Text = "読込"
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.保存ToolStripMenuItem.Text = "保存"
        '
        '編集確認ToolStripMenuItem
        '
        Me.編集確認ToolStripMenuItem.Name = "編集確認ToolStripMenuItem"
        Me.編集確認ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.編集確認ToolStripMenuItem.Text = "確認"
        '
        '全削除ToolStripMenuItem
        '
        Me.全削除ToolStripMenuItem.Name = "全削除ToolStripMenuItem"
        Me.全削除ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.全削除ToolStripMenuItem.Text = "全削除"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(337, 6)
        '
        '書類報酬エクスToolStripMenuItem
        '
        Me.書類報酬エクスToolStripMenuItem.Name = "書類報酬エクスToolStripMenuItem"
        Me.書類報酬エクスToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.書類報酬エクスToolStripMenuItem.Text = "書類Ⅳにエクスポート"
        Me.書類報酬エクスToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(337, 6)
        Me.ToolStripSeparator9.Visible = False
        '
        '報告閲覧作成ToolStripMenuItem
        '
        Me.報告閲覧作成ToolStripMenuItem.Name = "報告閲覧作成ToolStripMenuItem"
        Me.報告閲覧作成ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.報告閲覧作成ToolStripMenuItem.Text = "報告閲覧用DATA保存"
        '
        '報告閲覧用DATA確認ToolStripMenuItem
        '
        Me.報告閲覧用DATA確認ToolStripMenuItem.Name = "報告閲覧用DATA確認ToolStripMenuItem"
        Me.報告閲覧用DATA確認ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.報告閲覧用DATA確認ToolStripMenuItem.Text = "報告閲覧用DATA確認"
        '
        '報告閲覧編集ToolStripMenuItem
        '
        Me.報告閲覧編集ToolStripMenuItem.Name = "報告閲覧編集ToolStripMenuItem"
        Me.報告閲覧編集ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.報告閲覧編集ToolStripMenuItem.Text = "ＨＥＳ起動（報告閲覧書作成）"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(337, 6)
        '
        'テキスト全選択ToolStripMenuItem
        '
        Me.テキスト全選択ToolStripMenuItem.Name = "テキスト全選択ToolStripMenuItem"
        Me.テキスト全選択ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.テキスト全選択ToolStripMenuItem.Text = "入力枠の文字をマウスクリックで選択状態にする"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(337, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        '検索ToolStripMenuItem
        '
        Me.検索ToolStripMenuItem.Name = "検索ToolStripMenuItem"
        Me.検索ToolStripMenuItem.Size = New System.Drawing.Size(64, 22)
        Me.検索ToolStripMenuItem.Text = " 検　索 "
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＤＢ印刷ToolStripMenuItem, Me.ToolStripSeparator7, Me.宛名印刷ToolStripMenuItem})
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(64, 22)
        Me.印刷ToolStripMenuItem.Text = " 印　刷 "
        '
        'ＤＢ印刷ToolStripMenuItem
        '
        Me.ＤＢ印刷ToolStripMenuItem.Name = "ＤＢ印刷ToolStripMenuItem"
        Me.ＤＢ印刷ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ＤＢ印刷ToolStripMenuItem.Tag = "1"
        Me.ＤＢ印刷ToolStripMenuItem.Text = "データベース印刷"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(169, 6)
        '
        '宛名印刷ToolStripMenuItem
        '
        Me.宛名印刷ToolStripMenuItem.Name = "宛名印刷ToolStripMenuItem"
        Me.宛名印刷ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.宛名印刷ToolStripMenuItem.Text = "宛名印刷"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプToolStripMenuItem1, Me.免責ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(64, 22)
        Me.ヘルプToolStripMenuItem.Text = " ヘルプ "
        '
        'ヘルプToolStripMenuItem1
        '
        Me.ヘルプToolStripMenuItem1.Name = "ヘルプToolStripMenuItem1"
        Me.ヘルプToolStripMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.ヘルプToolStripMenuItem1.Text = "ヘルプ"
        '
        '免責ToolStripMenuItem
        '
        Me.免責ToolStripMenuItem.Name = "免責ToolStripMenuItem"
        Me.免責ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.免責ToolStripMenuItem.Text = "プログラム使用上の免責"
        '
        '最初ToolStripMenuItem
        '
        Me.最初ToolStripMenuItem.Name = "最初ToolStripMenuItem"
        Me.最初ToolStripMenuItem.Size = New System.Drawing.Size(72, 22)
        Me.最初ToolStripMenuItem.Text = " <<最初 "
        '
        '前ToolStripMenuItem
        '
        Me.前ToolStripMenuItem.Name = "前ToolStripMenuItem"
        Me.前ToolStripMenuItem.Size = New System.Drawing.Size(54, 22)
        Me.前ToolStripMenuItem.Text = " < 前 "
        '
        '次ToolStripMenuItem
        '
        Me.次ToolStripMenuItem.Name = "次ToolStripMenuItem"
        Me.次ToolStripMenuItem.Size = New System.Drawing.Size(54, 22)
        Me.次ToolStripMenuItem.Text = " 次 > "
        '
        '最後ToolStripMenuItem
        '
        Me.最後ToolStripMenuItem.Name = "最後ToolStripMenuItem"
        Me.最後ToolStripMenuItem.Size = New System.Drawing.Size(72, 22)
        Me.最後ToolStripMenuItem.Text = " 最後>> "
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.変更値ToolStripMenuItem, Me.デフォルトToolStripMenuItem, Me.ToolStripSeparator8, Me.採用ToolStripMenuItem, Me.破棄ToolStripMenuItem})
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(64, 22)
        Me.編集ToolStripMenuItem.Text = " 編　集 "
        '
        '変更値ToolStripMenuItem
        '
        Me.変更値ToolStripMenuItem.Name = "変更値ToolStripMenuItem"
        Me.変更値ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.変更値ToolStripMenuItem.Text = "変更値"
        '
        'デフォルトToolStripMenuItem
        '
        Me.デフォルトToolStripMenuItem.Name = "デフォルトToolStripMenuItem"
        Me.デフォルトToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.デフォルトToolStripMenuItem.Text = "デフォルト"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(133, 6)
        '
        '採用ToolStripMenuItem
        '
        Me.採用ToolStripMenuItem.Name = "採用ToolStripMenuItem"
        Me.採用ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.採用ToolStripMenuItem.Text = "採　用"
        '
        '破棄ToolStripMenuItem
        '
        Me.破棄ToolStripMenuItem.Name = "破棄ToolStripMenuItem"
        Me.破棄ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.破棄ToolStripMenuItem.Text = "破　棄"
        '
        'Button業務日報
        '
        Me.Button業務日報.Location = New System.Drawing.Point(334, 79)
        Me.Button業務日報.Name = "Button業務日報"
        Me.Button業務日報.Size = New System.Drawing.Size(135, 22)
        Me.Button業務日報.TabIndex = 13
        Me.Button業務日報.Text = "業務日報"
        Me.ToolTip1.SetToolTip(Me.Button業務日報, "業務日報の作成")
        Me.Button業務日報.UseVisualStyleBackColor = True
        '
        'Button設計元請
        '
        Me.Button設計元請.Location = New System.Drawing.Point(6, 16)
        Me.Button設計元請.Name = "Button設計元請"
        Me.Button設計元請.Size = New System.Drawing.Size(66, 22)
        Me.Button設計元請.TabIndex = 18
        Me.Button設計元請.Tag = "1"
        Me.Button設計元請.Text = "設計元請"
        Me.ToolTip1.SetToolTip(Me.Button設計元請, "設計元請ＤＢ参照")
        Me.Button設計元請.UseVisualStyleBackColor = True
        '
        'Button工事施工
        '
        Me.Button工事施工.Location = New System.Drawing.Point(6, 38)
        Me.Button工事施工.Name = "Button工事施工"
        Me.Button工事施工.Size = New System.Drawing.Size(66, 22)
        Me.Button工事施工.TabIndex = 19
        Me.Button工事施工.Tag = "2"
        Me.Button工事施工.Text = "工事施工"
        Me.ToolTip1.SetToolTip(Me.Button工事施工, "施工業者ＤＢ参照")
        Me.Button工事施工.UseVisualStyleBackColor = True
        '
        'Button年月日記入
        '
        Me.Button年月日記入.Location = New System.Drawing.Point(350, 11)
        Me.Button年月日記入.Name = "Button年月日記入"
        Me.Button年月日記入.Size = New System.Drawing.Size(125, 22)
        Me.Button年月日記入.TabIndex = 13
        Me.Button年月日記入.Text = "年　月　日"
        Me.ToolTip1.SetToolTip(Me.Button年月日記入, "書式をクリップボードにコピー")
        Me.Button年月日記入.UseVisualStyleBackColor = True
        '
        'Buttonリンク１
        '
        Me.Buttonリンク１.Location = New System.Drawing.Point(10, 17)
        Me.Buttonリンク１.Name = "Buttonリンク１"
        Me.Buttonリンク１.Size = New System.Drawing.Size(32, 20)
        Me.Buttonリンク１.TabIndex = 20
        Me.Buttonリンク１.Tag = "1"
        Me.Buttonリンク１.Text = "☆"
        Me.ToolTip1.SetToolTip(Me.Buttonリンク１, "リンクボタン１")
        Me.Buttonリンク１.UseVisualStyleBackColor = True
        '
        'Buttonリンク２
        '
        Me.Buttonリンク２.Location = New System.Drawing.Point(10, 39)
        Me.Buttonリンク２.Name = "Buttonリンク２"
        Me.Buttonリンク２.Size = New System.Drawing.Size(32, 20)
        Me.Buttonリンク２.TabIndex = 53
        Me.Buttonリンク２.Tag = "2"
        Me.Buttonリンク２.Text = "☆"
        Me.ToolTip1.SetToolTip(Me.Buttonリンク２, "リンクボタン2")
        Me.Buttonリンク２.UseVisualStyleBackColor = True
        '
        'Buttonリンク３
        '
        Me.Buttonリンク３.Location = New System.Drawing.Point(254, 17)
        Me.Buttonリンク３.Name = "Buttonリンク３"
        Me.Buttonリンク３.Size = New System.Drawing.Size(32, 20)
        Me.Buttonリンク３.TabIndex = 54
        Me.Buttonリンク３.Tag = "3"
        Me.Buttonリンク３.Text = "☆"
        Me.ToolTip1.SetToolTip(Me.Buttonリンク３, "リンクボタン3")
        Me.Buttonリンク３.UseVisualStyleBackColor = True
        '
        'Buttonリンク４
        '
        Me.Buttonリンク４.Location = New System.Drawing.Point(254, 39)
        Me.Buttonリンク４.Name = "Buttonリンク４"
        Me.Buttonリンク４.Size = New System.Drawing.Size(32, 20)
        Me.Buttonリンク４.TabIndex = 55
        Me.Buttonリンク４.Tag = "4"
        Me.Buttonリンク４.Text = "☆"
        Me.ToolTip1.SetToolTip(Me.Buttonリンク４, "リンクボタン4")
        Me.Buttonリンク４.UseVisualStyleBackColor = True
        '
        'Button検索
        '
        Me.Button検索.Location = New System.Drawing.Point(489, 449)
        Me.Button検索.Name = "Button検索"
        Me.Button検索.Size = New System.Drawing.Size(96, 30)
        Me.Button検索.TabIndex = 19
        Me.Button検索.Text = "ＤＡＴＡ検索"
        Me.ToolTip1.SetToolTip(Me.Button検索, "DATA検索・印刷")
        Me.Button検索.UseVisualStyleBackColor = True
        '
        'Button追加
        '
        Me.Button追加.Location = New System.Drawing.Point(589, 449)
        Me.Button追加.Name = "Button追加"
        Me.Button追加.Size = New System.Drawing.Size(96, 30)
        Me.Button追加.TabIndex = 20
        Me.Button追加.Text = "ＤＡＴＡ追加"
        Me.ToolTip1.SetToolTip(Me.Button追加, "新しくDATAを追加")
        Me.Button追加.UseVisualStyleBackColor = True
        '
        'Button更新
        '
        Me.Button更新.Location = New System.Drawing.Point(689, 449)
        Me.Button更新.Name = "Button更新"
        Me.Button更新.Size = New System.Drawing.Size(96, 30)
        Me.Button更新.TabIndex = 21
        Me.Button更新.Text = "ＤＡＴＡ更新"
        Me.ToolTip1.SetToolTip(Me.Button更新, "現在の頁内容でDATA更新")
        Me.Button更新.UseVisualStyleBackColor = True
        '
        'Buttonワーク
        '
        Me.Buttonワーク.Location = New System.Drawing.Point(789, 449)
        Me.Buttonワーク.Name = "Buttonワーク"
        Me.Buttonワーク.Size = New System.Drawing.Size(96, 30)
        Me.Buttonワーク.TabIndex = 22
        Me.Buttonワーク.Text = "Ｗｏｒｋｓ"
        Me.ToolTip1.SetToolTip(Me.Buttonワーク, "リンクしたフォルダで作業")
        Me.Buttonワーク.UseVisualStyleBackColor = True
        '
        'Button備考
        '
        Me.Button備考.Location = New System.Drawing.Point(4, 0)
        Me.Button備考.Name = "Button備考"
        Me.Button備考.Size = New System.Drawing.Size(50, 20)
        Me.Button備考.TabIndex = 55
        Me.Button備考.Text = "備　考"
        Me.ToolTip1.SetToolTip(Me.Button備考, "備考の説明")
        Me.Button備考.UseVisualStyleBackColor = True
        '
        'Text中断年月日
        '
        Me.Text中断年月日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text中断年月日.Location = New System.Drawing.Point(334, 57)
        Me.Text中断年月日.Name = "Text中断年月日"
        Me.Text中断年月日.Size = New System.Drawing.Size(135, 19)
        Me.Text中断年月日.TabIndex = 11
        Me.Text中断年月日.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.Text中断年月日, "入力例：2015/10/01")
        '
        'Text完了年月日
        '
        Me.Text完了年月日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text完了年月日.Location = New System.Drawing.Point(78, 79)
        Me.Text完了年月日.Name = "Text完了年月日"
        Me.Text完了年月日.Size = New System.Drawing.Size(135, 19)
        Me.Text完了年月日.TabIndex = 10
        Me.Text完了年月日.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.Text完了年月日, "入力例：2015/10/01")
        '
        'Text受付年月日
        '
        Me.Text受付年月日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text受付年月日.Location = New System.Drawing.Point(78, 57)
        Me.Text受付年月日.Name = "Text受付年月日"
        Me.Text受付年月日.Size = New System.Drawing.Size(135, 19)
        Me.Text受付年月日.TabIndex = 9
        Me.Text受付年月日.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.Text受付年月日, "入力例：2015/10/01")
        '
        'Button報告閲覧削除
        '
        Me.Button報告閲覧削除.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button報告閲覧削除.Location = New System.Drawing.Point(280, 263)
        Me.Button報告閲覧削除.Name = "Button報告閲覧削除"
        Me.Button報告閲覧削除.Size = New System.Drawing.Size(80, 25)
        Me.Button報告閲覧削除.TabIndex = 7
        Me.Button報告閲覧削除.Text = "１行削除"
        Me.ToolTip1.SetToolTip(Me.Button報告閲覧削除, "選択行を削除する")
        Me.Button報告閲覧削除.UseVisualStyleBackColor = True
        '
        'Button報告閲覧全削除
        '
        Me.Button報告閲覧全削除.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button報告閲覧全削除.Location = New System.Drawing.Point(366, 263)
        Me.Button報告閲覧全削除.Name = "Button報告閲覧全削除"
        Me.Button報告閲覧全削除.Size = New System.Drawing.Size(80, 25)
        Me.Button報告閲覧全削除.TabIndex = 9
        Me.Button報告閲覧全削除.Text = "全行削除"
        Me.ToolTip1.SetToolTip(Me.Button報告閲覧全削除, "全行を削除する")
        Me.Button報告閲覧全削除.UseVisualStyleBackColor = True
        '
        'Button報告閲覧用DATA確認
        '
        Me.Button報告閲覧用DATA確認.Image = CType(resources.GetObject("Button報告閲覧用DATA確認.Image"), System.Drawing.Image)
        Me.Button報告閲覧用DATA確認.Location = New System.Drawing.Point(24, 0)
        Me.Button報告閲覧用DATA確認.Name = "Button報告閲覧用DATA確認"
        Me.Button報告閲覧用DATA確認.Size = New System.Drawing.Size(23, 23)
        Me.Button報告閲覧用DATA確認.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.Button報告閲覧用DATA確認, "報告閲覧用DATA確認")
        Me.Button報告閲覧用DATA確認.UseVisualStyleBackColor = True
        '
        'Button報告閲覧用DATA保存
        '
        Me.Button報告閲覧用DATA保存.Image = CType(resources.GetObject("Button報告閲覧用DATA保存.Image"), System.Drawing.Image)
        Me.Button報告閲覧用DATA保存.Location = New System.Drawing.Point(2, 0)
        Me.Button報告閲覧用DATA保存.Name = "Button報告閲覧用DATA保存"
        Me.Button報告閲覧用DATA保存.Size = New System.Drawing.Size(23, 23)
        Me.Button報告閲覧用DATA保存.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.Button報告閲覧用DATA保存, "報告閲覧用DATA保存")
        Me.Button報告閲覧用DATA保存.UseVisualStyleBackColor = True
        '
        'ButtonＨＥＳ起動
        '
        Me.ButtonＨＥＳ起動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonＨＥＳ起動.Location = New System.Drawing.Point(7, 263)
        Me.ButtonＨＥＳ起動.Name = "ButtonＨＥＳ起動"
        Me.ButtonＨＥＳ起動.Size = New System.Drawing.Size(80, 25)
        Me.ButtonＨＥＳ起動.TabIndex = 11
        Me.ButtonＨＥＳ起動.Text = "HES 起動"
        Me.ToolTip1.SetToolTip(Me.ButtonＨＥＳ起動, "ＨＥＳ起動")
        Me.ButtonＨＥＳ起動.UseVisualStyleBackColor = True
        '
        'ButtonＨＥＳ起動A
        '
        Me.ButtonＨＥＳ起動A.Image = CType(resources.GetObject("ButtonＨＥＳ起動A.Image"), System.Drawing.Image)
        Me.ButtonＨＥＳ起動A.Location = New System.Drawing.Point(46, 0)
        Me.ButtonＨＥＳ起動A.Name = "ButtonＨＥＳ起動A"
        Me.ButtonＨＥＳ起動A.Size = New System.Drawing.Size(23, 23)
        Me.ButtonＨＥＳ起動A.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.ButtonＨＥＳ起動A, "ＨＥＳ起動")
        Me.ButtonＨＥＳ起動A.UseVisualStyleBackColor = True
        '
        'Button報告閲覧戻る
        '
        Me.Button報告閲覧戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button報告閲覧戻る.Location = New System.Drawing.Point(478, 263)
        Me.Button報告閲覧戻る.Name = "Button報告閲覧戻る"
        Me.Button報告閲覧戻る.Size = New System.Drawing.Size(80, 25)
        Me.Button報告閲覧戻る.TabIndex = 8
        Me.Button報告閲覧戻る.Text = "戻　る"
        Me.Button報告閲覧戻る.UseVisualStyleBackColor = True
        '
        'Panelベース
        '
        Me.Panelベース.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panelベース.AutoScroll = True
        Me.Panelベース.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panelベース.Controls.Add(Me.Panel上)
        Me.Panelベース.Location = New System.Drawing.Point(5, 29)
        Me.Panelベース.Name = "Panelベース"
        Me.Panelベース.Size = New System.Drawing.Size(1014, 715)
        Me.Panelベース.TabIndex = 1
        '
        'Panel上
        '
        Me.Panel上.BackColor = System.Drawing.SystemColors.Control
        Me.Panel上.Controls.Add(Me.GroupBox10)
        Me.Panel上.Controls.Add(Me.Button終了)
        Me.Panel上.Controls.Add(Me.Buttonワーク)
        Me.Panel上.Controls.Add(Me.Button更新)
        Me.Panel上.Controls.Add(Me.Button追加)
        Me.Panel上.Controls.Add(Me.Button検索)
        Me.Panel上.Controls.Add(Me.GroupBox7)
        Me.Panel上.Controls.Add(Me.GroupBox6)
        Me.Panel上.Controls.Add(Me.GroupBox5)
        Me.Panel上.Controls.Add(Me.GroupBox4)
        Me.Panel上.Controls.Add(Me.GroupBox3)
        Me.Panel上.Controls.Add(Me.GroupBox2)
        Me.Panel上.Controls.Add(Me.TabControl1)
        Me.Panel上.Controls.Add(Me.GroupBox1)
        Me.Panel上.Location = New System.Drawing.Point(0, 0)
        Me.Panel上.Name = "Panel上"
        Me.Panel上.Size = New System.Drawing.Size(992, 707)
        Me.Panel上.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label78)
        Me.GroupBox10.Controls.Add(Me.Label77)
        Me.GroupBox10.Controls.Add(Me.Label76)
        Me.GroupBox10.Controls.Add(Me.Label68)
        Me.GroupBox10.Controls.Add(Me.Text建築主電番)
        Me.GroupBox10.Controls.Add(Me.Text建築主郵番)
        Me.GroupBox10.Controls.Add(Me.Text建築主氏名)
        Me.GroupBox10.Controls.Add(Me.Text建築主住所)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 114)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(480, 83)
        Me.GroupBox10.TabIndex = 24
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "建築主"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(292, 17)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(37, 12)
        Me.Label78.TabIndex = 18
        Me.Label78.Text = "電　話"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(35, 60)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(37, 12)
        Me.Label77.TabIndex = 17
        Me.Label77.Text = "氏　名"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(35, 38)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(37, 12)
        Me.Label76.TabIndex = 16
        Me.Label76.Text = "住　所"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(55, 16)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(17, 12)
        Me.Label68.TabIndex = 15
        Me.Label68.Text = "〒"
        '
        'Text建築主電番
        '
        Me.Text建築主電番.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text建築主電番.Location = New System.Drawing.Point(335, 13)
        Me.Text建築主電番.Name = "Text建築主電番"
        Me.Text建築主電番.Size = New System.Drawing.Size(135, 19)
        Me.Text建築主電番.TabIndex = 14
        Me.Text建築主電番.Tag = "7"
        '
        'Text建築主郵番
        '
        Me.Text建築主郵番.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text建築主郵番.Location = New System.Drawing.Point(78, 13)
        Me.Text建築主郵番.Name = "Text建築主郵番"
        Me.Text建築主郵番.Size = New System.Drawing.Size(135, 19)
        Me.Text建築主郵番.TabIndex = 13
        Me.Text建築主郵番.Tag = "6"
        '
        'Text建築主氏名
        '
        Me.Text建築主氏名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築主氏名.Location = New System.Drawing.Point(78, 57)
        Me.Text建築主氏名.Name = "Text建築主氏名"
        Me.Text建築主氏名.Size = New System.Drawing.Size(391, 19)
        Me.Text建築主氏名.TabIndex = 11
        Me.Text建築主氏名.Tag = "9"
        '
        'Text建築主住所
        '
        Me.Text建築主住所.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築主住所.Location = New System.Drawing.Point(78, 35)
        Me.Text建築主住所.Name = "Text建築主住所"
        Me.Text建築主住所.Size = New System.Drawing.Size(391, 19)
        Me.Text建築主住所.TabIndex = 10
        Me.Text建築主住所.Tag = "8"
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(890, 449)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(96, 30)
        Me.Button終了.TabIndex = 23
        Me.Button終了.Text = "終　了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.DataGrid設計)
        Me.GroupBox7.Controls.Add(Me.Button備考)
        Me.GroupBox7.Controls.Add(Me.Text備考)
        Me.GroupBox7.Location = New System.Drawing.Point(489, 556)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(497, 145)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        '
        'DataGrid設計
        '
        Me.DataGrid設計.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid設計.Location = New System.Drawing.Point(46, 56)
        Me.DataGrid設計.Name = "DataGrid設計"
        Me.DataGrid設計.RowTemplate.Height = 21
        Me.DataGrid設計.Size = New System.Drawing.Size(275, 27)
        Me.DataGrid設計.TabIndex = 56
        Me.DataGrid設計.Visible = False
        '
        'Text備考
        '
        Me.Text備考.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text備考.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text備考.Location = New System.Drawing.Point(6, 24)
        Me.Text備考.Multiline = True
        Me.Text備考.Name = "Text備考"
        Me.Text備考.Size = New System.Drawing.Size(486, 115)
        Me.Text備考.TabIndex = 50
        Me.Text備考.Tag = "36"
        Me.Text備考.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "７" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "８" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "９" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１０"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Buttonリンク４)
        Me.GroupBox6.Controls.Add(Me.Buttonリンク３)
        Me.GroupBox6.Controls.Add(Me.Buttonリンク２)
        Me.GroupBox6.Controls.Add(Me.Textリンク４)
        Me.GroupBox6.Controls.Add(Me.Textリンク３)
        Me.GroupBox6.Controls.Add(Me.Textリンク２)
        Me.GroupBox6.Controls.Add(Me.Textリンク１)
        Me.GroupBox6.Controls.Add(Me.Buttonリンク１)
        Me.GroupBox6.Location = New System.Drawing.Point(489, 485)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(497, 65)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "ＤＡＴＡリンク"
        '
        'Textリンク４
        '
        Me.Textリンク４.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Textリンク４.Location = New System.Drawing.Point(288, 40)
        Me.Textリンク４.Name = "Textリンク４"
        Me.Textリンク４.Size = New System.Drawing.Size(205, 19)
        Me.Textリンク４.TabIndex = 52
        Me.Textリンク４.Tag = "35"
        '
        'Textリンク３
        '
        Me.Textリンク３.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Textリンク３.Location = New System.Drawing.Point(288, 18)
        Me.Textリンク３.Name = "Textリンク３"
        Me.Textリンク３.Size = New System.Drawing.Size(205, 19)
        Me.Textリンク３.TabIndex = 51
        Me.Textリンク３.Tag = "33"
        '
        'Textリンク２
        '
        Me.Textリンク２.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Textリンク２.Location = New System.Drawing.Point(44, 40)
        Me.Textリンク２.Name = "Textリンク２"
        Me.Textリンク２.Size = New System.Drawing.Size(205, 19)
        Me.Textリンク２.TabIndex = 50
        Me.Textリンク２.Tag = "34"
        '
        'Textリンク１
        '
        Me.Textリンク１.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Textリンク１.Location = New System.Drawing.Point(44, 18)
        Me.Textリンク１.Name = "Textリンク１"
        Me.Textリンク１.Size = New System.Drawing.Size(205, 19)
        Me.Textリンク１.TabIndex = 49
        Me.Textリンク１.Tag = "32"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Button工事施工)
        Me.GroupBox5.Controls.Add(Me.Button設計元請)
        Me.GroupBox5.Controls.Add(Me.Text工事施工電話)
        Me.GroupBox5.Controls.Add(Me.Text設計元請電話)
        Me.GroupBox5.Controls.Add(Me.Text工事施工名)
        Me.GroupBox5.Controls.Add(Me.Text設計元請名)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 599)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(480, 68)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "設計元請業者・工事施工業者"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(329, 43)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 45
        Me.Label33.Text = "電話"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(329, 21)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "電話"
        '
        'Text工事施工電話
        '
        Me.Text工事施工電話.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text工事施工電話.Location = New System.Drawing.Point(364, 40)
        Me.Text工事施工電話.Name = "Text工事施工電話"
        Me.Text工事施工電話.Size = New System.Drawing.Size(105, 19)
        Me.Text工事施工電話.TabIndex = 17
        Me.Text工事施工電話.Tag = "31"
        '
        'Text設計元請電話
        '
        Me.Text設計元請電話.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text設計元請電話.Location = New System.Drawing.Point(364, 18)
        Me.Text設計元請電話.Name = "Text設計元請電話"
        Me.Text設計元請電話.Size = New System.Drawing.Size(105, 19)
        Me.Text設計元請電話.TabIndex = 16
        Me.Text設計元請電話.Tag = "29"
        '
        'Text工事施工名
        '
        Me.Text工事施工名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事施工名.Location = New System.Drawing.Point(78, 40)
        Me.Text工事施工名.Name = "Text工事施工名"
        Me.Text工事施工名.Size = New System.Drawing.Size(233, 19)
        Me.Text工事施工名.TabIndex = 15
        Me.Text工事施工名.Tag = "30"
        '
        'Text設計元請名
        '
        Me.Text設計元請名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計元請名.Location = New System.Drawing.Point(78, 18)
        Me.Text設計元請名.Name = "Text設計元請名"
        Me.Text設計元請名.Size = New System.Drawing.Size(233, 19)
        Me.Text設計元請名.TabIndex = 14
        Me.Text設計元請名.Tag = "28"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Text報酬金額)
        Me.GroupBox4.Controls.Add(Me.Textその他)
        Me.GroupBox4.Controls.Add(Me.Checkその他)
        Me.GroupBox4.Controls.Add(Me.Check構造計算)
        Me.GroupBox4.Controls.Add(Me.Check積算)
        Me.GroupBox4.Controls.Add(Me.Check工事監理)
        Me.GroupBox4.Controls.Add(Me.Check申請手続)
        Me.GroupBox4.Controls.Add(Me.Check実施設計)
        Me.GroupBox4.Controls.Add(Me.Check基本設計)
        Me.GroupBox4.Controls.Add(Me.Check調査企画)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 485)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(480, 108)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "受託業務・報酬金額"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(19, 84)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 43
        Me.Label31.Text = "報酬金額"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(234, 84)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "円"
        '
        'Text報酬金額
        '
        Me.Text報酬金額.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text報酬金額.Location = New System.Drawing.Point(78, 81)
        Me.Text報酬金額.Name = "Text報酬金額"
        Me.Text報酬金額.Size = New System.Drawing.Size(154, 19)
        Me.Text報酬金額.TabIndex = 27
        Me.Text報酬金額.Tag = "27"
        Me.Text報酬金額.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textその他
        '
        Me.Textその他.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Textその他.Location = New System.Drawing.Point(272, 57)
        Me.Textその他.Name = "Textその他"
        Me.Textその他.Size = New System.Drawing.Size(197, 19)
        Me.Textその他.TabIndex = 13
        Me.Textその他.Tag = "26"
        '
        'Checkその他
        '
        Me.Checkその他.AutoSize = True
        Me.Checkその他.Location = New System.Drawing.Point(272, 37)
        Me.Checkその他.Name = "Checkその他"
        Me.Checkその他.Size = New System.Drawing.Size(55, 16)
        Me.Checkその他.TabIndex = 7
        Me.Checkその他.Text = "その他"
        Me.Checkその他.UseVisualStyleBackColor = True
        '
        'Check構造計算
        '
        Me.Check構造計算.AutoSize = True
        Me.Check構造計算.Location = New System.Drawing.Point(272, 15)
        Me.Check構造計算.Name = "Check構造計算"
        Me.Check構造計算.Size = New System.Drawing.Size(72, 16)
        Me.Check構造計算.TabIndex = 6
        Me.Check構造計算.Text = "構造計算"
        Me.Check構造計算.UseVisualStyleBackColor = True
        '
        'Check積算
        '
        Me.Check積算.AutoSize = True
        Me.Check積算.Location = New System.Drawing.Point(176, 59)
        Me.Check積算.Name = "Check積算"
        Me.Check積算.Size = New System.Drawing.Size(64, 16)
        Me.Check積算.TabIndex = 5
        Me.Check積算.Text = "積　　算"
        Me.Check積算.UseVisualStyleBackColor = True
        '
        'Check工事監理
        '
        Me.Check工事監理.AutoSize = True
        Me.Check工事監理.Location = New System.Drawing.Point(176, 37)
        Me.Check工事監理.Name = "Check工事監理"
        Me.Check工事監理.Size = New System.Drawing.Size(72, 16)
        Me.Check工事監理.TabIndex = 4
        Me.Check工事監理.Text = "工事監理"
        Me.Check工事監理.UseVisualStyleBackColor = True
        '
        'Check申請手続
        '
        Me.Check申請手続.AutoSize = True
        Me.Check申請手続.Location = New System.Drawing.Point(176, 15)
        Me.Check申請手続.Name = "Check申請手続"
        Me.Check申請手続.Size = New System.Drawing.Size(72, 16)
        Me.Check申請手続.TabIndex = 3
        Me.Check申請手続.Text = "申請手続"
        Me.Check申請手続.UseVisualStyleBackColor = True
        '
        'Check実施設計
        '
        Me.Check実施設計.AutoSize = True
        Me.Check実施設計.Location = New System.Drawing.Point(78, 59)
        Me.Check実施設計.Name = "Check実施設計"
        Me.Check実施設計.Size = New System.Drawing.Size(72, 16)
        Me.Check実施設計.TabIndex = 2
        Me.Check実施設計.Text = "実施設計"
        Me.Check実施設計.UseVisualStyleBackColor = True
        '
        'Check基本設計
        '
        Me.Check基本設計.AutoSize = True
        Me.Check基本設計.Location = New System.Drawing.Point(78, 37)
        Me.Check基本設計.Name = "Check基本設計"
        Me.Check基本設計.Size = New System.Drawing.Size(72, 16)
        Me.Check基本設計.TabIndex = 1
        Me.Check基本設計.Text = "基本設計"
        Me.Check基本設計.UseVisualStyleBackColor = True
        '
        'Check調査企画
        '
        Me.Check調査企画.AutoSize = True
        Me.Check調査企画.Location = New System.Drawing.Point(78, 15)
        Me.Check調査企画.Name = "Check調査企画"
        Me.Check調査企画.Size = New System.Drawing.Size(72, 16)
        Me.Check調査企画.TabIndex = 0
        Me.Check調査企画.Text = "調査企画"
        Me.Check調査企画.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Text容積率)
        Me.GroupBox3.Controls.Add(Me.Text建ぺい率)
        Me.GroupBox3.Controls.Add(Me.Text延申請面積)
        Me.GroupBox3.Controls.Add(Me.Text延申請以外)
        Me.GroupBox3.Controls.Add(Me.Text建申請以外)
        Me.GroupBox3.Controls.Add(Me.Text建合計面積)
        Me.GroupBox3.Controls.Add(Me.Text延合計面積)
        Me.GroupBox3.Controls.Add(Me.Text建申請面積)
        Me.GroupBox3.Controls.Add(Me.Text工事金額)
        Me.GroupBox3.Controls.Add(Me.Combo工事種別)
        Me.GroupBox3.Controls.Add(Me.Text構造階数)
        Me.GroupBox3.Controls.Add(Me.Text主要用途)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 334)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(480, 145)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "建築物の構造規模"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(360, 123)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 12)
        Me.Label29.TabIndex = 47
        Me.Label29.Text = "容 積 率"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(360, 101)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(49, 12)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "建ぺい率"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(418, 83)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(51, 12)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "空地比 %"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(270, 83)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 12)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "合計面積 ㎡"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(182, 83)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(69, 12)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "申請以外 ㎡"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(89, 83)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 12)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "申請面積 ㎡"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(453, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 12)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "円"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(21, 123)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 12)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "延べ面積"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(19, 101)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "建築面積"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(258, 60)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "工事金額"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(19, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "工事種別"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 38)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 12)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "構造・階数"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(19, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "主要用途"
        '
        'Text容積率
        '
        Me.Text容積率.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text容積率.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text容積率.Location = New System.Drawing.Point(415, 120)
        Me.Text容積率.Name = "Text容積率"
        Me.Text容積率.ReadOnly = True
        Me.Text容積率.Size = New System.Drawing.Size(54, 19)
        Me.Text容積率.TabIndex = 34
        Me.Text容積率.Tag = "25"
        Me.Text容積率.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text建ぺい率
        '
        Me.Text建ぺい率.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text建ぺい率.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text建ぺい率.Location = New System.Drawing.Point(415, 98)
        Me.Text建ぺい率.Name = "Text建ぺい率"
        Me.Text建ぺい率.ReadOnly = True
        Me.Text建ぺい率.Size = New System.Drawing.Size(54, 19)
        Me.Text建ぺい率.TabIndex = 33
        Me.Text建ぺい率.Tag = "21"
        Me.Text建ぺい率.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text延申請面積
        '
        Me.Text延申請面積.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text延申請面積.Location = New System.Drawing.Point(78, 120)
        Me.Text延申請面積.Name = "Text延申請面積"
        Me.Text延申請面積.Size = New System.Drawing.Size(85, 19)
        Me.Text延申請面積.TabIndex = 32
        Me.Text延申請面積.Tag = "22"
        Me.Text延申請面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text延申請以外
        '
        Me.Text延申請以外.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text延申請以外.Location = New System.Drawing.Point(169, 120)
        Me.Text延申請以外.Name = "Text延申請以外"
        Me.Text延申請以外.Size = New System.Drawing.Size(85, 19)
        Me.Text延申請以外.TabIndex = 31
        Me.Text延申請以外.Tag = "23"
        Me.Text延申請以外.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text建申請以外
        '
        Me.Text建申請以外.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text建申請以外.Location = New System.Drawing.Point(169, 98)
        Me.Text建申請以外.Name = "Text建申請以外"
        Me.Text建申請以外.Size = New System.Drawing.Size(85, 19)
        Me.Text建申請以外.TabIndex = 30
        Me.Text建申請以外.Tag = "19"
        Me.Text建申請以外.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text建合計面積
        '
        Me.Text建合計面積.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text建合計面積.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text建合計面積.Location = New System.Drawing.Point(260, 98)
        Me.Text建合計面積.Name = "Text建合計面積"
        Me.Text建合計面積.ReadOnly = True
        Me.Text建合計面積.Size = New System.Drawing.Size(85, 19)
        Me.Text建合計面積.TabIndex = 29
        Me.Text建合計面積.Tag = "20"
        Me.Text建合計面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text延合計面積
        '
        Me.Text延合計面積.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text延合計面積.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text延合計面積.Location = New System.Drawing.Point(260, 120)
        Me.Text延合計面積.Name = "Text延合計面積"
        Me.Text延合計面積.ReadOnly = True
        Me.Text延合計面積.Size = New System.Drawing.Size(85, 19)
        Me.Text延合計面積.TabIndex = 28
        Me.Text延合計面積.Tag = "24"
        Me.Text延合計面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text建申請面積
        '
        Me.Text建申請面積.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text建申請面積.Location = New System.Drawing.Point(78, 98)
        Me.Text建申請面積.Name = "Text建申請面積"
        Me.Text建申請面積.Size = New System.Drawing.Size(85, 19)
        Me.Text建申請面積.TabIndex = 27
        Me.Text建申請面積.Tag = "18"
        Me.Text建申請面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text工事金額
        '
        Me.Text工事金額.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text工事金額.Location = New System.Drawing.Point(317, 57)
        Me.Text工事金額.Name = "Text工事金額"
        Me.Text工事金額.Size = New System.Drawing.Size(135, 19)
        Me.Text工事金額.TabIndex = 26
        Me.Text工事金額.Tag = "17"
        Me.Text工事金額.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Combo工事種別
        '
        Me.Combo工事種別.FormattingEnabled = True
        Me.Combo工事種別.Location = New System.Drawing.Point(78, 57)
        Me.Combo工事種別.Name = "Combo工事種別"
        Me.Combo工事種別.Size = New System.Drawing.Size(135, 20)
        Me.Combo工事種別.TabIndex = 25
        '
        'Text構造階数
        '
        Me.Text構造階数.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text構造階数.Location = New System.Drawing.Point(78, 35)
        Me.Text構造階数.Name = "Text構造階数"
        Me.Text構造階数.Size = New System.Drawing.Size(391, 19)
        Me.Text構造階数.TabIndex = 11
        Me.Text構造階数.Tag = "16"
        '
        'Text主要用途
        '
        Me.Text主要用途.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text主要用途.Location = New System.Drawing.Point(78, 13)
        Me.Text主要用途.Name = "Text主要用途"
        Me.Text主要用途.Size = New System.Drawing.Size(391, 19)
        Me.Text主要用途.TabIndex = 10
        Me.Text主要用途.Tag = "15"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Combo防火地域)
        Me.GroupBox2.Controls.Add(Me.Combo用途地域)
        Me.GroupBox2.Controls.Add(Me.Combo日影規制)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Textその他地区)
        Me.GroupBox2.Controls.Add(Me.Text高度地区)
        Me.GroupBox2.Controls.Add(Me.Text敷地面積)
        Me.GroupBox2.Controls.Add(Me.Text住居表示)
        Me.GroupBox2.Controls.Add(Me.Text地名地番)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 203)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(480, 125)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "敷　地"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(215, 60)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 12)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "㎡"
        '
        'Combo防火地域
        '
        Me.Combo防火地域.FormattingEnabled = True
        Me.Combo防火地域.Location = New System.Drawing.Point(78, 101)
        Me.Combo防火地域.Name = "Combo防火地域"
        Me.Combo防火地域.Size = New System.Drawing.Size(135, 20)
        Me.Combo防火地域.TabIndex = 24
        '
        'Combo用途地域
        '
        Me.Combo用途地域.FormattingEnabled = True
        Me.Combo用途地域.Location = New System.Drawing.Point(78, 79)
        Me.Combo用途地域.Name = "Combo用途地域"
        Me.Combo用途地域.Size = New System.Drawing.Size(178, 20)
        Me.Combo用途地域.TabIndex = 23
        '
        'Combo日影規制
        '
        Me.Combo日影規制.FormattingEnabled = True
        Me.Combo日影規制.Location = New System.Drawing.Point(334, 56)
        Me.Combo日影規制.Name = "Combo日影規制"
        Me.Combo日影規制.Size = New System.Drawing.Size(135, 20)
        Me.Combo日影規制.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(246, 103)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "その他の区域等"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(275, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "高度地区"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(275, 60)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "日影規制"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "防火地域"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "用途地域"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "敷地面積"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "住居表示"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "地名地番"
        '
        'Textその他地区
        '
        Me.Textその他地区.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Textその他地区.Location = New System.Drawing.Point(334, 101)
        Me.Textその他地区.Name = "Textその他地区"
        Me.Textその他地区.Size = New System.Drawing.Size(135, 19)
        Me.Textその他地区.TabIndex = 13
        Me.Textその他地区.Tag = "14"
        '
        'Text高度地区
        '
        Me.Text高度地区.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text高度地区.Location = New System.Drawing.Point(334, 79)
        Me.Text高度地区.Name = "Text高度地区"
        Me.Text高度地区.Size = New System.Drawing.Size(135, 19)
        Me.Text高度地区.TabIndex = 12
        Me.Text高度地区.Tag = "13"
        '
        'Text敷地面積
        '
        Me.Text敷地面積.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text敷地面積.Location = New System.Drawing.Point(78, 57)
        Me.Text敷地面積.Name = "Text敷地面積"
        Me.Text敷地面積.Size = New System.Drawing.Size(135, 19)
        Me.Text敷地面積.TabIndex = 11
        Me.Text敷地面積.Tag = "12"
        Me.Text敷地面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text住居表示
        '
        Me.Text住居表示.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text住居表示.Location = New System.Drawing.Point(78, 35)
        Me.Text住居表示.Name = "Text住居表示"
        Me.Text住居表示.Size = New System.Drawing.Size(391, 19)
        Me.Text住居表示.TabIndex = 10
        Me.Text住居表示.Tag = "11"
        '
        'Text地名地番
        '
        Me.Text地名地番.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text地名地番.Location = New System.Drawing.Point(78, 13)
        Me.Text地名地番.Name = "Text地名地番"
        Me.Text地名地番.Size = New System.Drawing.Size(391, 19)
        Me.Text地名地番.TabIndex = 9
        Me.Text地名地番.Tag = "10"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(245, 18)
        Me.TabControl1.Location = New System.Drawing.Point(489, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(497, 440)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(489, 414)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "日程及び書類関係"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Label54)
        Me.GroupBox8.Controls.Add(Me.Label53)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Controls.Add(Me.Text完了検査月日)
        Me.GroupBox8.Controls.Add(Me.Text完了交付月日)
        Me.GroupBox8.Controls.Add(Me.Text完了検査番号)
        Me.GroupBox8.Controls.Add(Me.Label51)
        Me.GroupBox8.Controls.Add(Me.Label50)
        Me.GroupBox8.Controls.Add(Me.Label49)
        Me.GroupBox8.Controls.Add(Me.Label48)
        Me.GroupBox8.Controls.Add(Me.Label47)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.Text中間検査月日３)
        Me.GroupBox8.Controls.Add(Me.Text中間交付月日３)
        Me.GroupBox8.Controls.Add(Me.Text中間検査月日２)
        Me.GroupBox8.Controls.Add(Me.Text中間交付月日２)
        Me.GroupBox8.Controls.Add(Me.Text中間検査月日１)
        Me.GroupBox8.Controls.Add(Me.Text中間交付月日１)
        Me.GroupBox8.Controls.Add(Me.Text計変月日３)
        Me.GroupBox8.Controls.Add(Me.Text計変月日２)
        Me.GroupBox8.Controls.Add(Me.Text計変月日１)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.Text中間検査番号３)
        Me.GroupBox8.Controls.Add(Me.Text中間検査番号２)
        Me.GroupBox8.Controls.Add(Me.Text中間検査番号１)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.Text計変確認番号３)
        Me.GroupBox8.Controls.Add(Me.Text計変確認番号２)
        Me.GroupBox8.Controls.Add(Me.Text計変確認番号１)
        Me.GroupBox8.Controls.Add(Me.Label43)
        Me.GroupBox8.Controls.Add(Me.Text確認月日)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.Text実施完月日)
        Me.GroupBox8.Controls.Add(Me.Text工事完月日)
        Me.GroupBox8.Controls.Add(Me.Text工事着月日)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.Button年月日記入)
        Me.GroupBox8.Controls.Add(Me.Text契約月日)
        Me.GroupBox8.Controls.Add(Me.Text基本完月日)
        Me.GroupBox8.Controls.Add(Me.Text基本着月日)
        Me.GroupBox8.Controls.Add(Me.Text実施着月日)
        Me.GroupBox8.Controls.Add(Me.Text確認番号)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.Label39)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(481, 408)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(6, 359)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(30, 25)
        Me.Label54.TabIndex = 51
        Me.Label54.Text = "完了検査"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(318, 362)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 12)
        Me.Label53.TabIndex = 50
        Me.Label53.Text = "交付"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(318, 384)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 12)
        Me.Label52.TabIndex = 49
        Me.Label52.Text = "検査"
        '
        'Text完了検査月日
        '
        Me.Text完了検査月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text完了検査月日.Location = New System.Drawing.Point(350, 381)
        Me.Text完了検査月日.Name = "Text完了検査月日"
        Me.Text完了検査月日.Size = New System.Drawing.Size(125, 19)
        Me.Text完了検査月日.TabIndex = 48
        Me.Text完了検査月日.Tag = "67"
        '
        'Text完了交付月日
        '
        Me.Text完了交付月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text完了交付月日.Location = New System.Drawing.Point(351, 359)
        Me.Text完了交付月日.Name = "Text完了交付月日"
        Me.Text完了交付月日.Size = New System.Drawing.Size(125, 19)
        Me.Text完了交付月日.TabIndex = 47
        Me.Text完了交付月日.Tag = "66"
        '
        'Text完了検査番号
        '
        Me.Text完了検査番号.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text完了検査番号.Location = New System.Drawing.Point(37, 359)
        Me.Text完了検査番号.Name = "Text完了検査番号"
        Me.Text完了検査番号.Size = New System.Drawing.Size(275, 19)
        Me.Text完了検査番号.TabIndex = 46
        Me.Text完了検査番号.Tag = "65"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(318, 312)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(29, 12)
        Me.Label51.TabIndex = 45
        Me.Label51.Text = "交付"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(318, 268)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 12)
        Me.Label50.TabIndex = 44
        Me.Label50.Text = "交付"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(318, 334)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 43
        Me.Label49.Text = "検査"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(318, 290)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(29, 12)
        Me.Label48.TabIndex = 42
        Me.Label48.Text = "検査"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(318, 246)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(29, 12)
        Me.Label47.TabIndex = 41
        Me.Label47.Text = "検査"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(318, 224)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 12)
        Me.Label46.TabIndex = 40
        Me.Label46.Text = "交付"
        '
        'Text中間検査月日３
        '
        Me.Text中間検査月日３.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text中間検査月日３.Location = New System.Drawing.Point(350, 331)
        Me.Text中間検査月日３.Name = "Text中間検査月日３"
        Me.Text中間検査月日３.Size = New System.Drawing.Size(125, 19)
        Me.Text中間検査月日３.TabIndex = 39
        Me.Text中間検査月日３.Tag = "64"
        '
        'Text中間交付月日３
        '
        Me.Text中間交付月日３.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text中間交付月日３.Location = New System.Drawing.Point(350, 309)
        Me.Text中間交付月日３.Name = "Text中間交付月日３"
        Me.Text中間交付月日３.Size = New System.Drawing.Size(125, 19)
        Me.Text中間交付月日３.TabIndex = 38
        Me.Text中間交付月日３.Tag = "63"
        '
        'Text中間検査月日２
        '
        Me.Text中間検査月日２.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text中間検査月日２.Location = New System.Drawing.Point(350, 287)
        Me.Text中間検査月日２.Name = "Text中間検査月日２"
        Me.Text中間検査月日２.Size = New System.Drawing.Size(125, 19)
        Me.Text中間検査月日２.TabIndex = 37
        Me.Text中間検査月日２.Tag = "61"
        '
        'Text中間交付月日２
        '
        Me.Text中間交付月日２.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text中間交付月日２.Location = New System.Drawing.Point(350, 265)
        Me.Text中間交付月日２.Name = "Text中間交付月日２"
        Me.Text中間交付月日２.Size = New System.Drawing.Size(125, 19)
        Me.Text中間交付月日２.TabIndex = 36
        Me.Text中間交付月日２.Tag = "60"
        '
        'Text中間検査月日１
        '
        Me.Text中間検査月日１.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text中間検査月日１.Location = New System.Drawing.Point(350, 243)
        Me.Text中間検査月日１.Name = "Text中間検査月日１"
        Me.Text中間検査月日１.Size = New System.Drawing.Size(125, 19)
        Me.Text中間検査月日１.TabIndex = 35
        Me.Text中間検査月日１.Tag = "58"
        '
        'Text中間交付月日１
        '
        Me.Text中間交付月日１.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text中間交付月日１.Location = New System.Drawing.Point(351, 221)
        Me.Text中間交付月日１.Name = "Text中間交付月日１"
        Me.Text中間交付月日１.Size = New System.Drawing.Size(125, 19)
        Me.Text中間交付月日１.TabIndex = 34
        Me.Text中間交付月日１.Tag = "57"
        '
        'Text計変月日３
        '
        Me.Text計変月日３.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text計変月日３.Location = New System.Drawing.Point(350, 194)
        Me.Text計変月日３.Name = "Text計変月日３"
        Me.Text計変月日３.Size = New System.Drawing.Size(125, 19)
        Me.Text計変月日３.TabIndex = 33
        Me.Text計変月日３.Tag = "55"
        '
        'Text計変月日２
        '
        Me.Text計変月日２.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text計変月日２.Location = New System.Drawing.Point(351, 172)
        Me.Text計変月日２.Name = "Text計変月日２"
        Me.Text計変月日２.Size = New System.Drawing.Size(125, 19)
        Me.Text計変月日２.TabIndex = 32
        Me.Text計変月日２.Tag = "53"
        '
        'Text計変月日１
        '
        Me.Text計変月日１.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text計変月日１.Location = New System.Drawing.Point(350, 150)
        Me.Text計変月日１.Name = "Text計変月日１"
        Me.Text計変月日１.Size = New System.Drawing.Size(125, 19)
        Me.Text計変月日１.TabIndex = 31
        Me.Text計変月日１.Tag = "51"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(6, 221)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 25)
        Me.Label45.TabIndex = 30
        Me.Label45.Text = "中間検査"
        '
        'Text中間検査番号３
        '
        Me.Text中間検査番号３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text中間検査番号３.Location = New System.Drawing.Point(37, 309)
        Me.Text中間検査番号３.Name = "Text中間検査番号３"
        Me.Text中間検査番号３.Size = New System.Drawing.Size(275, 19)
        Me.Text中間検査番号３.TabIndex = 29
        Me.Text中間検査番号３.Tag = "62"
        '
        'Text中間検査番号２
        '
        Me.Text中間検査番号２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text中間検査番号２.Location = New System.Drawing.Point(37, 265)
        Me.Text中間検査番号２.Name = "Text中間検査番号２"
        Me.Text中間検査番号２.Size = New System.Drawing.Size(275, 19)
        Me.Text中間検査番号２.TabIndex = 28
        Me.Text中間検査番号２.Tag = "59"
        '
        'Text中間検査番号１
        '
        Me.Text中間検査番号１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text中間検査番号１.Location = New System.Drawing.Point(37, 221)
        Me.Text中間検査番号１.Name = "Text中間検査番号１"
        Me.Text中間検査番号１.Size = New System.Drawing.Size(275, 19)
        Me.Text中間検査番号１.TabIndex = 27
        Me.Text中間検査番号１.Tag = "56"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(6, 150)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(30, 25)
        Me.Label44.TabIndex = 26
        Me.Label44.Text = "計変申請"
        '
        'Text計変確認番号３
        '
        Me.Text計変確認番号３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text計変確認番号３.Location = New System.Drawing.Point(37, 194)
        Me.Text計変確認番号３.Name = "Text計変確認番号３"
        Me.Text計変確認番号３.Size = New System.Drawing.Size(275, 19)
        Me.Text計変確認番号３.TabIndex = 25
        Me.Text計変確認番号３.Tag = "54"
        '
        'Text計変確認番号２
        '
        Me.Text計変確認番号２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text計変確認番号２.Location = New System.Drawing.Point(37, 172)
        Me.Text計変確認番号２.Name = "Text計変確認番号２"
        Me.Text計変確認番号２.Size = New System.Drawing.Size(275, 19)
        Me.Text計変確認番号２.TabIndex = 24
        Me.Text計変確認番号２.Tag = "52"
        '
        'Text計変確認番号１
        '
        Me.Text計変確認番号１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text計変確認番号１.Location = New System.Drawing.Point(37, 150)
        Me.Text計変確認番号１.Name = "Text計変確認番号１"
        Me.Text計変確認番号１.Size = New System.Drawing.Size(275, 19)
        Me.Text計変確認番号１.TabIndex = 23
        Me.Text計変確認番号１.Tag = "50"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(6, 116)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 25)
        Me.Label43.TabIndex = 22
        Me.Label43.Text = "確認申請"
        '
        'Text確認月日
        '
        Me.Text確認月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text確認月日.Location = New System.Drawing.Point(350, 122)
        Me.Text確認月日.Name = "Text確認月日"
        Me.Text確認月日.Size = New System.Drawing.Size(125, 19)
        Me.Text確認月日.TabIndex = 21
        Me.Text確認月日.Tag = "49"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(394, 107)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 12)
        Me.Label42.TabIndex = 20
        Me.Label42.Text = "年月日"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(123, 107)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(119, 12)
        Me.Label41.TabIndex = 19
        Me.Label41.Text = "確認番号・合格証番号"
        '
        'Text実施完月日
        '
        Me.Text実施完月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text実施完月日.Location = New System.Drawing.Point(351, 57)
        Me.Text実施完月日.Name = "Text実施完月日"
        Me.Text実施完月日.Size = New System.Drawing.Size(125, 19)
        Me.Text実施完月日.TabIndex = 17
        Me.Text実施完月日.Tag = "45"
        '
        'Text工事完月日
        '
        Me.Text工事完月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text工事完月日.Location = New System.Drawing.Point(351, 79)
        Me.Text工事完月日.Name = "Text工事完月日"
        Me.Text工事完月日.Size = New System.Drawing.Size(125, 19)
        Me.Text工事完月日.TabIndex = 16
        Me.Text工事完月日.Tag = "47"
        '
        'Text工事着月日
        '
        Me.Text工事着月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text工事着月日.Location = New System.Drawing.Point(125, 79)
        Me.Text工事着月日.Name = "Text工事着月日"
        Me.Text工事着月日.Size = New System.Drawing.Size(125, 19)
        Me.Text工事着月日.TabIndex = 15
        Me.Text工事着月日.Tag = "46"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(280, 82)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 12)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "完了年月日"
        '
        'Text契約月日
        '
        Me.Text契約月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text契約月日.Location = New System.Drawing.Point(125, 13)
        Me.Text契約月日.Name = "Text契約月日"
        Me.Text契約月日.Size = New System.Drawing.Size(125, 19)
        Me.Text契約月日.TabIndex = 12
        Me.Text契約月日.Tag = "41"
        '
        'Text基本完月日
        '
        Me.Text基本完月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text基本完月日.Location = New System.Drawing.Point(351, 35)
        Me.Text基本完月日.Name = "Text基本完月日"
        Me.Text基本完月日.Size = New System.Drawing.Size(125, 19)
        Me.Text基本完月日.TabIndex = 11
        Me.Text基本完月日.Tag = "43"
        '
        'Text基本着月日
        '
        Me.Text基本着月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text基本着月日.Location = New System.Drawing.Point(125, 35)
        Me.Text基本着月日.Name = "Text基本着月日"
        Me.Text基本着月日.Size = New System.Drawing.Size(125, 19)
        Me.Text基本着月日.TabIndex = 10
        Me.Text基本着月日.Tag = "42"
        '
        'Text実施着月日
        '
        Me.Text実施着月日.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text実施着月日.Location = New System.Drawing.Point(125, 57)
        Me.Text実施着月日.Name = "Text実施着月日"
        Me.Text実施着月日.Size = New System.Drawing.Size(125, 19)
        Me.Text実施着月日.TabIndex = 9
        Me.Text実施着月日.Tag = "44"
        '
        'Text確認番号
        '
        Me.Text確認番号.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text確認番号.Location = New System.Drawing.Point(37, 122)
        Me.Text確認番号.Name = "Text確認番号"
        Me.Text確認番号.Size = New System.Drawing.Size(275, 19)
        Me.Text確認番号.TabIndex = 8
        Me.Text確認番号.Tag = "48"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(280, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "完了年月日"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 82)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(113, 12)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "建築工事着手年月日"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 60)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(113, 12)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "実施設計着手年月日"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(280, 38)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 12)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "完了年月日"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 38)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(113, 12)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "基本設計着手年月日"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 12)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "委託契約年月日"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(475, 390)
        Me.ShapeContainer1.TabIndex = 18
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 5
        Me.LineShape4.X2 = 471
        Me.LineShape4.Y1 = 338
        Me.LineShape4.Y2 = 338
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 5
        Me.LineShape3.X2 = 471
        Me.LineShape3.Y1 = 201
        Me.LineShape3.Y2 = 201
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 5
        Me.LineShape2.X2 = 471
        Me.LineShape2.Y1 = 130
        Me.LineShape2.Y2 = 130
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 5
        Me.LineShape1.X2 = 471
        Me.LineShape1.Y1 = 85
        Me.LineShape1.Y2 = 85
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(489, 414)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "設計・監理担当／現場監督"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label75)
        Me.GroupBox9.Controls.Add(Me.Label74)
        Me.GroupBox9.Controls.Add(Me.Label73)
        Me.GroupBox9.Controls.Add(Me.Label72)
        Me.GroupBox9.Controls.Add(Me.Label71)
        Me.GroupBox9.Controls.Add(Me.Label70)
        Me.GroupBox9.Controls.Add(Me.Label69)
        Me.GroupBox9.Controls.Add(Me.Label67)
        Me.GroupBox9.Controls.Add(Me.Label66)
        Me.GroupBox9.Controls.Add(Me.Label65)
        Me.GroupBox9.Controls.Add(Me.Text現場監督２)
        Me.GroupBox9.Controls.Add(Me.Text現場監督１)
        Me.GroupBox9.Controls.Add(Me.Text工事監理２)
        Me.GroupBox9.Controls.Add(Me.Text工事監理１)
        Me.GroupBox9.Controls.Add(Me.Text設計その他)
        Me.GroupBox9.Controls.Add(Me.Text設計空調)
        Me.GroupBox9.Controls.Add(Me.Text設計給排)
        Me.GroupBox9.Controls.Add(Me.Text設計電気)
        Me.GroupBox9.Controls.Add(Me.Text設計積算)
        Me.GroupBox9.Controls.Add(Me.Text設計構造)
        Me.GroupBox9.Controls.Add(Me.Text設計意匠)
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Controls.Add(Me.Text設計総括)
        Me.GroupBox9.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 10)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(479, 332)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "設計・監理担当及び施工業者現場監督"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(47, 94)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(29, 12)
        Me.Label75.TabIndex = 45
        Me.Label75.Text = "積算"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(47, 69)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 12)
        Me.Label74.TabIndex = 44
        Me.Label74.Text = "構造"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(47, 44)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(29, 12)
        Me.Label73.TabIndex = 43
        Me.Label73.Text = "意匠"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(39, 306)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(37, 12)
        Me.Label72.TabIndex = 42
        Me.Label72.Text = "監督２"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(15, 281)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(61, 12)
        Me.Label71.TabIndex = 41
        Me.Label71.Text = "現場監督１"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(39, 250)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(37, 12)
        Me.Label70.TabIndex = 40
        Me.Label70.Text = "監理２"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(15, 225)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(61, 12)
        Me.Label69.TabIndex = 39
        Me.Label69.Text = "工事監理１"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(47, 169)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(29, 12)
        Me.Label67.TabIndex = 37
        Me.Label67.Text = "空調"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(47, 144)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(29, 12)
        Me.Label66.TabIndex = 36
        Me.Label66.Text = "給排"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(47, 119)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(29, 12)
        Me.Label65.TabIndex = 35
        Me.Label65.Text = "電気"
        '
        'Text現場監督２
        '
        Me.Text現場監督２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text現場監督２.Location = New System.Drawing.Point(82, 303)
        Me.Text現場監督２.Name = "Text現場監督２"
        Me.Text現場監督２.Size = New System.Drawing.Size(391, 19)
        Me.Text現場監督２.TabIndex = 34
        Me.Text現場監督２.Tag = "82"
        '
        'Text現場監督１
        '
        Me.Text現場監督１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text現場監督１.Location = New System.Drawing.Point(82, 278)
        Me.Text現場監督１.Name = "Text現場監督１"
        Me.Text現場監督１.Size = New System.Drawing.Size(391, 19)
        Me.Text現場監督１.TabIndex = 32
        Me.Text現場監督１.Tag = "81"
        '
        'Text工事監理２
        '
        Me.Text工事監理２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事監理２.Location = New System.Drawing.Point(82, 247)
        Me.Text工事監理２.Name = "Text工事監理２"
        Me.Text工事監理２.Size = New System.Drawing.Size(391, 19)
        Me.Text工事監理２.TabIndex = 31
        Me.Text工事監理２.Tag = "80"
        '
        'Text工事監理１
        '
        Me.Text工事監理１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事監理１.Location = New System.Drawing.Point(82, 222)
        Me.Text工事監理１.Name = "Text工事監理１"
        Me.Text工事監理１.Size = New System.Drawing.Size(391, 19)
        Me.Text工事監理１.TabIndex = 30
        Me.Text工事監理１.Tag = "79"
        '
        'Text設計その他
        '
        Me.Text設計その他.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計その他.Location = New System.Drawing.Point(17, 191)
        Me.Text設計その他.Name = "Text設計その他"
        Me.Text設計その他.Size = New System.Drawing.Size(456, 19)
        Me.Text設計その他.TabIndex = 29
        Me.Text設計その他.Tag = "78"
        '
        'Text設計空調
        '
        Me.Text設計空調.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計空調.Location = New System.Drawing.Point(82, 166)
        Me.Text設計空調.Name = "Text設計空調"
        Me.Text設計空調.Size = New System.Drawing.Size(391, 19)
        Me.Text設計空調.TabIndex = 28
        Me.Text設計空調.Tag = "77"
        '
        'Text設計給排
        '
        Me.Text設計給排.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計給排.Location = New System.Drawing.Point(82, 141)
        Me.Text設計給排.Name = "Text設計給排"
        Me.Text設計給排.Size = New System.Drawing.Size(391, 19)
        Me.Text設計給排.TabIndex = 27
        Me.Text設計給排.Tag = "76"
        '
        'Text設計電気
        '
        Me.Text設計電気.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計電気.Location = New System.Drawing.Point(82, 116)
        Me.Text設計電気.Name = "Text設計電気"
        Me.Text設計電気.Size = New System.Drawing.Size(391, 19)
        Me.Text設計電気.TabIndex = 26
        Me.Text設計電気.Tag = "75"
        '
        'Text設計積算
        '
        Me.Text設計積算.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計積算.Location = New System.Drawing.Point(82, 91)
        Me.Text設計積算.Name = "Text設計積算"
        Me.Text設計積算.Size = New System.Drawing.Size(391, 19)
        Me.Text設計積算.TabIndex = 25
        Me.Text設計積算.Tag = "74"
        '
        'Text設計構造
        '
        Me.Text設計構造.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計構造.Location = New System.Drawing.Point(82, 66)
        Me.Text設計構造.Name = "Text設計構造"
        Me.Text設計構造.Size = New System.Drawing.Size(391, 19)
        Me.Text設計構造.TabIndex = 24
        Me.Text設計構造.Tag = "73"
        '
        'Text設計意匠
        '
        Me.Text設計意匠.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計意匠.Location = New System.Drawing.Point(82, 41)
        Me.Text設計意匠.Name = "Text設計意匠"
        Me.Text設計意匠.Size = New System.Drawing.Size(391, 19)
        Me.Text設計意匠.TabIndex = 23
        Me.Text設計意匠.Tag = "72"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "設計総括"
        '
        'Text設計総括
        '
        Me.Text設計総括.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計総括.Location = New System.Drawing.Point(82, 16)
        Me.Text設計総括.Name = "Text設計総括"
        Me.Text設計総括.Size = New System.Drawing.Size(391, 19)
        Me.Text設計総括.TabIndex = 10
        Me.Text設計総括.Tag = "71"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape6, Me.LineShape5})
        Me.ShapeContainer2.Size = New System.Drawing.Size(473, 314)
        Me.ShapeContainer2.TabIndex = 33
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 5
        Me.LineShape6.X2 = 470
        Me.LineShape6.Y1 = 256
        Me.LineShape6.Y2 = 256
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 5
        Me.LineShape5.X2 = 470
        Me.LineShape5.Y1 = 200
        Me.LineShape5.Y2 = 200
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label編集有)
        Me.GroupBox1.Controls.Add(Me.Button業務日報)
        Me.GroupBox1.Controls.Add(Me.Text設計番号)
        Me.GroupBox1.Controls.Add(Me.Text中断年月日)
        Me.GroupBox1.Controls.Add(Me.Text完了年月日)
        Me.GroupBox1.Controls.Add(Me.Text受付年月日)
        Me.GroupBox1.Controls.Add(Me.Text工事名称)
        Me.GroupBox1.Controls.Add(Me.Text設計INDEX)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 105)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label編集有
        '
        Me.Label編集有.BackColor = System.Drawing.Color.Blue
        Me.Label編集有.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label編集有.ForeColor = System.Drawing.Color.White
        Me.Label編集有.Location = New System.Drawing.Point(277, 81)
        Me.Label編集有.Name = "Label編集有"
        Me.Label編集有.Size = New System.Drawing.Size(19, 19)
        Me.Label編集有.TabIndex = 14
        Me.Label編集有.Text = "♪"
        Me.Label編集有.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label編集有.Visible = False
        '
        'Text設計番号
        '
        Me.Text設計番号.BackColor = System.Drawing.SystemColors.Window
        Me.Text設計番号.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text設計番号.Location = New System.Drawing.Point(334, 13)
        Me.Text設計番号.Name = "Text設計番号"
        Me.Text設計番号.Size = New System.Drawing.Size(135, 19)
        Me.Text設計番号.TabIndex = 7
        Me.Text設計番号.Tag = "1"
        '
        'Text工事名称
        '
        Me.Text工事名称.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事名称.Location = New System.Drawing.Point(78, 35)
        Me.Text工事名称.Name = "Text工事名称"
        Me.Text工事名称.Size = New System.Drawing.Size(391, 19)
        Me.Text工事名称.TabIndex = 8
        Me.Text工事名称.Tag = "2"
        '
        'Text設計INDEX
        '
        Me.Text設計INDEX.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text設計INDEX.Location = New System.Drawing.Point(78, 13)
        Me.Text設計INDEX.Name = "Text設計INDEX"
        Me.Text設計INDEX.ReadOnly = True
        Me.Text設計INDEX.Size = New System.Drawing.Size(80, 19)
        Me.Text設計INDEX.TabIndex = 12
        Me.Text設計INDEX.Text = "123456"
        Me.Text設計INDEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(263, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "中断年月日"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "完了年月日"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "受付年月日"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(275, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "設計番号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "工事名称"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "設計INDEX"
        '
        'Comboプリンター
        '
        Me.Comboプリンター.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboプリンター.FormattingEnabled = True
        Me.Comboプリンター.Location = New System.Drawing.Point(138, 110)
        Me.Comboプリンター.Name = "Comboプリンター"
        Me.Comboプリンター.Size = New System.Drawing.Size(226, 20)
        Me.Comboプリンター.Sorted = True
        Me.Comboプリンター.TabIndex = 26
        '
        'プリンター列挙List
        '
        Me.プリンター列挙List.FormattingEnabled = True
        Me.プリンター列挙List.ItemHeight = 12
        Me.プリンター列挙List.Location = New System.Drawing.Point(142, 215)
        Me.プリンター列挙List.Name = "プリンター列挙List"
        Me.プリンター列挙List.Size = New System.Drawing.Size(105, 16)
        Me.プリンター列挙List.TabIndex = 25
        Me.プリンター列挙List.Visible = False
        '
        'FileListBox1
        '
        Me.FileListBox1.FormattingEnabled = True
        Me.FileListBox1.Location = New System.Drawing.Point(3, 91)
        Me.FileListBox1.Name = "FileListBox1"
        Me.FileListBox1.Pattern = "*.*"
        Me.FileListBox1.Size = New System.Drawing.Size(120, 52)
        Me.FileListBox1.TabIndex = 26
        Me.FileListBox1.Visible = False
        '
        'Panel編集
        '
        Me.Panel編集.BackColor = System.Drawing.Color.Gray
        Me.Panel編集.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel編集.Controls.Add(Me.Button編集戻る)
        Me.Panel編集.Controls.Add(Me.Button編集削除)
        Me.Panel編集.Controls.Add(Me.Button編集読込)
        Me.Panel編集.Controls.Add(Me.FileListBox1)
        Me.Panel編集.Controls.Add(Me.ListView編集)
        Me.Panel編集.Location = New System.Drawing.Point(4, 605)
        Me.Panel編集.Name = "Panel編集"
        Me.Panel編集.Size = New System.Drawing.Size(580, 217)
        Me.Panel編集.TabIndex = 2
        Me.Panel編集.Visible = False
        '
        'Button編集戻る
        '
        Me.Button編集戻る.Location = New System.Drawing.Point(341, 174)
        Me.Button編集戻る.Name = "Button編集戻る"
        Me.Button編集戻る.Size = New System.Drawing.Size(100, 30)
        Me.Button編集戻る.TabIndex = 29
        Me.Button編集戻る.Text = "戻　る"
        Me.Button編集戻る.UseVisualStyleBackColor = True
        '
        'Button編集削除
        '
        Me.Button編集削除.Location = New System.Drawing.Point(235, 174)
        Me.Button編集削除.Name = "Button編集削除"
        Me.Button編集削除.Size = New System.Drawing.Size(100, 30)
        Me.Button編集削除.TabIndex = 28
        Me.Button編集削除.Text = "削　除"
        Me.Button編集削除.UseVisualStyleBackColor = True
        '
        'Button編集読込
        '
        Me.Button編集読込.Location = New System.Drawing.Point(129, 174)
        Me.Button編集読込.Name = "Button編集読込"
        Me.Button編集読込.Size = New System.Drawing.Size(100, 30)
        Me.Button編集読込.TabIndex = 27
        Me.Button編集読込.Text = "読　込"
        Me.Button編集読込.UseVisualStyleBackColor = True
        '
        'ListView編集
        '
        Me.ListView編集.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView編集.FullRowSelect = True
        Me.ListView編集.GridLines = True
        Me.ListView編集.Location = New System.Drawing.Point(8, 8)
        Me.ListView編集.Name = "ListView編集"
        Me.ListView編集.Size = New System.Drawing.Size(560, 160)
        Me.ListView編集.TabIndex = 0
        Me.ListView編集.UseCompatibleStateImageBehavior = False
        Me.ListView編集.View = System.Windows.Forms.View.Details
        '
        'Panel印刷
        '
        Me.Panel印刷.BackColor = System.Drawing.Color.Gray
        Me.Panel印刷.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel印刷.Controls.Add(Me.Label55)
        Me.Panel印刷.Controls.Add(Me.プリンター列挙List)
        Me.Panel印刷.Controls.Add(Me.ComboFont)
        Me.Panel印刷.Controls.Add(Me.DataGrid印刷)
        Me.Panel印刷.Controls.Add(Me.用紙選択List)
        Me.Panel印刷.Controls.Add(Me.Button戻る)
        Me.Panel印刷.Controls.Add(Me.Button印刷)
        Me.Panel印刷.Controls.Add(Me.GroupBox12)
        Me.Panel印刷.Controls.Add(Me.Label82)
        Me.Panel印刷.Controls.Add(Me.GroupBox11)
        Me.Panel印刷.Controls.Add(Me.Comboプリンター)
        Me.Panel印刷.Location = New System.Drawing.Point(0, 500)
        Me.Panel印刷.Name = "Panel印刷"
        Me.Panel印刷.Size = New System.Drawing.Size(378, 238)
        Me.Panel印刷.TabIndex = 52
        Me.Panel印刷.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(27, 135)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(62, 12)
        Me.Label55.TabIndex = 36
        Me.Label55.Text = "印刷フォント"
        '
        'ComboFont
        '
        Me.ComboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFont.FormattingEnabled = True
        Me.ComboFont.Location = New System.Drawing.Point(138, 132)
        Me.ComboFont.Name = "ComboFont"
        Me.ComboFont.Size = New System.Drawing.Size(226, 20)
        Me.ComboFont.Sorted = True
        Me.ComboFont.TabIndex = 35
        '
        'DataGrid印刷
        '
        Me.DataGrid印刷.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid印刷.Location = New System.Drawing.Point(10, 220)
        Me.DataGrid印刷.Name = "DataGrid印刷"
        Me.DataGrid印刷.RowTemplate.Height = 21
        Me.DataGrid印刷.Size = New System.Drawing.Size(186, 101)
        Me.DataGrid印刷.TabIndex = 34
        Me.DataGrid印刷.Visible = False
        '
        '用紙選択List
        '
        Me.用紙選択List.FormattingEnabled = True
        Me.用紙選択List.ItemHeight = 12
        Me.用紙選択List.Location = New System.Drawing.Point(258, 214)
        Me.用紙選択List.Name = "用紙選択List"
        Me.用紙選択List.Size = New System.Drawing.Size(98, 16)
        Me.用紙選択List.TabIndex = 33
        Me.用紙選択List.Visible = False
        '
        'Button戻る
        '
        Me.Button戻る.Location = New System.Drawing.Point(256, 170)
        Me.Button戻る.Name = "Button戻る"
        Me.Button戻る.Size = New System.Drawing.Size(110, 49)
        Me.Button戻る.TabIndex = 32
        Me.Button戻る.Text = "戻　る"
        Me.Button戻る.UseVisualStyleBackColor = True
        '
        'Button印刷
        '
        Me.Button印刷.Location = New System.Drawing.Point(138, 170)
        Me.Button印刷.Name = "Button印刷"
        Me.Button印刷.Size = New System.Drawing.Size(110, 49)
        Me.Button印刷.TabIndex = 31
        Me.Button印刷.Text = "印　刷"
        Me.Button印刷.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Radio表示プレビュー)
        Me.GroupBox12.Controls.Add(Me.Radio表示印刷)
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        Me.GroupBox12.Location = New System.Drawing.Point(8, 158)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(115, 68)
        Me.GroupBox12.TabIndex = 30
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "印刷の表示"
        '
        'Radio表示プレビュー
        '
        Me.Radio表示プレビュー.AutoSize = True
        Me.Radio表示プレビュー.Location = New System.Drawing.Point(15, 41)
        Me.Radio表示プレビュー.Name = "Radio表示プレビュー"
        Me.Radio表示プレビュー.Size = New System.Drawing.Size(67, 16)
        Me.Radio表示プレビュー.TabIndex = 30
        Me.Radio表示プレビュー.TabStop = True
        Me.Radio表示プレビュー.Tag = "21"
        Me.Radio表示プレビュー.Text = "プレビュー"
        Me.Radio表示プレビュー.UseVisualStyleBackColor = True
        '
        'Radio表示印刷
        '
        Me.Radio表示印刷.AutoSize = True
        Me.Radio表示印刷.Location = New System.Drawing.Point(15, 19)
        Me.Radio表示印刷.Name = "Radio表示印刷"
        Me.Radio表示印刷.Size = New System.Drawing.Size(55, 16)
        Me.Radio表示印刷.TabIndex = 29
        Me.Radio表示印刷.TabStop = True
        Me.Radio表示印刷.Tag = "20"
        Me.Radio表示印刷.Text = "印　刷"
        Me.Radio表示印刷.UseVisualStyleBackColor = True
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(27, 113)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(72, 12)
        Me.Label82.TabIndex = 28
        Me.Label82.Text = "使用プリンター"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Check印刷完了物件)
        Me.GroupBox11.Controls.Add(Me.Label81)
        Me.GroupBox11.Controls.Add(Me.Label80)
        Me.GroupBox11.Controls.Add(Me.Label79)
        Me.GroupBox11.Controls.Add(Me.TextBoxまで)
        Me.GroupBox11.Controls.Add(Me.TextBoxから)
        Me.GroupBox11.Controls.Add(Me.Radio参照ページ)
        Me.GroupBox11.Controls.Add(Me.Radio指定ページ)
        Me.GroupBox11.Controls.Add(Me.Radio全ページ)
        Me.GroupBox11.ForeColor = System.Drawing.Color.White
        Me.GroupBox11.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(358, 97)
        Me.GroupBox11.TabIndex = 27
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "印刷の選択"
        '
        'Check印刷完了物件
        '
        Me.Check印刷完了物件.AutoSize = True
        Me.Check印刷完了物件.Location = New System.Drawing.Point(237, 75)
        Me.Check印刷完了物件.Name = "Check印刷完了物件"
        Me.Check印刷完了物件.Size = New System.Drawing.Size(111, 16)
        Me.Check印刷完了物件.TabIndex = 8
        Me.Check印刷完了物件.Text = "完了した物件のみ"
        Me.Check印刷完了物件.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(132, 45)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(62, 12)
        Me.Label81.TabIndex = 7
        Me.Label81.Text = "設計INDEX"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(318, 45)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(24, 12)
        Me.Label80.TabIndex = 6
        Me.Label80.Text = "まで"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(241, 45)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(23, 12)
        Me.Label79.TabIndex = 5
        Me.Label79.Text = "から"
        '
        'TextBoxまで
        '
        Me.TextBoxまで.Location = New System.Drawing.Point(272, 41)
        Me.TextBoxまで.Name = "TextBoxまで"
        Me.TextBoxまで.Size = New System.Drawing.Size(45, 19)
        Me.TextBoxまで.TabIndex = 4
        '
        'TextBoxから
        '
        Me.TextBoxから.Location = New System.Drawing.Point(195, 41)
        Me.TextBoxから.Name = "TextBoxから"
        Me.TextBoxから.Size = New System.Drawing.Size(45, 19)
        Me.TextBoxから.TabIndex = 3
        '
        'Radio参照ページ
        '
        Me.Radio参照ページ.AutoSize = True
        Me.Radio参照ページ.Location = New System.Drawing.Point(15, 65)
        Me.Radio参照ページ.Name = "Radio参照ページ"
        Me.Radio参照ページ.Size = New System.Drawing.Size(101, 16)
        Me.Radio参照ページ.TabIndex = 2
        Me.Radio参照ページ.TabStop = True
        Me.Radio参照ページ.Tag = "12"
        Me.Radio参照ページ.Text = "参照ページ印刷"
        Me.Radio参照ページ.UseVisualStyleBackColor = True
        '
        'Radio指定ページ
        '
        Me.Radio指定ページ.AutoSize = True
        Me.Radio指定ページ.Location = New System.Drawing.Point(15, 43)
        Me.Radio指定ページ.Name = "Radio指定ページ"
        Me.Radio指定ページ.Size = New System.Drawing.Size(101, 16)
        Me.Radio指定ページ.TabIndex = 1
        Me.Radio指定ページ.TabStop = True
        Me.Radio指定ページ.Tag = "11"
        Me.Radio指定ページ.Text = "指定ページ印刷"
        Me.Radio指定ページ.UseVisualStyleBackColor = True
        '
        'Radio全ページ
        '
        Me.Radio全ページ.AutoSize = True
        Me.Radio全ページ.Location = New System.Drawing.Point(15, 21)
        Me.Radio全ページ.Name = "Radio全ページ"
        Me.Radio全ページ.Size = New System.Drawing.Size(89, 16)
        Me.Radio全ページ.TabIndex = 0
        Me.Radio全ページ.TabStop = True
        Me.Radio全ページ.Tag = "10"
        Me.Radio全ページ.Text = "全ページ印刷"
        Me.Radio全ページ.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Panel報告閲覧
        '
        Me.Panel報告閲覧.BackColor = System.Drawing.Color.Gray
        Me.Panel報告閲覧.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel報告閲覧.Controls.Add(Me.ButtonＨＥＳ起動)
        Me.Panel報告閲覧.Controls.Add(Me.Label56)
        Me.Panel報告閲覧.Controls.Add(Me.Button報告閲覧全削除)
        Me.Panel報告閲覧.Controls.Add(Me.Button報告閲覧戻る)
        Me.Panel報告閲覧.Controls.Add(Me.Button報告閲覧削除)
        Me.Panel報告閲覧.Controls.Add(Me.DataGridView報告閲覧)
        Me.Panel報告閲覧.Location = New System.Drawing.Point(0, 140)
        Me.Panel報告閲覧.Name = "Panel報告閲覧"
        Me.Panel報告閲覧.Size = New System.Drawing.Size(570, 299)
        Me.Panel報告閲覧.TabIndex = 25
        Me.Panel報告閲覧.Visible = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(110, 269)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(151, 12)
        Me.Label56.TabIndex = 10
        Me.Label56.Text = "DATAの並替は、「HES」で行う"
        '
        'DataGridView報告閲覧
        '
        Me.DataGridView報告閲覧.AllowUserToAddRows = False
        Me.DataGridView報告閲覧.AllowUserToDeleteRows = False
        Me.DataGridView報告閲覧.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView報告閲覧.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.番号, Me.設計INDEX, Me.設計番号, Me.工事名称})
        Me.DataGridView報告閲覧.Location = New System.Drawing.Point(8, 9)
        Me.DataGridView報告閲覧.MultiSelect = False
        Me.DataGridView報告閲覧.Name = "DataGridView報告閲覧"
        Me.DataGridView報告閲覧.ReadOnly = True
        Me.DataGridView報告閲覧.RowHeadersVisible = False
        Me.DataGridView報告閲覧.RowTemplate.Height = 21
        Me.DataGridView報告閲覧.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView報告閲覧.Size = New System.Drawing.Size(550, 247)
        Me.DataGridView報告閲覧.TabIndex = 0
        '
        '番号
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.番号.DefaultCellStyle = DataGridViewCellStyle1
        Me.番号.HeaderText = "No"
        Me.番号.Name = "番号"
        Me.番号.ReadOnly = True
        '
        '設計INDEX
        '
        Me.設計INDEX.HeaderText = "設計INDEX"
        Me.設計INDEX.Name = "設計INDEX"
        Me.設計INDEX.ReadOnly = True
        '
        '設計番号
        '
        Me.設計番号.HeaderText = "設計番号"
        Me.設計番号.Name = "設計番号"
        Me.設計番号.ReadOnly = True
        '
        '工事名称
        '
        Me.工事名称.HeaderText = "工事名称"
        Me.工事名称.Name = "工事名称"
        Me.工事名称.ReadOnly = True
        '
        'Panel上下階枠
        '
        Me.Panel上下階枠.Controls.Add(Me.ButtonＨＥＳ起動A)
        Me.Panel上下階枠.Controls.Add(Me.Button報告閲覧用DATA確認)
        Me.Panel上下階枠.Controls.Add(Me.Button報告閲覧用DATA保存)
        Me.Panel上下階枠.Location = New System.Drawing.Point(630, 3)
        Me.Panel上下階枠.Name = "Panel上下階枠"
        Me.Panel上下階枠.Size = New System.Drawing.Size(84, 23)
        Me.Panel上下階枠.TabIndex = 53
        '
        'DBnomoto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 750)
        Me.Controls.Add(Me.Panel上下階枠)
        Me.Controls.Add(Me.Panel報告閲覧)
        Me.Controls.Add(Me.Panel印刷)
        Me.Controls.Add(Me.Panel編集)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panelベース)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DBnomoto"
        Me.Text = "建築士事務所DBⅢ"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panelベース.ResumeLayout(False)
        Me.Panel上.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.DataGrid設計, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel編集.ResumeLayout(False)
        Me.Panel印刷.ResumeLayout(False)
        Me.Panel印刷.PerformLayout()
        CType(Me.DataGrid印刷, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Panel報告閲覧.ResumeLayout(False)
        Me.Panel報告閲覧.PerformLayout()
        CType(Me.DataGridView報告閲覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel上下階枠.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
