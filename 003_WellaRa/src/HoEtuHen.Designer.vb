Partial Class HoEtuHen
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HoEtuHen))
        Me.DataGrid報告閲覧 = New System.Windows.Forms.DataGridView()
        Me.番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.受付年月日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.完了年月日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.契約者名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.建築物名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.建築物所在県 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.建築物所在地 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.業務の種類 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.工事種別 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.建築物用途 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.建築物構造 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.建築物規模 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.業務従事者 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.報酬金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.業務委託先 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.管理建築士の意見 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.備考 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button一覧表整理 = New System.Windows.Forms.Button()
        Me.Check委託注文 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button元に戻す = New System.Windows.Forms.Button()
        Me.Check報告閲覧並替 = New System.Windows.Forms.CheckBox()
        Me.Button並替上 = New System.Windows.Forms.Button()
        Me.Button並替下 = New System.Windows.Forms.Button()
        Me.Button報告閲覧削除 = New System.Windows.Forms.Button()
        Me.Button報告閲覧更新 = New System.Windows.Forms.Button()
        Me.List報告閲覧 = New System.Windows.Forms.ListBox()
        Me.Group変更欄 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button業務委託先編集 = New System.Windows.Forms.Button()
        Me.Combo業務委託先 = New System.Windows.Forms.ComboBox()
        Me.Text建築士意見 = New System.Windows.Forms.TextBox()
        Me.Text備考 = New System.Windows.Forms.TextBox()
        Me.Text報酬金額 = New System.Windows.Forms.TextBox()
        Me.Button業務従事編集 = New System.Windows.Forms.Button()
        Me.Button契約名称編集 = New System.Windows.Forms.Button()
        Me.Button業務種類編集 = New System.Windows.Forms.Button()
        Me.Combo契約者名称 = New System.Windows.Forms.ComboBox()
        Me.Combo業務従事者 = New System.Windows.Forms.ComboBox()
        Me.Combo工事種別 = New System.Windows.Forms.ComboBox()
        Me.Combo業務の種類 = New System.Windows.Forms.ComboBox()
        Me.Text建築物用途 = New System.Windows.Forms.TextBox()
        Me.Text建築物構造 = New System.Windows.Forms.TextBox()
        Me.Text建築物規模 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text建築物所在地 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text建築物所在県 = New System.Windows.Forms.TextBox()
        Me.Text建築物名称 = New System.Windows.Forms.TextBox()
        Me.Text完了年月日 = New System.Windows.Forms.TextBox()
        Me.Text受付年月日 = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.インポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.上書保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.名前を付けて保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ＤＡＴＡ起動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Panel印刷 = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.プリンター列挙List = New System.Windows.Forms.ListBox()
        Me.ComboFont = New System.Windows.Forms.ComboBox()
        Me.用紙選択List = New System.Windows.Forms.ListBox()
        Me.Button戻る = New System.Windows.Forms.Button()
        Me.Button印刷 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Radio表示プレビュー = New System.Windows.Forms.RadioButton()
        Me.Radio表示印刷 = New System.Windows.Forms.RadioButton()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Check業務概要書 = New System.Windows.Forms.CheckBox()
        Me.Check業務記録台帳 = New System.Windows.Forms.CheckBox()
        Me.Check閲覧書4面 = New System.Windows.Forms.CheckBox()
        Me.Check閲覧書2面 = New System.Windows.Forms.CheckBox()
        Me.Check報告書4面 = New System.Windows.Forms.CheckBox()
        Me.Check報告書2面 = New System.Windows.Forms.CheckBox()
        Me.Comboプリンター = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text作成年月日 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel編集欄 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Labelメッセージ = New System.Windows.Forms.Label()
        Me.Text編集欄 = New System.Windows.Forms.TextBox()
        Me.Button編集戻る = New System.Windows.Forms.Button()
        Me.Button編集保存 = New System.Windows.Forms.Button()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        CType(Me.DataGrid報告閲覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Group変更欄.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel印刷.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel編集欄.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid報告閲覧
        '
        Me.DataGrid報告閲覧.AllowUserToAddRows = False
        Me.DataGrid報告閲覧.AllowUserToDeleteRows = False
        Me.DataGrid報告閲覧.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid報告閲覧.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid報告閲覧.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.番号, Me.受付年月日, Me.完了年月日, Me.契約者名称, Me.建築物名称, Me.建築物所在県, Me.建築物所在地, Me.業務の種類, Me.工事種別, Me.建築物用途, Me.建築物構造, Me.建築物規模, Me.業務従事者, Me.報酬金額, Me.業務委託先, Me.管理建築士の意見, Me.備考})
        Me.DataGrid報告閲覧.Location = New System.Drawing.Point(12, 29)
        Me.DataGrid報告閲覧.MultiSelect = False
        Me.DataGrid報告閲覧.Name = "DataGrid報告閲覧"
        Me.DataGrid報告閲覧.ReadOnly = True
        Me.DataGrid報告閲覧.RowHeadersVisible = False
        Me.DataGrid報告閲覧.RowTemplate.Height = 21
        Me.DataGrid報告閲覧.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid報告閲覧.Size = New System.Drawing.Size(1000, 315)
        Me.DataGrid報告閲覧.TabIndex = 2
        '
        '番号
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.番号.DefaultCellStyle = DataGridViewCellStyle1
        Me.番号.HeaderText = "NO"
        Me.番号.Name = "番号"
        Me.番号.ReadOnly = True
        '
        '受付年月日
        '
        Me.受付年月日.HeaderText = "受付年月日"
        Me.受付年月日.Name = "受付年月日"
        Me.受付年月日.ReadOnly = True
        '
        '完了年月日
        '
        Me.完了年月日.HeaderText = "完了年月日"
        Me.完了年月日.Name = "完了年月日"
        Me.完了年月日.ReadOnly = True
        '
        '契約者名称
        '
        Me.契約者名称.HeaderText = "契約者名称・氏名"
        Me.契約者名称.Name = "契約者名称"
        Me.契約者名称.ReadOnly = True
        '
        '建築物名称
        '
        Me.建築物名称.HeaderText = "建築物名称"
        Me.建築物名称.Name = "建築物名称"
        Me.建築物名称.ReadOnly = True
        '
        '建築物所在県
        '
        Me.建築物所在県.HeaderText = "建築物所在県"
        Me.建築物所在県.Name = "建築物所在県"
        Me.建築物所在県.ReadOnly = True
        '
        '建築物所在地
        '
        Me.建築物所在地.HeaderText = "建築物所在地"
        Me.建築物所在地.Name = "建築物所在地"
        Me.建築物所在地.ReadOnly = True
        '
        '業務の種類
        '
        Me.業務の種類.HeaderText = "業務の種類"
        Me.業務の種類.Name = "業務の種類"
        Me.業務の種類.ReadOnly = True
        '
        '工事種別
        '
        Me.工事種別.HeaderText = "工事種別"
        Me.工事種別.Name = "工事種別"
        Me.工事種別.ReadOnly = True
        '
        '建築物用途
        '
        Me.建築物用途.HeaderText = "建築物用途"
        Me.建築物用途.Name = "建築物用途"
        Me.建築物用途.ReadOnly = True
        '
        '建築物構造
        '
        Me.建築物構造.HeaderText = "建築物構造"
        Me.建築物構造.Name = "建築物構造"
        Me.建築物構造.ReadOnly = True
        '
        '建築物規模
        '
        Me.建築物規模.HeaderText = "建築物規模"
        Me.建築物規模.Name = "建築物規模"
        Me.建築物規模.ReadOnly = True
        '
        '業務従事者
        '
        Me.業務従事者.HeaderText = "業務従事者"
        Me.業務従事者.Name = "業務従事者"
        Me.業務従事者.ReadOnly = True
        '
        '報酬金額
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.報酬金額.DefaultCellStyle = DataGridViewCellStyle2
        Me.報酬金額.HeaderText = "報酬金額"
        Me.報酬金額.Name = "報酬金額"
        Me.報酬金額.ReadOnly = True
        '
        '業務委託先
        '
        Me.業務委託先.HeaderText = "業務委託先"
        Me.業務委託先.Name = "業務委託先"
        Me.業務委託先.ReadOnly = True
        '
        '管理建築士の意見
        '
        Me.管理建築士の意見.HeaderText = "管理建築士の意見"
        Me.管理建築士の意見.Name = "管理建築士の意見"
        Me.管理建築士の意見.ReadOnly = True
        '
        '備考
        '
        Me.備考.HeaderText = "備　考"
        Me.備考.Name = "備考"
        Me.備考.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button一覧表整理)
        Me.GroupBox1.Controls.Add(Me.Check委託注文)
        Me.GroupBox1.Controls.Add(Me.Button並替下)
        Me.GroupBox1.Controls.Add(Me.Button並替上)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Button報告閲覧削除)
        Me.GroupBox1.Controls.Add(Me.Button報告閲覧更新)
        Me.GroupBox1.Controls.Add(Me.List報告閲覧)
        Me.GroupBox1.Controls.Add(Me.Group変更欄)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 345)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1004, 210)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        '
        'Button一覧表整理
        '
        Me.Button一覧表整理.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button一覧表整理.Location = New System.Drawing.Point(904, 182)
        Me.Button一覧表整理.Name = "Button一覧表整理"
        Me.Button一覧表整理.Size = New System.Drawing.Size(86, 25)
        Me.Button一覧表整理.TabIndex = 12
        Me.Button一覧表整理.Text = "番号(No)整理"
        Me.Button一覧表整理.UseVisualStyleBackColor = True
        Me.Button一覧表整理.Visible = False
        '
        'Check委託注文
        '
        Me.Check委託注文.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check委託注文.Location = New System.Drawing.Point(848, 179)
        Me.Check委託注文.Name = "Check委託注文"
        Me.Check委託注文.Size = New System.Drawing.Size(50, 42)
        Me.Check委託注文.TabIndex = 11
        Me.Check委託注文.Text = "委託者"
        Me.Check委託注文.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Check委託注文, "委託者・注文者の切替")
        Me.Check委託注文.UseVisualStyleBackColor = True
        Me.Check委託注文.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button元に戻す)
        Me.GroupBox3.Controls.Add(Me.Check報告閲覧並替)
        Me.GroupBox3.Location = New System.Drawing.Point(882, 111)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(102, 60)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        '
        'Button元に戻す
        '
        Me.Button元に戻す.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button元に戻す.Location = New System.Drawing.Point(8, 30)
        Me.Button元に戻す.Name = "Button元に戻す"
        Me.Button元に戻す.Size = New System.Drawing.Size(86, 25)
        Me.Button元に戻す.TabIndex = 11
        Me.Button元に戻す.Text = "元に戻す"
        Me.ToolTip1.SetToolTip(Me.Button元に戻す, "並び替えた内容を元に戻します")
        Me.Button元に戻す.UseVisualStyleBackColor = True
        '
        'Check報告閲覧並替
        '
        Me.Check報告閲覧並替.AutoSize = True
        Me.Check報告閲覧並替.Location = New System.Drawing.Point(9, 11)
        Me.Check報告閲覧並替.Name = "Check報告閲覧並替"
        Me.Check報告閲覧並替.Size = New System.Drawing.Size(56, 16)
        Me.Check報告閲覧並替.TabIndex = 10
        Me.Check報告閲覧並替.Text = "並　替"
        Me.ToolTip1.SetToolTip(Me.Check報告閲覧並替, "上記一覧表を並替える")
        Me.Check報告閲覧並替.UseVisualStyleBackColor = True
        '
        'Button並替上
        '
        Me.Button並替上.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button並替上.Location = New System.Drawing.Point(911, 172)
        Me.Button並替上.Name = "Button並替上"
        Me.Button並替上.Size = New System.Drawing.Size(36, 25)
        Me.Button並替上.TabIndex = 1
        Me.Button並替上.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.Button並替上, "選択行を上に移動")
        Me.Button並替上.UseVisualStyleBackColor = True
        Me.Button並替上.Visible = False
        '
        'Button並替下
        '
        Me.Button並替下.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button並替下.Location = New System.Drawing.Point(954, 173)
        Me.Button並替下.Name = "Button並替下"
        Me.Button並替下.Size = New System.Drawing.Size(36, 25)
        Me.Button並替下.TabIndex = 9
        Me.Button並替下.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.Button並替下, "選択行を下に移動")
        Me.Button並替下.UseVisualStyleBackColor = True
        Me.Button並替下.Visible = False
        '
        'Button報告閲覧削除
        '
        Me.Button報告閲覧削除.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button報告閲覧削除.Location = New System.Drawing.Point(890, 48)
        Me.Button報告閲覧削除.Name = "Button報告閲覧削除"
        Me.Button報告閲覧削除.Size = New System.Drawing.Size(86, 25)
        Me.Button報告閲覧削除.TabIndex = 3
        Me.Button報告閲覧削除.Text = "１行削除"
        Me.ToolTip1.SetToolTip(Me.Button報告閲覧削除, "選択行を削除する")
        Me.Button報告閲覧削除.UseVisualStyleBackColor = True
        '
        'Button報告閲覧更新
        '
        Me.Button報告閲覧更新.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button報告閲覧更新.Location = New System.Drawing.Point(890, 18)
        Me.Button報告閲覧更新.Name = "Button報告閲覧更新"
        Me.Button報告閲覧更新.Size = New System.Drawing.Size(86, 25)
        Me.Button報告閲覧更新.TabIndex = 2
        Me.Button報告閲覧更新.Text = "更　新"
        Me.ToolTip1.SetToolTip(Me.Button報告閲覧更新, "左記枠内容で選択行を更新する")
        Me.Button報告閲覧更新.UseVisualStyleBackColor = True
        '
        'List報告閲覧
        '
        Me.List報告閲覧.FormattingEnabled = True
        Me.List報告閲覧.ItemHeight = 12
        Me.List報告閲覧.Location = New System.Drawing.Point(859, 18)
        Me.List報告閲覧.Name = "List報告閲覧"
        Me.List報告閲覧.Size = New System.Drawing.Size(77, 40)
        Me.List報告閲覧.TabIndex = 5
        Me.List報告閲覧.Visible = False
        '
        'Group変更欄
        '
        Me.Group変更欄.Controls.Add(Me.Label18)
        Me.Group変更欄.Controls.Add(Me.Label17)
        Me.Group変更欄.Controls.Add(Me.Label16)
        Me.Group変更欄.Controls.Add(Me.Label15)
        Me.Group変更欄.Controls.Add(Me.Button業務委託先編集)
        Me.Group変更欄.Controls.Add(Me.Combo業務委託先)
        Me.Group変更欄.Controls.Add(Me.Text建築士意見)
        Me.Group変更欄.Controls.Add(Me.Text備考)
        Me.Group変更欄.Controls.Add(Me.Text報酬金額)
        Me.Group変更欄.Controls.Add(Me.Button業務従事編集)
        Me.Group変更欄.Controls.Add(Me.Button契約名称編集)
        Me.Group変更欄.Controls.Add(Me.Button業務種類編集)
        Me.Group変更欄.Controls.Add(Me.Combo契約者名称)
        Me.Group変更欄.Controls.Add(Me.Combo業務従事者)
        Me.Group変更欄.Controls.Add(Me.Combo工事種別)
        Me.Group変更欄.Controls.Add(Me.Combo業務の種類)
        Me.Group変更欄.Controls.Add(Me.Text建築物用途)
        Me.Group変更欄.Controls.Add(Me.Text建築物構造)
        Me.Group変更欄.Controls.Add(Me.Text建築物規模)
        Me.Group変更欄.Controls.Add(Me.Label12)
        Me.Group変更欄.Controls.Add(Me.Label11)
        Me.Group変更欄.Controls.Add(Me.Label10)
        Me.Group変更欄.Controls.Add(Me.Label9)
        Me.Group変更欄.Controls.Add(Me.Label8)
        Me.Group変更欄.Controls.Add(Me.Label7)
        Me.Group変更欄.Controls.Add(Me.Label6)
        Me.Group変更欄.Controls.Add(Me.Text建築物所在地)
        Me.Group変更欄.Controls.Add(Me.Label5)
        Me.Group変更欄.Controls.Add(Me.Label4)
        Me.Group変更欄.Controls.Add(Me.Label3)
        Me.Group変更欄.Controls.Add(Me.Label2)
        Me.Group変更欄.Controls.Add(Me.Label1)
        Me.Group変更欄.Controls.Add(Me.Text建築物所在県)
        Me.Group変更欄.Controls.Add(Me.Text建築物名称)
        Me.Group変更欄.Controls.Add(Me.Text完了年月日)
        Me.Group変更欄.Controls.Add(Me.Text受付年月日)
        Me.Group変更欄.Location = New System.Drawing.Point(6, 8)
        Me.Group変更欄.Name = "Group変更欄"
        Me.Group変更欄.Size = New System.Drawing.Size(847, 196)
        Me.Group変更欄.TabIndex = 0
        Me.Group変更欄.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(435, 174)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "備　考"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(435, 151)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "業務委託先"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 174)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "管理建築意見"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 151)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "報酬金額"
        '
        'Button業務委託先編集
        '
        Me.Button業務委託先編集.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業務委託先編集.Location = New System.Drawing.Point(796, 148)
        Me.Button業務委託先編集.Name = "Button業務委託先編集"
        Me.Button業務委託先編集.Size = New System.Drawing.Size(40, 20)
        Me.Button業務委託先編集.TabIndex = 34
        Me.Button業務委託先編集.Tag = "4"
        Me.Button業務委託先編集.Text = "編集"
        Me.Button業務委託先編集.UseVisualStyleBackColor = True
        '
        'Combo業務委託先
        '
        Me.Combo業務委託先.BackColor = System.Drawing.SystemColors.Window
        Me.Combo業務委託先.FormattingEnabled = True
        Me.Combo業務委託先.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Combo業務委託先.Location = New System.Drawing.Point(506, 148)
        Me.Combo業務委託先.Name = "Combo業務委託先"
        Me.Combo業務委託先.Size = New System.Drawing.Size(284, 20)
        Me.Combo業務委託先.TabIndex = 33
        '
        'Text建築士意見
        '
        Me.Text建築士意見.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text建築士意見.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築士意見.Location = New System.Drawing.Point(88, 171)
        Me.Text建築士意見.Name = "Text建築士意見"
        Me.Text建築士意見.Size = New System.Drawing.Size(330, 19)
        Me.Text建築士意見.TabIndex = 32
        '
        'Text備考
        '
        Me.Text備考.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text備考.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text備考.Location = New System.Drawing.Point(506, 171)
        Me.Text備考.Name = "Text備考"
        Me.Text備考.Size = New System.Drawing.Size(330, 19)
        Me.Text備考.TabIndex = 31
        '
        'Text報酬金額
        '
        Me.Text報酬金額.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text報酬金額.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text報酬金額.Location = New System.Drawing.Point(88, 148)
        Me.Text報酬金額.Name = "Text報酬金額"
        Me.Text報酬金額.Size = New System.Drawing.Size(330, 19)
        Me.Text報酬金額.TabIndex = 30
        '
        'Button業務従事編集
        '
        Me.Button業務従事編集.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業務従事編集.Location = New System.Drawing.Point(796, 125)
        Me.Button業務従事編集.Name = "Button業務従事編集"
        Me.Button業務従事編集.Size = New System.Drawing.Size(40, 20)
        Me.Button業務従事編集.TabIndex = 29
        Me.Button業務従事編集.Tag = "3"
        Me.Button業務従事編集.Text = "編集"
        Me.Button業務従事編集.UseVisualStyleBackColor = True
        '
        'Button契約名称編集
        '
        Me.Button契約名称編集.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button契約名称編集.Location = New System.Drawing.Point(378, 59)
        Me.Button契約名称編集.Name = "Button契約名称編集"
        Me.Button契約名称編集.Size = New System.Drawing.Size(40, 20)
        Me.Button契約名称編集.TabIndex = 28
        Me.Button契約名称編集.Tag = "1"
        Me.Button契約名称編集.Text = "編集"
        Me.Button契約名称編集.UseVisualStyleBackColor = True
        '
        'Button業務種類編集
        '
        Me.Button業務種類編集.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業務種類編集.Location = New System.Drawing.Point(796, 14)
        Me.Button業務種類編集.Name = "Button業務種類編集"
        Me.Button業務種類編集.Size = New System.Drawing.Size(40, 20)
        Me.Button業務種類編集.TabIndex = 27
        Me.Button業務種類編集.Tag = "2"
        Me.Button業務種類編集.Text = "編集"
        Me.Button業務種類編集.UseVisualStyleBackColor = True
        '
        'Combo契約者名称
        '
        Me.Combo契約者名称.BackColor = System.Drawing.SystemColors.Window
        Me.Combo契約者名称.FormattingEnabled = True
        Me.Combo契約者名称.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Combo契約者名称.Location = New System.Drawing.Point(88, 59)
        Me.Combo契約者名称.Name = "Combo契約者名称"
        Me.Combo契約者名称.Size = New System.Drawing.Size(284, 20)
        Me.Combo契約者名称.TabIndex = 26
        '
        'Combo業務従事者
        '
        Me.Combo業務従事者.BackColor = System.Drawing.SystemColors.Window
        Me.Combo業務従事者.FormattingEnabled = True
        Me.Combo業務従事者.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Combo業務従事者.Location = New System.Drawing.Point(506, 125)
        Me.Combo業務従事者.Name = "Combo業務従事者"
        Me.Combo業務従事者.Size = New System.Drawing.Size(284, 20)
        Me.Combo業務従事者.TabIndex = 25
        '
        'Combo工事種別
        '
        Me.Combo工事種別.FormattingEnabled = True
        Me.Combo工事種別.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Combo工事種別.Location = New System.Drawing.Point(506, 36)
        Me.Combo工事種別.Name = "Combo工事種別"
        Me.Combo工事種別.Size = New System.Drawing.Size(330, 20)
        Me.Combo工事種別.TabIndex = 24
        '
        'Combo業務の種類
        '
        Me.Combo業務の種類.BackColor = System.Drawing.SystemColors.Window
        Me.Combo業務の種類.FormattingEnabled = True
        Me.Combo業務の種類.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Combo業務の種類.Location = New System.Drawing.Point(506, 14)
        Me.Combo業務の種類.Name = "Combo業務の種類"
        Me.Combo業務の種類.Size = New System.Drawing.Size(284, 20)
        Me.Combo業務の種類.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.Combo業務の種類, "２つの言葉をスペースで区切ると、２行になる")
        '
        'Text建築物用途
        '
        Me.Text建築物用途.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text建築物用途.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築物用途.Location = New System.Drawing.Point(506, 59)
        Me.Text建築物用途.Name = "Text建築物用途"
        Me.Text建築物用途.Size = New System.Drawing.Size(330, 19)
        Me.Text建築物用途.TabIndex = 20
        '
        'Text建築物構造
        '
        Me.Text建築物構造.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text建築物構造.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築物構造.Location = New System.Drawing.Point(506, 81)
        Me.Text建築物構造.Name = "Text建築物構造"
        Me.Text建築物構造.Size = New System.Drawing.Size(330, 19)
        Me.Text建築物構造.TabIndex = 19
        '
        'Text建築物規模
        '
        Me.Text建築物規模.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text建築物規模.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text建築物規模.Location = New System.Drawing.Point(506, 103)
        Me.Text建築物規模.Name = "Text建築物規模"
        Me.Text建築物規模.Size = New System.Drawing.Size(330, 19)
        Me.Text建築物規模.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(435, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "業務従事者"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(435, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "建築物規模"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(435, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "建築物構造"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(435, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "建築物用途"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(435, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "工事種別"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(435, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "業務の種類"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "建築物所在地"
        '
        'Text建築物所在地
        '
        Me.Text建築物所在地.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text建築物所在地.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築物所在地.Location = New System.Drawing.Point(88, 125)
        Me.Text建築物所在地.Name = "Text建築物所在地"
        Me.Text建築物所在地.Size = New System.Drawing.Size(330, 19)
        Me.Text建築物所在地.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "建築物所在県"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "建築物名称"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "契約者名称"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "完了年月日"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "受付年月日"
        '
        'Text建築物所在県
        '
        Me.Text建築物所在県.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text建築物所在県.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築物所在県.Location = New System.Drawing.Point(88, 103)
        Me.Text建築物所在県.Name = "Text建築物所在県"
        Me.Text建築物所在県.Size = New System.Drawing.Size(330, 19)
        Me.Text建築物所在県.TabIndex = 4
        '
        'Text建築物名称
        '
        Me.Text建築物名称.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text建築物名称.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築物名称.Location = New System.Drawing.Point(88, 81)
        Me.Text建築物名称.Name = "Text建築物名称"
        Me.Text建築物名称.Size = New System.Drawing.Size(330, 19)
        Me.Text建築物名称.TabIndex = 3
        '
        'Text完了年月日
        '
        Me.Text完了年月日.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text完了年月日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text完了年月日.Location = New System.Drawing.Point(88, 37)
        Me.Text完了年月日.Name = "Text完了年月日"
        Me.Text完了年月日.Size = New System.Drawing.Size(330, 19)
        Me.Text完了年月日.TabIndex = 1
        '
        'Text受付年月日
        '
        Me.Text受付年月日.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text受付年月日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text受付年月日.Location = New System.Drawing.Point(88, 15)
        Me.Text受付年月日.Name = "Text受付年月日"
        Me.Text受付年月日.Size = New System.Drawing.Size(330, 19)
        Me.Text受付年月日.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.印刷ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 26)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規ToolStripMenuItem, Me.開くToolStripMenuItem, Me.ToolStripSeparator4, Me.インポートToolStripMenuItem, Me.ToolStripSeparator1, Me.上書保存ToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.ToolStripSeparator3, Me.ＤＡＴＡ起動ToolStripMenuItem, Me.ToolStripSeparator2, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(68, 22)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '新規ToolStripMenuItem
        '
        Me.新規ToolStripMenuItem.Name = "新規ToolStripMenuItem"
        Me.新規ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.新規ToolStripMenuItem.Text = "新　規"
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.開くToolStripMenuItem.Text = "開　く"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(169, 6)
        '
        'インポートToolStripMenuItem
        '
        Me.インポートToolStripMenuItem.Name = "インポートToolStripMenuItem"
        Me.インポートToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.インポートToolStripMenuItem.Text = "インポート"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        '上書保存ToolStripMenuItem
        '
        Me.上書保存ToolStripMenuItem.Name = "上書保存ToolStripMenuItem"
        Me.上書保存ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.上書保存ToolStripMenuItem.Text = "上書保存"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(169, 6)
        '
        'ＤＡＴＡ起動ToolStripMenuItem
        '
        Me.ＤＡＴＡ起動ToolStripMenuItem.Name = "ＤＡＴＡ起動ToolStripMenuItem"
        Me.ＤＡＴＡ起動ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ＤＡＴＡ起動ToolStripMenuItem.Text = "「ＤＡＴＡ」起動"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(44, 22)
        Me.印刷ToolStripMenuItem.Text = "印刷"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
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
        'Panel印刷
        '
        Me.Panel印刷.BackColor = System.Drawing.Color.Gray
        Me.Panel印刷.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel印刷.Controls.Add(Me.Label55)
        Me.Panel印刷.Controls.Add(Me.プリンター列挙List)
        Me.Panel印刷.Controls.Add(Me.ComboFont)
        Me.Panel印刷.Controls.Add(Me.用紙選択List)
        Me.Panel印刷.Controls.Add(Me.Button戻る)
        Me.Panel印刷.Controls.Add(Me.Button印刷)
        Me.Panel印刷.Controls.Add(Me.GroupBox12)
        Me.Panel印刷.Controls.Add(Me.Label82)
        Me.Panel印刷.Controls.Add(Me.GroupBox11)
        Me.Panel印刷.Controls.Add(Me.Comboプリンター)
        Me.Panel印刷.Location = New System.Drawing.Point(520, 6)
        Me.Panel印刷.Name = "Panel印刷"
        Me.Panel印刷.Size = New System.Drawing.Size(378, 277)
        Me.Panel印刷.TabIndex = 53
        Me.Panel印刷.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(27, 171)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(62, 12)
        Me.Label55.TabIndex = 36
        Me.Label55.Text = "印刷フォント"
        '
        'プリンター列挙List
        '
        Me.プリンター列挙List.FormattingEnabled = True
        Me.プリンター列挙List.ItemHeight = 12
        Me.プリンター列挙List.Location = New System.Drawing.Point(138, 254)
        Me.プリンター列挙List.Name = "プリンター列挙List"
        Me.プリンター列挙List.Size = New System.Drawing.Size(105, 16)
        Me.プリンター列挙List.TabIndex = 25
        Me.プリンター列挙List.Visible = False
        '
        'ComboFont
        '
        Me.ComboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFont.FormattingEnabled = True
        Me.ComboFont.Location = New System.Drawing.Point(138, 168)
        Me.ComboFont.Name = "ComboFont"
        Me.ComboFont.Size = New System.Drawing.Size(226, 20)
        Me.ComboFont.Sorted = True
        Me.ComboFont.TabIndex = 35
        '
        '用紙選択List
        '
        Me.用紙選択List.FormattingEnabled = True
        Me.用紙選択List.ItemHeight = 12
        Me.用紙選択List.Location = New System.Drawing.Point(256, 254)
        Me.用紙選択List.Name = "用紙選択List"
        Me.用紙選択List.Size = New System.Drawing.Size(98, 16)
        Me.用紙選択List.TabIndex = 33
        Me.用紙選択List.Visible = False
        '
        'Button戻る
        '
        Me.Button戻る.Location = New System.Drawing.Point(256, 206)
        Me.Button戻る.Name = "Button戻る"
        Me.Button戻る.Size = New System.Drawing.Size(110, 49)
        Me.Button戻る.TabIndex = 32
        Me.Button戻る.Text = "戻　る"
        Me.Button戻る.UseVisualStyleBackColor = True
        '
        'Button印刷
        '
        Me.Button印刷.Location = New System.Drawing.Point(138, 206)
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
        Me.GroupBox12.Location = New System.Drawing.Point(8, 194)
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
        Me.Label82.Location = New System.Drawing.Point(27, 149)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(72, 12)
        Me.Label82.TabIndex = 28
        Me.Label82.Text = "使用プリンター"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Check業務概要書)
        Me.GroupBox11.Controls.Add(Me.Check業務記録台帳)
        Me.GroupBox11.Controls.Add(Me.Check閲覧書4面)
        Me.GroupBox11.Controls.Add(Me.Check閲覧書2面)
        Me.GroupBox11.Controls.Add(Me.Check報告書4面)
        Me.GroupBox11.Controls.Add(Me.Check報告書2面)
        Me.GroupBox11.ForeColor = System.Drawing.Color.White
        Me.GroupBox11.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(358, 133)
        Me.GroupBox11.TabIndex = 27
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "印刷の選択"
        '
        'Check業務概要書
        '
        Me.Check業務概要書.AutoSize = True
        Me.Check業務概要書.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check業務概要書.Location = New System.Drawing.Point(21, 108)
        Me.Check業務概要書.Name = "Check業務概要書"
        Me.Check業務概要書.Size = New System.Drawing.Size(276, 16)
        Me.Check業務概要書.TabIndex = 13
        Me.Check業務概要書.Text = "２０条関係　業務概要書（事務所登録更新時）"
        Me.Check業務概要書.UseVisualStyleBackColor = True
        '
        'Check業務記録台帳
        '
        Me.Check業務記録台帳.AutoSize = True
        Me.Check業務記録台帳.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check業務記録台帳.Location = New System.Drawing.Point(21, 90)
        Me.Check業務記録台帳.Name = "Check業務記録台帳"
        Me.Check業務記録台帳.Size = New System.Drawing.Size(168, 16)
        Me.Check業務記録台帳.TabIndex = 12
        Me.Check業務記録台帳.Text = "２１条関係　業務記録台帳"
        Me.Check業務記録台帳.UseVisualStyleBackColor = True
        '
        'Check閲覧書4面
        '
        Me.Check閲覧書4面.AutoSize = True
        Me.Check閲覧書4面.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check閲覧書4面.Location = New System.Drawing.Point(21, 72)
        Me.Check閲覧書4面.Name = "Check閲覧書4面"
        Me.Check閲覧書4面.Size = New System.Drawing.Size(240, 16)
        Me.Check閲覧書4面.TabIndex = 11
        Me.Check閲覧書4面.Text = "２４条の６閲覧　四面　所属建築士実績"
        Me.Check閲覧書4面.UseVisualStyleBackColor = True
        '
        'Check閲覧書2面
        '
        Me.Check閲覧書2面.AutoSize = True
        Me.Check閲覧書2面.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check閲覧書2面.Location = New System.Drawing.Point(21, 54)
        Me.Check閲覧書2面.Name = "Check閲覧書2面"
        Me.Check閲覧書2面.Size = New System.Drawing.Size(216, 16)
        Me.Check閲覧書2面.TabIndex = 10
        Me.Check閲覧書2面.Text = "２４条の６閲覧　二面　事務所実績"
        Me.Check閲覧書2面.UseVisualStyleBackColor = True
        '
        'Check報告書4面
        '
        Me.Check報告書4面.AutoSize = True
        Me.Check報告書4面.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check報告書4面.Location = New System.Drawing.Point(21, 36)
        Me.Check報告書4面.Name = "Check報告書4面"
        Me.Check報告書4面.Size = New System.Drawing.Size(240, 16)
        Me.Check報告書4面.TabIndex = 9
        Me.Check報告書4面.Text = "２３条の６報告書四面　所属建築士実績"
        Me.Check報告書4面.UseVisualStyleBackColor = True
        '
        'Check報告書2面
        '
        Me.Check報告書2面.AutoSize = True
        Me.Check報告書2面.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check報告書2面.Location = New System.Drawing.Point(21, 18)
        Me.Check報告書2面.Name = "Check報告書2面"
        Me.Check報告書2面.Size = New System.Drawing.Size(216, 16)
        Me.Check報告書2面.TabIndex = 8
        Me.Check報告書2面.Text = "２３条の６報告書二面　事務所実績"
        Me.Check報告書2面.UseVisualStyleBackColor = True
        '
        'Comboプリンター
        '
        Me.Comboプリンター.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboプリンター.FormattingEnabled = True
        Me.Comboプリンター.Location = New System.Drawing.Point(138, 146)
        Me.Comboプリンター.Name = "Comboプリンター"
        Me.Comboプリンター.Size = New System.Drawing.Size(226, 20)
        Me.Comboプリンター.Sorted = True
        Me.Comboプリンター.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(670, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 12)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "書類作成年月日"
        '
        'Text作成年月日
        '
        Me.Text作成年月日.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text作成年月日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text作成年月日.Location = New System.Drawing.Point(765, 6)
        Me.Text作成年月日.Name = "Text作成年月日"
        Me.Text作成年月日.Size = New System.Drawing.Size(167, 19)
        Me.Text作成年月日.TabIndex = 3
        '
        'Panel編集欄
        '
        Me.Panel編集欄.BackColor = System.Drawing.Color.Gray
        Me.Panel編集欄.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel編集欄.Controls.Add(Me.Label14)
        Me.Panel編集欄.Controls.Add(Me.Labelメッセージ)
        Me.Panel編集欄.Controls.Add(Me.Text編集欄)
        Me.Panel編集欄.Controls.Add(Me.Button編集戻る)
        Me.Panel編集欄.Controls.Add(Me.Button編集保存)
        Me.Panel編集欄.Location = New System.Drawing.Point(136, 6)
        Me.Panel編集欄.Name = "Panel編集欄"
        Me.Panel編集欄.Size = New System.Drawing.Size(378, 241)
        Me.Panel編集欄.TabIndex = 56
        Me.Panel編集欄.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(350, 18)
        Me.Label14.TabIndex = 32
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelメッセージ
        '
        Me.Labelメッセージ.BackColor = System.Drawing.Color.White
        Me.Labelメッセージ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labelメッセージ.Location = New System.Drawing.Point(12, 186)
        Me.Labelメッセージ.Name = "Labelメッセージ"
        Me.Labelメッセージ.Size = New System.Drawing.Size(350, 18)
        Me.Labelメッセージ.TabIndex = 31
        Me.Labelメッセージ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text編集欄
        '
        Me.Text編集欄.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text編集欄.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text編集欄.Location = New System.Drawing.Point(12, 29)
        Me.Text編集欄.Multiline = True
        Me.Text編集欄.Name = "Text編集欄"
        Me.Text編集欄.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text編集欄.Size = New System.Drawing.Size(350, 151)
        Me.Text編集欄.TabIndex = 30
        '
        'Button編集戻る
        '
        Me.Button編集戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button編集戻る.Location = New System.Drawing.Point(209, 208)
        Me.Button編集戻る.Name = "Button編集戻る"
        Me.Button編集戻る.Size = New System.Drawing.Size(80, 25)
        Me.Button編集戻る.TabIndex = 29
        Me.Button編集戻る.Text = "戻　る"
        Me.Button編集戻る.UseVisualStyleBackColor = True
        '
        'Button編集保存
        '
        Me.Button編集保存.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button編集保存.Location = New System.Drawing.Point(78, 208)
        Me.Button編集保存.Name = "Button編集保存"
        Me.Button編集保存.Size = New System.Drawing.Size(80, 25)
        Me.Button編集保存.TabIndex = 28
        Me.Button編集保存.Text = "保　存"
        Me.Button編集保存.UseVisualStyleBackColor = True
        '
        'HoEtuHen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 562)
        Me.Controls.Add(Me.Panel印刷)
        Me.Controls.Add(Me.Panel編集欄)
        Me.Controls.Add(Me.Text作成年月日)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGrid報告閲覧)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "HoEtuHen"
        Me.Text = "建築士法第２３条の６報告書・第２４条の６閲覧書／二面・四面作成"
        CType(Me.DataGrid報告閲覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Group変更欄.ResumeLayout(False)
        Me.Group変更欄.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel印刷.ResumeLayout(False)
        Me.Panel印刷.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Panel編集欄.ResumeLayout(False)
        Me.Panel編集欄.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGrid報告閲覧 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Group変更欄 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text建築物所在地 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Text建築物所在県 As System.Windows.Forms.TextBox
    Friend WithEvents Text建築物名称 As System.Windows.Forms.TextBox
    Friend WithEvents Text完了年月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text受付年月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text建築物規模 As System.Windows.Forms.TextBox
    Friend WithEvents Text建築物構造 As System.Windows.Forms.TextBox
    Friend WithEvents Text建築物用途 As System.Windows.Forms.TextBox
    Friend WithEvents Combo工事種別 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo業務の種類 As System.Windows.Forms.ComboBox
    Friend WithEvents Button報告閲覧更新 As System.Windows.Forms.Button
    Friend WithEvents List報告閲覧 As System.Windows.Forms.ListBox
    Friend WithEvents Button報告閲覧削除 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上書保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前を付けて保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Combo業務従事者 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo契約者名称 As System.Windows.Forms.ComboBox
    Friend WithEvents 印刷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Button業務種類編集 As System.Windows.Forms.Button
    Friend WithEvents Button業務委託先編集 As System.Windows.Forms.Button
    Friend WithEvents Button業務従事編集 As System.Windows.Forms.Button
    Friend WithEvents Button契約名称編集 As System.Windows.Forms.Button
    Friend WithEvents Button並替上 As System.Windows.Forms.Button
    Friend WithEvents Button並替下 As System.Windows.Forms.Button
    Friend WithEvents Check報告閲覧並替 As System.Windows.Forms.CheckBox
    Friend WithEvents Combo業務委託先 As System.Windows.Forms.ComboBox
    Friend WithEvents Text建築士意見 As System.Windows.Forms.TextBox
    Friend WithEvents Text備考 As System.Windows.Forms.TextBox
    Friend WithEvents Text報酬金額 As System.Windows.Forms.TextBox
    Friend WithEvents Panel印刷 As System.Windows.Forms.Panel
    Friend WithEvents Button戻る As System.Windows.Forms.Button
    Friend WithEvents Button印刷 As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio表示プレビュー As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示印刷 As System.Windows.Forms.RadioButton
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Check業務概要書 As System.Windows.Forms.CheckBox
    Friend WithEvents Check業務記録台帳 As System.Windows.Forms.CheckBox
    Friend WithEvents Check閲覧書4面 As System.Windows.Forms.CheckBox
    Friend WithEvents Check閲覧書2面 As System.Windows.Forms.CheckBox
    Friend WithEvents Check報告書4面 As System.Windows.Forms.CheckBox
    Friend WithEvents Check報告書2面 As System.Windows.Forms.CheckBox
    Friend WithEvents Comboプリンター As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text作成年月日 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel編集欄 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Labelメッセージ As System.Windows.Forms.Label
    Friend WithEvents Text編集欄 As System.Windows.Forms.TextBox
    Friend WithEvents Button編集戻る As System.Windows.Forms.Button
    Friend WithEvents Button編集保存 As System.Windows.Forms.Button
    Friend WithEvents 新規ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents インポートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ＤＡＴＡ起動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 受付年月日 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 完了年月日 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 契約者名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 建築物名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 建築物所在県 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 建築物所在地 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務の種類 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 工事種別 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 建築物用途 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 建築物構造 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 建築物規模 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務従事者 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 報酬金額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務委託先 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 管理建築士の意見 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 備考 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboFont As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents プリンター列挙List As System.Windows.Forms.ListBox
    Friend WithEvents 用紙選択List As System.Windows.Forms.ListBox
    Friend WithEvents Button一覧表整理 As System.Windows.Forms.Button
    Friend WithEvents Check委託注文 As System.Windows.Forms.CheckBox
    Friend WithEvents Button元に戻す As System.Windows.Forms.Button
End Class
