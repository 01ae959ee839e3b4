Partial Class DATAlink
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DATAlink))
        Me.DirListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.DriveListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.FileListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button表示追加 = New System.Windows.Forms.Button()
        Me.Check画像 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Radio降順 = New System.Windows.Forms.RadioButton()
        Me.Radio昇順 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Radio日付 = New System.Windows.Forms.RadioButton()
        Me.Radio名前 = New System.Windows.Forms.RadioButton()
        Me.Buttonフォーム = New System.Windows.Forms.Button()
        Me.Check表示前後 = New System.Windows.Forms.CheckBox()
        Me.ButtonＳＬＭ = New System.Windows.Forms.Button()
        Me.Button削除 = New System.Windows.Forms.Button()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.Buttonリフレッシュ = New System.Windows.Forms.Button()
        Me.Buttonリネーム = New System.Windows.Forms.Button()
        Me.Button選択 = New System.Windows.Forms.Button()
        Me.Button設定 = New System.Windows.Forms.Button()
        Me.Button検索 = New System.Windows.Forms.Button()
        Me.ButtonＤＡＴＡ = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Radio降順2 = New System.Windows.Forms.RadioButton()
        Me.Radio昇順2 = New System.Windows.Forms.RadioButton()
        Me.Radio日付2 = New System.Windows.Forms.RadioButton()
        Me.Radio名前2 = New System.Windows.Forms.RadioButton()
        Me.Button削除2 = New System.Windows.Forms.Button()
        Me.Buttonリフレッシュ2 = New System.Windows.Forms.Button()
        Me.Buttonリネーム2 = New System.Windows.Forms.Button()
        Me.Button選択2 = New System.Windows.Forms.Button()
        Me.Button同画面 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.DriveListBox2 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.DirListBox2 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.FileListBox2 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.ListBox11 = New System.Windows.Forms.ListBox()
        Me.ListBox12 = New System.Windows.Forms.ListBox()
        Me.ListBox13 = New System.Windows.Forms.ListBox()
        Me.ListBox14 = New System.Windows.Forms.ListBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button物件編集 = New System.Windows.Forms.Button()
        Me.GroupBox物件削除 = New System.Windows.Forms.GroupBox()
        Me.Button物件名変更 = New System.Windows.Forms.Button()
        Me.Button物件戻る = New System.Windows.Forms.Button()
        Me.Button物件削除 = New System.Windows.Forms.Button()
        Me.ListBox物件削除 = New System.Windows.Forms.ListBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox物件削除.SuspendLayout()
        Me.SuspendLayout()
        '
        'DirListBox1
        '
        Me.DirListBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DirListBox1.FormattingEnabled = True
        Me.DirListBox1.IntegralHeight = False
        Me.DirListBox1.Location = New System.Drawing.Point(8, 34)
        Me.DirListBox1.Name = "DirListBox1"
        Me.DirListBox1.Size = New System.Drawing.Size(177, 200)
        Me.DirListBox1.TabIndex = 0
        '
        'DriveListBox1
        '
        Me.DriveListBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DriveListBox1.FormattingEnabled = True
        Me.DriveListBox1.Location = New System.Drawing.Point(8, 8)
        Me.DriveListBox1.Name = "DriveListBox1"
        Me.DriveListBox1.Size = New System.Drawing.Size(177, 20)
        Me.DriveListBox1.TabIndex = 1
        '
        'FileListBox1
        '
        Me.FileListBox1.FormattingEnabled = True
        Me.FileListBox1.Location = New System.Drawing.Point(250, 156)
        Me.FileListBox1.Name = "FileListBox1"
        Me.FileListBox1.Pattern = "*.*"
        Me.FileListBox1.Size = New System.Drawing.Size(219, 196)
        Me.FileListBox1.TabIndex = 2
        Me.FileListBox1.Visible = False
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(191, 34)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(305, 347)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(191, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(262, 20)
        Me.ComboBox1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Button表示追加)
        Me.Panel1.Controls.Add(Me.Check画像)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Buttonフォーム)
        Me.Panel1.Controls.Add(Me.Check表示前後)
        Me.Panel1.Controls.Add(Me.ButtonＳＬＭ)
        Me.Panel1.Controls.Add(Me.Button削除)
        Me.Panel1.Controls.Add(Me.Button終了)
        Me.Panel1.Controls.Add(Me.Buttonリフレッシュ)
        Me.Panel1.Controls.Add(Me.Buttonリネーム)
        Me.Panel1.Controls.Add(Me.Button選択)
        Me.Panel1.Controls.Add(Me.Button設定)
        Me.Panel1.Controls.Add(Me.Button検索)
        Me.Panel1.Controls.Add(Me.ButtonＤＡＴＡ)
        Me.Panel1.Location = New System.Drawing.Point(8, 240)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(177, 141)
        Me.Panel1.TabIndex = 5
        '
        'Button表示追加
        '
        Me.Button表示追加.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button表示追加.Image = CType(resources.GetObject("Button表示追加.Image"), System.Drawing.Image)
        Me.Button表示追加.Location = New System.Drawing.Point(3, 55)
        Me.Button表示追加.Name = "Button表示追加"
        Me.Button表示追加.Size = New System.Drawing.Size(50, 25)
        Me.Button表示追加.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Button表示追加, "ＤＡＴＡの追加")
        Me.Button表示追加.UseVisualStyleBackColor = True
        '
        'Check画像
        '
        Me.Check画像.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check画像.Location = New System.Drawing.Point(29, 30)
        Me.Check画像.Name = "Check画像"
        Me.Check画像.Size = New System.Drawing.Size(25, 25)
        Me.Check画像.TabIndex = 12
        Me.Check画像.Text = "画"
        Me.Check画像.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Check画像, "ファイルに関連する画像を読む")
        Me.Check画像.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Radio降順)
        Me.GroupBox2.Controls.Add(Me.Radio昇順)
        Me.GroupBox2.Location = New System.Drawing.Point(123, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(46, 41)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        '
        'Radio降順
        '
        Me.Radio降順.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio降順.Location = New System.Drawing.Point(23, 10)
        Me.Radio降順.Name = "Radio降順"
        Me.Radio降順.Size = New System.Drawing.Size(20, 25)
        Me.Radio降順.TabIndex = 2
        Me.Radio降順.TabStop = True
        Me.Radio降順.Tag = "2"
        Me.Radio降順.Text = "↓"
        Me.Radio降順.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio降順, "降順")
        Me.Radio降順.UseVisualStyleBackColor = True
        '
        'Radio昇順
        '
        Me.Radio昇順.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio昇順.Location = New System.Drawing.Point(3, 10)
        Me.Radio昇順.Name = "Radio昇順"
        Me.Radio昇順.Size = New System.Drawing.Size(20, 25)
        Me.Radio昇順.TabIndex = 1
        Me.Radio昇順.TabStop = True
        Me.Radio昇順.Tag = "1"
        Me.Radio昇順.Text = "↑"
        Me.Radio昇順.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio昇順, "昇順")
        Me.Radio昇順.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Radio日付)
        Me.GroupBox1.Controls.Add(Me.Radio名前)
        Me.GroupBox1.Location = New System.Drawing.Point(60, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(57, 41)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'Radio日付
        '
        Me.Radio日付.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio日付.Location = New System.Drawing.Point(30, 10)
        Me.Radio日付.Name = "Radio日付"
        Me.Radio日付.Size = New System.Drawing.Size(25, 25)
        Me.Radio日付.TabIndex = 1
        Me.Radio日付.TabStop = True
        Me.Radio日付.Tag = "2"
        Me.Radio日付.Text = "日"
        Me.Radio日付.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio日付, "日付でソート")
        Me.Radio日付.UseVisualStyleBackColor = True
        '
        'Radio名前
        '
        Me.Radio名前.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio名前.Location = New System.Drawing.Point(3, 10)
        Me.Radio名前.Name = "Radio名前"
        Me.Radio名前.Size = New System.Drawing.Size(25, 25)
        Me.Radio名前.TabIndex = 0
        Me.Radio名前.TabStop = True
        Me.Radio名前.Tag = "1"
        Me.Radio名前.Text = "名"
        Me.Radio名前.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio名前, "名前でソート")
        Me.Radio名前.UseVisualStyleBackColor = True
        '
        'Buttonフォーム
        '
        Me.Buttonフォーム.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonフォーム.Location = New System.Drawing.Point(29, 5)
        Me.Buttonフォーム.Name = "Buttonフォーム"
        Me.Buttonフォーム.Size = New System.Drawing.Size(25, 25)
        Me.Buttonフォーム.TabIndex = 9
        Me.Buttonフォーム.Text = "⇔"
        Me.ToolTip1.SetToolTip(Me.Buttonフォーム, "フォームを戻す")
        Me.Buttonフォーム.UseVisualStyleBackColor = True
        '
        'Check表示前後
        '
        Me.Check表示前後.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check表示前後.Image = CType(resources.GetObject("Check表示前後.Image"), System.Drawing.Image)
        Me.Check表示前後.Location = New System.Drawing.Point(3, 30)
        Me.Check表示前後.Name = "Check表示前後"
        Me.Check表示前後.Size = New System.Drawing.Size(25, 25)
        Me.Check表示前後.TabIndex = 8
        Me.Check表示前後.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Check表示前後, "表示位置の変更")
        Me.Check表示前後.UseVisualStyleBackColor = True
        '
        'ButtonＳＬＭ
        '
        Me.ButtonＳＬＭ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonＳＬＭ.Image = CType(resources.GetObject("ButtonＳＬＭ.Image"), System.Drawing.Image)
        Me.ButtonＳＬＭ.Location = New System.Drawing.Point(129, 47)
        Me.ButtonＳＬＭ.Name = "ButtonＳＬＭ"
        Me.ButtonＳＬＭ.Size = New System.Drawing.Size(40, 40)
        Me.ButtonＳＬＭ.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.ButtonＳＬＭ, "ＳＬＭを起動")
        Me.ButtonＳＬＭ.UseVisualStyleBackColor = True
        '
        'Button削除
        '
        Me.Button削除.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button削除.Image = CType(resources.GetObject("Button削除.Image"), System.Drawing.Image)
        Me.Button削除.Location = New System.Drawing.Point(103, 55)
        Me.Button削除.Name = "Button削除"
        Me.Button削除.Size = New System.Drawing.Size(25, 25)
        Me.Button削除.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.Button削除, "選択ＤＡＴＡの削除")
        Me.Button削除.UseVisualStyleBackColor = True
        '
        'Button終了
        '
        Me.Button終了.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button終了.Location = New System.Drawing.Point(129, 93)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(40, 40)
        Me.Button終了.TabIndex = 6
        Me.Button終了.Text = "終了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'Buttonリフレッシュ
        '
        Me.Buttonリフレッシュ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonリフレッシュ.Image = CType(resources.GetObject("Buttonリフレッシュ.Image"), System.Drawing.Image)
        Me.Buttonリフレッシュ.Location = New System.Drawing.Point(78, 55)
        Me.Buttonリフレッシュ.Name = "Buttonリフレッシュ"
        Me.Buttonリフレッシュ.Size = New System.Drawing.Size(25, 25)
        Me.Buttonリフレッシュ.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Buttonリフレッシュ, "一覧のリフレッシュ")
        Me.Buttonリフレッシュ.UseVisualStyleBackColor = True
        '
        'Buttonリネーム
        '
        Me.Buttonリネーム.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonリネーム.Image = CType(resources.GetObject("Buttonリネーム.Image"), System.Drawing.Image)
        Me.Buttonリネーム.Location = New System.Drawing.Point(53, 55)
        Me.Buttonリネーム.Name = "Buttonリネーム"
        Me.Buttonリネーム.Size = New System.Drawing.Size(25, 25)
        Me.Buttonリネーム.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Buttonリネーム, "選択ＤＡＴＡのリネーム")
        Me.Buttonリネーム.UseVisualStyleBackColor = True
        '
        'Button選択
        '
        Me.Button選択.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button選択.Location = New System.Drawing.Point(3, 5)
        Me.Button選択.Name = "Button選択"
        Me.Button選択.Size = New System.Drawing.Size(25, 25)
        Me.Button選択.TabIndex = 3
        Me.Button選択.Text = "★"
        Me.ToolTip1.SetToolTip(Me.Button選択, "全選択または選択解除")
        Me.Button選択.UseVisualStyleBackColor = True
        '
        'Button設定
        '
        Me.Button設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button設定.Location = New System.Drawing.Point(87, 93)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(40, 40)
        Me.Button設定.TabIndex = 2
        Me.Button設定.Text = "設定"
        Me.ToolTip1.SetToolTip(Me.Button設定, "リンクボタンに設定")
        Me.Button設定.UseVisualStyleBackColor = True
        '
        'Button検索
        '
        Me.Button検索.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button検索.Location = New System.Drawing.Point(45, 93)
        Me.Button検索.Name = "Button検索"
        Me.Button検索.Size = New System.Drawing.Size(40, 40)
        Me.Button検索.TabIndex = 1
        Me.Button検索.Text = "検索"
        Me.ToolTip1.SetToolTip(Me.Button検索, "ＤＡＴＡ検索画面ヘルプ「バージョン情報」行く")
        Me.Button検索.UseVisualStyleBackColor = True
        '
        'ButtonＤＡＴＡ
        '
        Me.ButtonＤＡＴＡ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonＤＡＴＡ.Location = New System.Drawing.Point(3, 93)
        Me.ButtonＤＡＴＡ.Name = "ButtonＤＡＴＡ"
        Me.ButtonＤＡＴＡ.Size = New System.Drawing.Size(40, 40)
        Me.ButtonＤＡＴＡ.TabIndex = 0
        Me.ButtonＤＡＴＡ.Text = "DATA"
        Me.ToolTip1.SetToolTip(Me.ButtonＤＡＴＡ, "ＤＡＴＡ入力画面ヘルプ「バージョン情報」行く")
        Me.ButtonＤＡＴＡ.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(208, 194)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(245, 52)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 6
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(208, 252)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(245, 52)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 7
        Me.ListBox2.Visible = False
        '
        'Radio降順2
        '
        Me.Radio降順2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio降順2.Location = New System.Drawing.Point(23, 10)
        Me.Radio降順2.Name = "Radio降順2"
        Me.Radio降順2.Size = New System.Drawing.Size(20, 25)
        Me.Radio降順2.TabIndex = 2
        Me.Radio降順2.TabStop = True
        Me.Radio降順2.Tag = "2"
        Me.Radio降順2.Text = "↓"
        Me.Radio降順2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio降順2, "降順")
        Me.Radio降順2.UseVisualStyleBackColor = True
        '
        'Radio昇順2
        '
        Me.Radio昇順2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio昇順2.Location = New System.Drawing.Point(3, 10)
        Me.Radio昇順2.Name = "Radio昇順2"
        Me.Radio昇順2.Size = New System.Drawing.Size(20, 25)
        Me.Radio昇順2.TabIndex = 1
        Me.Radio昇順2.TabStop = True
        Me.Radio昇順2.Tag = "1"
        Me.Radio昇順2.Text = "↑"
        Me.Radio昇順2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio昇順2, "昇順")
        Me.Radio昇順2.UseVisualStyleBackColor = True
        '
        'Radio日付2
        '
        Me.Radio日付2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio日付2.Location = New System.Drawing.Point(24, 10)
        Me.Radio日付2.Name = "Radio日付2"
        Me.Radio日付2.Size = New System.Drawing.Size(22, 25)
        Me.Radio日付2.TabIndex = 1
        Me.Radio日付2.TabStop = True
        Me.Radio日付2.Tag = "2"
        Me.Radio日付2.Text = "日"
        Me.Radio日付2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio日付2, "日付でソート")
        Me.Radio日付2.UseVisualStyleBackColor = True
        '
        'Radio名前2
        '
        Me.Radio名前2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio名前2.Location = New System.Drawing.Point(3, 10)
        Me.Radio名前2.Name = "Radio名前2"
        Me.Radio名前2.Size = New System.Drawing.Size(22, 25)
        Me.Radio名前2.TabIndex = 0
        Me.Radio名前2.TabStop = True
        Me.Radio名前2.Tag = "1"
        Me.Radio名前2.Text = "名"
        Me.Radio名前2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio名前2, "名前でソート")
        Me.Radio名前2.UseVisualStyleBackColor = True
        '
        'Button削除2
        '
        Me.Button削除2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button削除2.Image = CType(resources.GetObject("Button削除2.Image"), System.Drawing.Image)
        Me.Button削除2.Location = New System.Drawing.Point(1, 28)
        Me.Button削除2.Name = "Button削除2"
        Me.Button削除2.Size = New System.Drawing.Size(25, 25)
        Me.Button削除2.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.Button削除2, "選択ＤＡＴＡの削除")
        Me.Button削除2.UseVisualStyleBackColor = True
        '
        'Buttonリフレッシュ2
        '
        Me.Buttonリフレッシュ2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonリフレッシュ2.Image = CType(resources.GetObject("Buttonリフレッシュ2.Image"), System.Drawing.Image)
        Me.Buttonリフレッシュ2.Location = New System.Drawing.Point(51, 3)
        Me.Buttonリフレッシュ2.Name = "Buttonリフレッシュ2"
        Me.Buttonリフレッシュ2.Size = New System.Drawing.Size(25, 25)
        Me.Buttonリフレッシュ2.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Buttonリフレッシュ2, "一覧のリフレッシュ")
        Me.Buttonリフレッシュ2.UseVisualStyleBackColor = True
        '
        'Buttonリネーム2
        '
        Me.Buttonリネーム2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonリネーム2.Image = CType(resources.GetObject("Buttonリネーム2.Image"), System.Drawing.Image)
        Me.Buttonリネーム2.Location = New System.Drawing.Point(26, 3)
        Me.Buttonリネーム2.Name = "Buttonリネーム2"
        Me.Buttonリネーム2.Size = New System.Drawing.Size(25, 25)
        Me.Buttonリネーム2.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Buttonリネーム2, "選択ＤＡＴＡのリネーム")
        Me.Buttonリネーム2.UseVisualStyleBackColor = True
        '
        'Button選択2
        '
        Me.Button選択2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button選択2.Location = New System.Drawing.Point(1, 3)
        Me.Button選択2.Name = "Button選択2"
        Me.Button選択2.Size = New System.Drawing.Size(25, 25)
        Me.Button選択2.TabIndex = 3
        Me.Button選択2.Text = "★"
        Me.ToolTip1.SetToolTip(Me.Button選択2, "全選択または選択解除")
        Me.Button選択2.UseVisualStyleBackColor = True
        '
        'Button同画面
        '
        Me.Button同画面.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button同画面.Image = CType(resources.GetObject("Button同画面.Image"), System.Drawing.Image)
        Me.Button同画面.Location = New System.Drawing.Point(26, 28)
        Me.Button同画面.Name = "Button同画面"
        Me.Button同画面.Size = New System.Drawing.Size(50, 25)
        Me.Button同画面.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.Button同画面, "上段と同じフォルダ")
        Me.Button同画面.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(227, 358)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(250, 358)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(208, 297)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(59, 55)
        Me.PictureBox3.TabIndex = 10
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(334, 117)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(118, 16)
        Me.ListBox3.TabIndex = 11
        Me.ListBox3.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(334, 95)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(118, 16)
        Me.ListBox4.TabIndex = 12
        Me.ListBox4.Visible = False
        '
        'DriveListBox2
        '
        Me.DriveListBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DriveListBox2.FormattingEnabled = True
        Me.DriveListBox2.Location = New System.Drawing.Point(8, 395)
        Me.DriveListBox2.Name = "DriveListBox2"
        Me.DriveListBox2.Size = New System.Drawing.Size(177, 20)
        Me.DriveListBox2.TabIndex = 13
        Me.DriveListBox2.Visible = False
        '
        'DirListBox2
        '
        Me.DirListBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DirListBox2.FormattingEnabled = True
        Me.DirListBox2.IntegralHeight = False
        Me.DirListBox2.Location = New System.Drawing.Point(8, 420)
        Me.DirListBox2.Name = "DirListBox2"
        Me.DirListBox2.Size = New System.Drawing.Size(177, 89)
        Me.DirListBox2.TabIndex = 14
        Me.DirListBox2.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Button同画面)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.Button削除2)
        Me.Panel2.Controls.Add(Me.Buttonリフレッシュ2)
        Me.Panel2.Controls.Add(Me.Buttonリネーム2)
        Me.Panel2.Controls.Add(Me.Button選択2)
        Me.Panel2.Location = New System.Drawing.Point(8, 515)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(177, 60)
        Me.Panel2.TabIndex = 15
        Me.Panel2.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Radio降順2)
        Me.GroupBox3.Controls.Add(Me.Radio昇順2)
        Me.GroupBox3.Location = New System.Drawing.Point(125, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(46, 41)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Radio日付2)
        Me.GroupBox4.Controls.Add(Me.Radio名前2)
        Me.GroupBox4.Location = New System.Drawing.Point(76, 7)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(48, 41)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        '
        'ListView2
        '
        Me.ListView2.AllowDrop = True
        Me.ListView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView2.FullRowSelect = True
        Me.ListView2.Location = New System.Drawing.Point(191, 395)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(305, 180)
        Me.ListView2.TabIndex = 16
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.Visible = False
        '
        'FileListBox2
        '
        Me.FileListBox2.FormattingEnabled = True
        Me.FileListBox2.Location = New System.Drawing.Point(259, 409)
        Me.FileListBox2.Name = "FileListBox2"
        Me.FileListBox2.Pattern = "*.*"
        Me.FileListBox2.Size = New System.Drawing.Size(219, 136)
        Me.FileListBox2.TabIndex = 17
        Me.FileListBox2.Visible = False
        '
        'ListBox11
        '
        Me.ListBox11.FormattingEnabled = True
        Me.ListBox11.ItemHeight = 12
        Me.ListBox11.Location = New System.Drawing.Point(209, 427)
        Me.ListBox11.Name = "ListBox11"
        Me.ListBox11.Size = New System.Drawing.Size(118, 16)
        Me.ListBox11.Sorted = True
        Me.ListBox11.TabIndex = 18
        Me.ListBox11.Visible = False
        '
        'ListBox12
        '
        Me.ListBox12.FormattingEnabled = True
        Me.ListBox12.ItemHeight = 12
        Me.ListBox12.Location = New System.Drawing.Point(208, 449)
        Me.ListBox12.Name = "ListBox12"
        Me.ListBox12.Size = New System.Drawing.Size(118, 16)
        Me.ListBox12.Sorted = True
        Me.ListBox12.TabIndex = 19
        Me.ListBox12.Visible = False
        '
        'ListBox13
        '
        Me.ListBox13.FormattingEnabled = True
        Me.ListBox13.ItemHeight = 12
        Me.ListBox13.Location = New System.Drawing.Point(209, 471)
        Me.ListBox13.Name = "ListBox13"
        Me.ListBox13.Size = New System.Drawing.Size(118, 16)
        Me.ListBox13.TabIndex = 20
        Me.ListBox13.Visible = False
        '
        'ListBox14
        '
        Me.ListBox14.FormattingEnabled = True
        Me.ListBox14.ItemHeight = 12
        Me.ListBox14.Location = New System.Drawing.Point(209, 493)
        Me.ListBox14.Name = "ListBox14"
        Me.ListBox14.Size = New System.Drawing.Size(118, 16)
        Me.ListBox14.TabIndex = 21
        Me.ListBox14.Visible = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(208, 528)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox11.TabIndex = 22
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(227, 524)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox12.TabIndex = 23
        Me.PictureBox12.TabStop = False
        Me.PictureBox12.Visible = False
        '
        'ImageList3
        '
        Me.ImageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList3.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList4
        '
        Me.ImageList4.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList4.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        '
        'Button物件編集
        '
        Me.Button物件編集.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button物件編集.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button物件編集.Location = New System.Drawing.Point(456, 8)
        Me.Button物件編集.Name = "Button物件編集"
        Me.Button物件編集.Size = New System.Drawing.Size(40, 20)
        Me.Button物件編集.TabIndex = 24
        Me.Button物件編集.Text = "編集"
        Me.Button物件編集.UseVisualStyleBackColor = True
        '
        'GroupBox物件削除
        '
        Me.GroupBox物件削除.Controls.Add(Me.Button物件名変更)
        Me.GroupBox物件削除.Controls.Add(Me.Button物件戻る)
        Me.GroupBox物件削除.Controls.Add(Me.Button物件削除)
        Me.GroupBox物件削除.Controls.Add(Me.ListBox物件削除)
        Me.GroupBox物件削除.Location = New System.Drawing.Point(5, 188)
        Me.GroupBox物件削除.Name = "GroupBox物件削除"
        Me.GroupBox物件削除.Size = New System.Drawing.Size(487, 293)
        Me.GroupBox物件削除.TabIndex = 25
        Me.GroupBox物件削除.TabStop = False
        Me.GroupBox物件削除.Visible = False
        '
        'Button物件名変更
        '
        Me.Button物件名変更.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button物件名変更.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button物件名変更.Location = New System.Drawing.Point(169, 263)
        Me.Button物件名変更.Name = "Button物件名変更"
        Me.Button物件名変更.Size = New System.Drawing.Size(100, 20)
        Me.Button物件名変更.TabIndex = 27
        Me.Button物件名変更.Text = "物件名変更"
        Me.Button物件名変更.UseVisualStyleBackColor = True
        '
        'Button物件戻る
        '
        Me.Button物件戻る.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button物件戻る.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button物件戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button物件戻る.Location = New System.Drawing.Point(381, 263)
        Me.Button物件戻る.Name = "Button物件戻る"
        Me.Button物件戻る.Size = New System.Drawing.Size(100, 20)
        Me.Button物件戻る.TabIndex = 26
        Me.Button物件戻る.Text = "戻る"
        Me.Button物件戻る.UseVisualStyleBackColor = False
        '
        'Button物件削除
        '
        Me.Button物件削除.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button物件削除.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button物件削除.Location = New System.Drawing.Point(275, 263)
        Me.Button物件削除.Name = "Button物件削除"
        Me.Button物件削除.Size = New System.Drawing.Size(100, 20)
        Me.Button物件削除.TabIndex = 25
        Me.Button物件削除.Text = "削除"
        Me.Button物件削除.UseVisualStyleBackColor = True
        '
        'ListBox物件削除
        '
        Me.ListBox物件削除.FormattingEnabled = True
        Me.ListBox物件削除.ItemHeight = 12
        Me.ListBox物件削除.Location = New System.Drawing.Point(6, 15)
        Me.ListBox物件削除.Name = "ListBox物件削除"
        Me.ListBox物件削除.Size = New System.Drawing.Size(475, 244)
        Me.ListBox物件削除.TabIndex = 8
        '
        'DATAlink
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(504, 582)
        Me.Controls.Add(Me.GroupBox物件削除)
        Me.Controls.Add(Me.Button物件編集)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.ListBox14)
        Me.Controls.Add(Me.ListBox13)
        Me.Controls.Add(Me.ListBox12)
        Me.Controls.Add(Me.ListBox11)
        Me.Controls.Add(Me.FileListBox2)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.DirListBox2)
        Me.Controls.Add(Me.DriveListBox2)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FileListBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.DriveListBox1)
        Me.Controls.Add(Me.DirListBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "DATAlink"
        Me.Text = "建築士事務所ＤＢⅢ"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox物件削除.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
