<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DBkensaku
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DBkensaku))
        Me.DataGrid検索 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button初期フォーム = New System.Windows.Forms.Button()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.Button表示 = New System.Windows.Forms.Button()
        Me.Button解除 = New System.Windows.Forms.Button()
        Me.Button印刷 = New System.Windows.Forms.Button()
        Me.Button検索 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label検索数 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Radio降順 = New System.Windows.Forms.RadioButton()
        Me.Radio昇順 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text受付年月日２ = New System.Windows.Forms.TextBox()
        Me.Text受付年月日１ = New System.Windows.Forms.TextBox()
        Me.Text施工業者 = New System.Windows.Forms.TextBox()
        Me.Text元請業者 = New System.Windows.Forms.TextBox()
        Me.Text主要構造 = New System.Windows.Forms.TextBox()
        Me.Text主要用途 = New System.Windows.Forms.TextBox()
        Me.Text建築主名 = New System.Windows.Forms.TextBox()
        Me.Text建築場所 = New System.Windows.Forms.TextBox()
        Me.Text工事名称 = New System.Windows.Forms.TextBox()
        Me.Check受付年月日 = New System.Windows.Forms.CheckBox()
        Me.Check施工業者 = New System.Windows.Forms.CheckBox()
        Me.Check元請業者 = New System.Windows.Forms.CheckBox()
        Me.Check主要構造 = New System.Windows.Forms.CheckBox()
        Me.Check主要用途 = New System.Windows.Forms.CheckBox()
        Me.Check建築主名 = New System.Windows.Forms.CheckBox()
        Me.Check建築場所 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Text設計番号 = New System.Windows.Forms.TextBox()
        Me.Radio設計番号２ = New System.Windows.Forms.RadioButton()
        Me.Radio設計番号１ = New System.Windows.Forms.RadioButton()
        Me.Check設計番号 = New System.Windows.Forms.CheckBox()
        Me.Check工事名称 = New System.Windows.Forms.CheckBox()
        Me.Panel印刷 = New System.Windows.Forms.Panel()
        Me.プリンター列挙List = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboFont = New System.Windows.Forms.ComboBox()
        Me.用紙選択List = New System.Windows.Forms.ListBox()
        Me.Button戻る = New System.Windows.Forms.Button()
        Me.Button印刷印刷 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Radio表示プレビュー = New System.Windows.Forms.RadioButton()
        Me.Radio表示印刷 = New System.Windows.Forms.RadioButton()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Comboプリンター = New System.Windows.Forms.ComboBox()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGrid検索, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel印刷.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid検索
        '
        Me.DataGrid検索.AllowUserToAddRows = False
        Me.DataGrid検索.AllowUserToDeleteRows = False
        Me.DataGrid検索.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid検索.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid検索.Location = New System.Drawing.Point(12, 12)
        Me.DataGrid検索.MultiSelect = False
        Me.DataGrid検索.Name = "DataGrid検索"
        Me.DataGrid検索.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid検索.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid検索.RowHeadersVisible = False
        Me.DataGrid検索.RowTemplate.Height = 21
        Me.DataGrid検索.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid検索.Size = New System.Drawing.Size(690, 209)
        Me.DataGrid検索.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button初期フォーム)
        Me.GroupBox1.Controls.Add(Me.Button終了)
        Me.GroupBox1.Controls.Add(Me.Button表示)
        Me.GroupBox1.Controls.Add(Me.Button解除)
        Me.GroupBox1.Controls.Add(Me.Button印刷)
        Me.GroupBox1.Controls.Add(Me.Button検索)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 227)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(690, 225)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Button初期フォーム
        '
        Me.Button初期フォーム.BackColor = System.Drawing.SystemColors.Control
        Me.Button初期フォーム.Location = New System.Drawing.Point(594, 93)
        Me.Button初期フォーム.Name = "Button初期フォーム"
        Me.Button初期フォーム.Size = New System.Drawing.Size(85, 55)
        Me.Button初期フォーム.TabIndex = 7
        Me.Button初期フォーム.Text = "初期フォーム"
        Me.ToolTip1.SetToolTip(Me.Button初期フォーム, "検索フォームを初期値に戻します")
        Me.Button初期フォーム.UseVisualStyleBackColor = True
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(594, 154)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(85, 55)
        Me.Button終了.TabIndex = 6
        Me.Button終了.Text = "終　了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'Button表示
        '
        Me.Button表示.Location = New System.Drawing.Point(594, 31)
        Me.Button表示.Name = "Button表示"
        Me.Button表示.Size = New System.Drawing.Size(85, 55)
        Me.Button表示.TabIndex = 4
        Me.Button表示.Text = "DATA表示"
        Me.Button表示.UseVisualStyleBackColor = True
        '
        'Button解除
        '
        Me.Button解除.Location = New System.Drawing.Point(503, 93)
        Me.Button解除.Name = "Button解除"
        Me.Button解除.Size = New System.Drawing.Size(85, 55)
        Me.Button解除.TabIndex = 3
        Me.Button解除.Text = "解　除"
        Me.Button解除.UseVisualStyleBackColor = True
        '
        'Button印刷
        '
        Me.Button印刷.Location = New System.Drawing.Point(503, 154)
        Me.Button印刷.Name = "Button印刷"
        Me.Button印刷.Size = New System.Drawing.Size(85, 55)
        Me.Button印刷.TabIndex = 2
        Me.Button印刷.Text = "印刷"
        Me.Button印刷.UseVisualStyleBackColor = True
        '
        'Button検索
        '
        Me.Button検索.Location = New System.Drawing.Point(503, 32)
        Me.Button検索.Name = "Button検索"
        Me.Button検索.Size = New System.Drawing.Size(85, 55)
        Me.Button検索.TabIndex = 1
        Me.Button検索.Text = "検　索"
        Me.Button検索.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Text受付年月日２)
        Me.GroupBox2.Controls.Add(Me.Text受付年月日１)
        Me.GroupBox2.Controls.Add(Me.Text施工業者)
        Me.GroupBox2.Controls.Add(Me.Text元請業者)
        Me.GroupBox2.Controls.Add(Me.Text主要構造)
        Me.GroupBox2.Controls.Add(Me.Text主要用途)
        Me.GroupBox2.Controls.Add(Me.Text建築主名)
        Me.GroupBox2.Controls.Add(Me.Text建築場所)
        Me.GroupBox2.Controls.Add(Me.Text工事名称)
        Me.GroupBox2.Controls.Add(Me.Check受付年月日)
        Me.GroupBox2.Controls.Add(Me.Check施工業者)
        Me.GroupBox2.Controls.Add(Me.Check元請業者)
        Me.GroupBox2.Controls.Add(Me.Check主要構造)
        Me.GroupBox2.Controls.Add(Me.Check主要用途)
        Me.GroupBox2.Controls.Add(Me.Check建築主名)
        Me.GroupBox2.Controls.Add(Me.Check建築場所)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Check工事名称)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(491, 198)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "検索する項目"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(260, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 12)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "yyyy/mm/dd"
        Me.Label4.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label検索数)
        Me.GroupBox5.Location = New System.Drawing.Point(384, 144)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(96, 44)
        Me.GroupBox5.TabIndex = 22
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "検索数"
        '
        'Label検索数
        '
        Me.Label検索数.BackColor = System.Drawing.Color.White
        Me.Label検索数.ForeColor = System.Drawing.Color.Red
        Me.Label検索数.Location = New System.Drawing.Point(6, 16)
        Me.Label検索数.Name = "Label検索数"
        Me.Label検索数.Size = New System.Drawing.Size(84, 17)
        Me.Label検索数.TabIndex = 21
        Me.Label検索数.Text = "検索数"
        Me.Label検索数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Radio降順)
        Me.GroupBox4.Controls.Add(Me.Radio昇順)
        Me.GroupBox4.Location = New System.Drawing.Point(250, 144)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(128, 44)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "DATAの並び替え"
        '
        'Radio降順
        '
        Me.Radio降順.AutoSize = True
        Me.Radio降順.Location = New System.Drawing.Point(75, 16)
        Me.Radio降順.Name = "Radio降順"
        Me.Radio降順.Size = New System.Drawing.Size(47, 16)
        Me.Radio降順.TabIndex = 4
        Me.Radio降順.TabStop = True
        Me.Radio降順.Tag = "2"
        Me.Radio降順.Text = "降順"
        Me.Radio降順.UseVisualStyleBackColor = True
        '
        'Radio昇順
        '
        Me.Radio昇順.AutoSize = True
        Me.Radio昇順.Location = New System.Drawing.Point(7, 17)
        Me.Radio昇順.Name = "Radio昇順"
        Me.Radio昇順.Size = New System.Drawing.Size(47, 16)
        Me.Radio昇順.TabIndex = 3
        Me.Radio昇順.TabStop = True
        Me.Radio昇順.Tag = "1"
        Me.Radio昇順.Text = "昇順"
        Me.Radio昇順.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(462, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 12)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "まで"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(462, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "から"
        '
        'Text受付年月日２
        '
        Me.Text受付年月日２.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text受付年月日２.Location = New System.Drawing.Point(340, 104)
        Me.Text受付年月日２.Name = "Text受付年月日２"
        Me.Text受付年月日２.Size = New System.Drawing.Size(120, 19)
        Me.Text受付年月日２.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.Text受付年月日２, "入力例：2015/10/01")
        '
        'Text受付年月日１
        '
        Me.Text受付年月日１.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text受付年月日１.Location = New System.Drawing.Point(340, 82)
        Me.Text受付年月日１.Name = "Text受付年月日１"
        Me.Text受付年月日１.Size = New System.Drawing.Size(120, 19)
        Me.Text受付年月日１.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.Text受付年月日１, "入力例：2015/07/01")
        '
        'Text施工業者
        '
        Me.Text施工業者.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text施工業者.Location = New System.Drawing.Point(340, 60)
        Me.Text施工業者.Name = "Text施工業者"
        Me.Text施工業者.Size = New System.Drawing.Size(140, 19)
        Me.Text施工業者.TabIndex = 16
        '
        'Text元請業者
        '
        Me.Text元請業者.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text元請業者.Location = New System.Drawing.Point(90, 170)
        Me.Text元請業者.Name = "Text元請業者"
        Me.Text元請業者.Size = New System.Drawing.Size(140, 19)
        Me.Text元請業者.TabIndex = 15
        '
        'Text主要構造
        '
        Me.Text主要構造.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text主要構造.Location = New System.Drawing.Point(90, 148)
        Me.Text主要構造.Name = "Text主要構造"
        Me.Text主要構造.Size = New System.Drawing.Size(140, 19)
        Me.Text主要構造.TabIndex = 14
        '
        'Text主要用途
        '
        Me.Text主要用途.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text主要用途.Location = New System.Drawing.Point(90, 126)
        Me.Text主要用途.Name = "Text主要用途"
        Me.Text主要用途.Size = New System.Drawing.Size(140, 19)
        Me.Text主要用途.TabIndex = 13
        '
        'Text建築主名
        '
        Me.Text建築主名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築主名.Location = New System.Drawing.Point(90, 104)
        Me.Text建築主名.Name = "Text建築主名"
        Me.Text建築主名.Size = New System.Drawing.Size(140, 19)
        Me.Text建築主名.TabIndex = 12
        '
        'Text建築場所
        '
        Me.Text建築場所.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建築場所.Location = New System.Drawing.Point(90, 82)
        Me.Text建築場所.Name = "Text建築場所"
        Me.Text建築場所.Size = New System.Drawing.Size(140, 19)
        Me.Text建築場所.TabIndex = 11
        '
        'Text工事名称
        '
        Me.Text工事名称.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事名称.Location = New System.Drawing.Point(90, 60)
        Me.Text工事名称.Name = "Text工事名称"
        Me.Text工事名称.Size = New System.Drawing.Size(140, 19)
        Me.Text工事名称.TabIndex = 10
        '
        'Check受付年月日
        '
        Me.Check受付年月日.AutoSize = True
        Me.Check受付年月日.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check受付年月日.Location = New System.Drawing.Point(250, 84)
        Me.Check受付年月日.Name = "Check受付年月日"
        Me.Check受付年月日.Size = New System.Drawing.Size(84, 16)
        Me.Check受付年月日.TabIndex = 8
        Me.Check受付年月日.Text = "受付年月日"
        Me.Check受付年月日.UseVisualStyleBackColor = True
        '
        'Check施工業者
        '
        Me.Check施工業者.AutoSize = True
        Me.Check施工業者.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check施工業者.Location = New System.Drawing.Point(250, 62)
        Me.Check施工業者.Name = "Check施工業者"
        Me.Check施工業者.Size = New System.Drawing.Size(72, 16)
        Me.Check施工業者.TabIndex = 7
        Me.Check施工業者.Text = "施工業者"
        Me.Check施工業者.UseVisualStyleBackColor = True
        '
        'Check元請業者
        '
        Me.Check元請業者.AutoSize = True
        Me.Check元請業者.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check元請業者.Location = New System.Drawing.Point(12, 172)
        Me.Check元請業者.Name = "Check元請業者"
        Me.Check元請業者.Size = New System.Drawing.Size(72, 16)
        Me.Check元請業者.TabIndex = 6
        Me.Check元請業者.Text = "元請業者"
        Me.Check元請業者.UseVisualStyleBackColor = True
        '
        'Check主要構造
        '
        Me.Check主要構造.AutoSize = True
        Me.Check主要構造.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check主要構造.Location = New System.Drawing.Point(12, 150)
        Me.Check主要構造.Name = "Check主要構造"
        Me.Check主要構造.Size = New System.Drawing.Size(72, 16)
        Me.Check主要構造.TabIndex = 5
        Me.Check主要構造.Text = "主要構造"
        Me.Check主要構造.UseVisualStyleBackColor = True
        '
        'Check主要用途
        '
        Me.Check主要用途.AutoSize = True
        Me.Check主要用途.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check主要用途.Location = New System.Drawing.Point(12, 128)
        Me.Check主要用途.Name = "Check主要用途"
        Me.Check主要用途.Size = New System.Drawing.Size(72, 16)
        Me.Check主要用途.TabIndex = 4
        Me.Check主要用途.Text = "主要用途"
        Me.Check主要用途.UseVisualStyleBackColor = True
        '
        'Check建築主名
        '
        Me.Check建築主名.AutoSize = True
        Me.Check建築主名.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check建築主名.Location = New System.Drawing.Point(12, 106)
        Me.Check建築主名.Name = "Check建築主名"
        Me.Check建築主名.Size = New System.Drawing.Size(72, 16)
        Me.Check建築主名.TabIndex = 3
        Me.Check建築主名.Text = "建築主名"
        Me.Check建築主名.UseVisualStyleBackColor = True
        '
        'Check建築場所
        '
        Me.Check建築場所.AutoSize = True
        Me.Check建築場所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check建築場所.Location = New System.Drawing.Point(12, 84)
        Me.Check建築場所.Name = "Check建築場所"
        Me.Check建築場所.Size = New System.Drawing.Size(72, 16)
        Me.Check建築場所.TabIndex = 2
        Me.Check建築場所.Text = "建築場所"
        Me.Check建築場所.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Text設計番号)
        Me.GroupBox3.Controls.Add(Me.Radio設計番号２)
        Me.GroupBox3.Controls.Add(Me.Radio設計番号１)
        Me.GroupBox3.Controls.Add(Me.Check設計番号)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(474, 41)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Text設計番号
        '
        Me.Text設計番号.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text設計番号.Location = New System.Drawing.Point(84, 16)
        Me.Text設計番号.Name = "Text設計番号"
        Me.Text設計番号.Size = New System.Drawing.Size(140, 19)
        Me.Text設計番号.TabIndex = 9
        '
        'Radio設計番号２
        '
        Me.Radio設計番号２.AutoSize = True
        Me.Radio設計番号２.Location = New System.Drawing.Point(361, 16)
        Me.Radio設計番号２.Name = "Radio設計番号２"
        Me.Radio設計番号２.Size = New System.Drawing.Size(93, 16)
        Me.Radio設計番号２.TabIndex = 3
        Me.Radio設計番号２.TabStop = True
        Me.Radio設計番号２.Text = "文字列の途中"
        Me.Radio設計番号２.UseVisualStyleBackColor = True
        '
        'Radio設計番号１
        '
        Me.Radio設計番号１.AutoSize = True
        Me.Radio設計番号１.Location = New System.Drawing.Point(244, 17)
        Me.Radio設計番号１.Name = "Radio設計番号１"
        Me.Radio設計番号１.Size = New System.Drawing.Size(99, 16)
        Me.Radio設計番号１.TabIndex = 2
        Me.Radio設計番号１.TabStop = True
        Me.Radio設計番号１.Text = "先頭の文字から"
        Me.Radio設計番号１.UseVisualStyleBackColor = True
        '
        'Check設計番号
        '
        Me.Check設計番号.AutoSize = True
        Me.Check設計番号.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check設計番号.Location = New System.Drawing.Point(6, 18)
        Me.Check設計番号.Name = "Check設計番号"
        Me.Check設計番号.Size = New System.Drawing.Size(72, 16)
        Me.Check設計番号.TabIndex = 1
        Me.Check設計番号.Text = "設計番号"
        Me.Check設計番号.UseVisualStyleBackColor = True
        '
        'Check工事名称
        '
        Me.Check工事名称.AutoSize = True
        Me.Check工事名称.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check工事名称.Location = New System.Drawing.Point(12, 62)
        Me.Check工事名称.Name = "Check工事名称"
        Me.Check工事名称.Size = New System.Drawing.Size(72, 16)
        Me.Check工事名称.TabIndex = 0
        Me.Check工事名称.Text = "工事名称"
        Me.Check工事名称.UseVisualStyleBackColor = True
        '
        'Panel印刷
        '
        Me.Panel印刷.BackColor = System.Drawing.Color.Gray
        Me.Panel印刷.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel印刷.Controls.Add(Me.プリンター列挙List)
        Me.Panel印刷.Controls.Add(Me.Label3)
        Me.Panel印刷.Controls.Add(Me.ComboFont)
        Me.Panel印刷.Controls.Add(Me.用紙選択List)
        Me.Panel印刷.Controls.Add(Me.Button戻る)
        Me.Panel印刷.Controls.Add(Me.Button印刷印刷)
        Me.Panel印刷.Controls.Add(Me.GroupBox12)
        Me.Panel印刷.Controls.Add(Me.Label82)
        Me.Panel印刷.Controls.Add(Me.Comboプリンター)
        Me.Panel印刷.Location = New System.Drawing.Point(2, 80)
        Me.Panel印刷.Name = "Panel印刷"
        Me.Panel印刷.Size = New System.Drawing.Size(378, 159)
        Me.Panel印刷.TabIndex = 53
        Me.Panel印刷.Visible = False
        '
        'プリンター列挙List
        '
        Me.プリンター列挙List.FormattingEnabled = True
        Me.プリンター列挙List.ItemHeight = 12
        Me.プリンター列挙List.Location = New System.Drawing.Point(256, 129)
        Me.プリンター列挙List.Name = "プリンター列挙List"
        Me.プリンター列挙List.Size = New System.Drawing.Size(105, 16)
        Me.プリンター列挙List.TabIndex = 25
        Me.プリンター列挙List.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(21, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 12)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "印刷フォント"
        '
        'ComboFont
        '
        Me.ComboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFont.FormattingEnabled = True
        Me.ComboFont.Location = New System.Drawing.Point(140, 42)
        Me.ComboFont.Name = "ComboFont"
        Me.ComboFont.Size = New System.Drawing.Size(226, 20)
        Me.ComboFont.Sorted = True
        Me.ComboFont.TabIndex = 34
        '
        '用紙選択List
        '
        Me.用紙選択List.FormattingEnabled = True
        Me.用紙選択List.ItemHeight = 12
        Me.用紙選択List.Location = New System.Drawing.Point(135, 120)
        Me.用紙選択List.Name = "用紙選択List"
        Me.用紙選択List.Size = New System.Drawing.Size(98, 16)
        Me.用紙選択List.TabIndex = 33
        Me.用紙選択List.Visible = False
        '
        'Button戻る
        '
        Me.Button戻る.Location = New System.Drawing.Point(256, 85)
        Me.Button戻る.Name = "Button戻る"
        Me.Button戻る.Size = New System.Drawing.Size(110, 49)
        Me.Button戻る.TabIndex = 32
        Me.Button戻る.Text = "戻　る"
        Me.Button戻る.UseVisualStyleBackColor = True
        '
        'Button印刷印刷
        '
        Me.Button印刷印刷.Location = New System.Drawing.Point(140, 85)
        Me.Button印刷印刷.Name = "Button印刷印刷"
        Me.Button印刷印刷.Size = New System.Drawing.Size(110, 49)
        Me.Button印刷印刷.TabIndex = 31
        Me.Button印刷印刷.Text = "印　刷"
        Me.Button印刷印刷.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Radio表示プレビュー)
        Me.GroupBox12.Controls.Add(Me.Radio表示印刷)
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        Me.GroupBox12.Location = New System.Drawing.Point(14, 71)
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
        Me.Label82.Location = New System.Drawing.Point(21, 19)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(72, 12)
        Me.Label82.TabIndex = 28
        Me.Label82.Text = "使用プリンター"
        '
        'Comboプリンター
        '
        Me.Comboプリンター.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboプリンター.FormattingEnabled = True
        Me.Comboプリンター.Location = New System.Drawing.Point(140, 16)
        Me.Comboプリンター.Name = "Comboプリンター"
        Me.Comboプリンター.Size = New System.Drawing.Size(226, 20)
        Me.Comboプリンター.Sorted = True
        Me.Comboプリンター.TabIndex = 26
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
        'PrintDocument1
        '
        '
        'ToolTip1
        '
        '
        'DBkensaku
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(716, 463)
        Me.Controls.Add(Me.Panel印刷)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGrid検索)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "DBkensaku"
        Me.Text = "ＤＡＴＡ検索"
        CType(Me.DataGrid検索, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel印刷.ResumeLayout(False)
        Me.Panel印刷.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGrid検索 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button終了 As System.Windows.Forms.Button
    Friend WithEvents Button表示 As System.Windows.Forms.Button
    Friend WithEvents Button解除 As System.Windows.Forms.Button
    Friend WithEvents Button印刷 As System.Windows.Forms.Button
    Friend WithEvents Button検索 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label検索数 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio降順 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio昇順 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text受付年月日２ As System.Windows.Forms.TextBox
    Friend WithEvents Text受付年月日１ As System.Windows.Forms.TextBox
    Friend WithEvents Text施工業者 As System.Windows.Forms.TextBox
    Friend WithEvents Text元請業者 As System.Windows.Forms.TextBox
    Friend WithEvents Text主要構造 As System.Windows.Forms.TextBox
    Friend WithEvents Text主要用途 As System.Windows.Forms.TextBox
    Friend WithEvents Text建築主名 As System.Windows.Forms.TextBox
    Friend WithEvents Text建築場所 As System.Windows.Forms.TextBox
    Friend WithEvents Text工事名称 As System.Windows.Forms.TextBox
    Friend WithEvents Check受付年月日 As System.Windows.Forms.CheckBox
    Friend WithEvents Check施工業者 As System.Windows.Forms.CheckBox
    Friend WithEvents Check元請業者 As System.Windows.Forms.CheckBox
    Friend WithEvents Check主要構造 As System.Windows.Forms.CheckBox
    Friend WithEvents Check主要用途 As System.Windows.Forms.CheckBox
    Friend WithEvents Check建築主名 As System.Windows.Forms.CheckBox
    Friend WithEvents Check建築場所 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Text設計番号 As System.Windows.Forms.TextBox
    Friend WithEvents Radio設計番号２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio設計番号１ As System.Windows.Forms.RadioButton
    Friend WithEvents Check設計番号 As System.Windows.Forms.CheckBox
    Friend WithEvents Check工事名称 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel印刷 As System.Windows.Forms.Panel
    Friend WithEvents 用紙選択List As System.Windows.Forms.ListBox
    Friend WithEvents Button戻る As System.Windows.Forms.Button
    Friend WithEvents Button印刷印刷 As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio表示プレビュー As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示印刷 As System.Windows.Forms.RadioButton
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents プリンター列挙List As System.Windows.Forms.ListBox
    Friend WithEvents Comboプリンター As System.Windows.Forms.ComboBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboFont As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button初期フォーム As System.Windows.Forms.Button
End Class
