Partial Class SLMlinks
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SLMlinks))
        Me.Textフォルダ名 = New System.Windows.Forms.TextBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.DriveListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.DirListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.FileListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Radio1 = New System.Windows.Forms.RadioButton()
        Me.Radio2 = New System.Windows.Forms.RadioButton()
        Me.Radio3 = New System.Windows.Forms.RadioButton()
        Me.Radio4 = New System.Windows.Forms.RadioButton()
        Me.Radio5 = New System.Windows.Forms.RadioButton()
        Me.Radio6 = New System.Windows.Forms.RadioButton()
        Me.Radio7 = New System.Windows.Forms.RadioButton()
        Me.Radio8 = New System.Windows.Forms.RadioButton()
        Me.Radio9 = New System.Windows.Forms.RadioButton()
        Me.Radio10 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Check画像 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Radio降順 = New System.Windows.Forms.RadioButton()
        Me.Radio昇順 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Radio日付 = New System.Windows.Forms.RadioButton()
        Me.Radio名前 = New System.Windows.Forms.RadioButton()
        Me.Buttonフォーム = New System.Windows.Forms.Button()
        Me.Check表示前後 = New System.Windows.Forms.CheckBox()
        Me.Button削除 = New System.Windows.Forms.Button()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.Buttonリフレッシュ = New System.Windows.Forms.Button()
        Me.Buttonリネーム = New System.Windows.Forms.Button()
        Me.Button選択 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Textフォルダ名
        '
        Me.Textフォルダ名.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Textフォルダ名.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Textフォルダ名.Location = New System.Drawing.Point(191, 8)
        Me.Textフォルダ名.Name = "Textフォルダ名"
        Me.Textフォルダ名.ReadOnly = True
        Me.Textフォルダ名.Size = New System.Drawing.Size(305, 19)
        Me.Textフォルダ名.TabIndex = 0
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
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'DriveListBox1
        '
        Me.DriveListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DriveListBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DriveListBox1.FormattingEnabled = True
        Me.DriveListBox1.Location = New System.Drawing.Point(191, 34)
        Me.DriveListBox1.Name = "DriveListBox1"
        Me.DriveListBox1.Size = New System.Drawing.Size(305, 20)
        Me.DriveListBox1.TabIndex = 2
        Me.DriveListBox1.Visible = False
        '
        'DirListBox1
        '
        Me.DirListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DirListBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DirListBox1.FormattingEnabled = True
        Me.DirListBox1.IntegralHeight = False
        Me.DirListBox1.Location = New System.Drawing.Point(191, 59)
        Me.DirListBox1.Name = "DirListBox1"
        Me.DirListBox1.Size = New System.Drawing.Size(305, 103)
        Me.DirListBox1.TabIndex = 3
        Me.DirListBox1.Visible = False
        '
        'FileListBox1
        '
        Me.FileListBox1.FormattingEnabled = True
        Me.FileListBox1.Location = New System.Drawing.Point(250, 156)
        Me.FileListBox1.Name = "FileListBox1"
        Me.FileListBox1.Pattern = "*.*"
        Me.FileListBox1.Size = New System.Drawing.Size(219, 196)
        Me.FileListBox1.TabIndex = 4
        Me.FileListBox1.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button11)
        Me.GroupBox3.Controls.Add(Me.Radio1)
        Me.GroupBox3.Controls.Add(Me.Button12)
        Me.GroupBox3.Controls.Add(Me.Radio2)
        Me.GroupBox3.Controls.Add(Me.Button13)
        Me.GroupBox3.Controls.Add(Me.Radio3)
        Me.GroupBox3.Controls.Add(Me.Button14)
        Me.GroupBox3.Controls.Add(Me.Radio4)
        Me.GroupBox3.Controls.Add(Me.Button15)
        Me.GroupBox3.Controls.Add(Me.Radio5)
        Me.GroupBox3.Controls.Add(Me.Button16)
        Me.GroupBox3.Controls.Add(Me.Radio6)
        Me.GroupBox3.Controls.Add(Me.Button17)
        Me.GroupBox3.Controls.Add(Me.Radio7)
        Me.GroupBox3.Controls.Add(Me.Button18)
        Me.GroupBox3.Controls.Add(Me.Radio8)
        Me.GroupBox3.Controls.Add(Me.Button19)
        Me.GroupBox3.Controls.Add(Me.Radio9)
        Me.GroupBox3.Controls.Add(Me.Button20)
        Me.GroupBox3.Controls.Add(Me.Radio10)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(177, 240)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button11.Location = New System.Drawing.Point(4, 12)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(25, 21)
        Me.Button11.TabIndex = 0
        Me.Button11.Tag = "11"
        Me.Button11.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button11, "ドライブ・フォルダの設定")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Radio1
        '
        Me.Radio1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio1.Location = New System.Drawing.Point(34, 12)
        Me.Radio1.Name = "Radio1"
        Me.Radio1.Size = New System.Drawing.Size(137, 21)
        Me.Radio1.TabIndex = 1
        Me.Radio1.TabStop = True
        Me.Radio1.Tag = "0"
        Me.Radio1.Text = "Radio1"
        Me.Radio1.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button12.Location = New System.Drawing.Point(4, 34)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(25, 21)
        Me.Button12.TabIndex = 2
        Me.Button12.Tag = "12"
        Me.Button12.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button12, "ドライブ・フォルダの設定")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Radio2
        '
        Me.Radio2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio2.Location = New System.Drawing.Point(34, 34)
        Me.Radio2.Name = "Radio2"
        Me.Radio2.Size = New System.Drawing.Size(137, 21)
        Me.Radio2.TabIndex = 3
        Me.Radio2.TabStop = True
        Me.Radio2.Tag = "1"
        Me.Radio2.Text = "Radio2"
        Me.Radio2.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button13.Location = New System.Drawing.Point(4, 56)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(25, 21)
        Me.Button13.TabIndex = 4
        Me.Button13.Tag = "13"
        Me.Button13.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button13, "ドライブ・フォルダの設定")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Radio3
        '
        Me.Radio3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio3.Location = New System.Drawing.Point(34, 56)
        Me.Radio3.Name = "Radio3"
        Me.Radio3.Size = New System.Drawing.Size(137, 21)
        Me.Radio3.TabIndex = 5
        Me.Radio3.TabStop = True
        Me.Radio3.Tag = "2"
        Me.Radio3.Text = "Radio3"
        Me.Radio3.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button14.Location = New System.Drawing.Point(4, 78)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(25, 21)
        Me.Button14.TabIndex = 6
        Me.Button14.Tag = "14"
        Me.Button14.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button14, "ドライブ・フォルダの設定")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Radio4
        '
        Me.Radio4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio4.Location = New System.Drawing.Point(34, 78)
        Me.Radio4.Name = "Radio4"
        Me.Radio4.Size = New System.Drawing.Size(137, 21)
        Me.Radio4.TabIndex = 7
        Me.Radio4.TabStop = True
        Me.Radio4.Tag = "3"
        Me.Radio4.Text = "Radio4"
        Me.Radio4.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button15.Location = New System.Drawing.Point(4, 100)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(25, 21)
        Me.Button15.TabIndex = 8
        Me.Button15.Tag = "15"
        Me.Button15.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button15, "ドライブ・フォルダの設定")
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Radio5
        '
        Me.Radio5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio5.Location = New System.Drawing.Point(34, 100)
        Me.Radio5.Name = "Radio5"
        Me.Radio5.Size = New System.Drawing.Size(137, 21)
        Me.Radio5.TabIndex = 9
        Me.Radio5.TabStop = True
        Me.Radio5.Tag = "4"
        Me.Radio5.Text = "Radio5"
        Me.Radio5.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button16.Location = New System.Drawing.Point(4, 122)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(25, 21)
        Me.Button16.TabIndex = 10
        Me.Button16.Tag = "16"
        Me.Button16.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button16, "ドライブ・フォルダの設定")
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Radio6
        '
        Me.Radio6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio6.Location = New System.Drawing.Point(34, 122)
        Me.Radio6.Name = "Radio6"
        Me.Radio6.Size = New System.Drawing.Size(137, 21)
        Me.Radio6.TabIndex = 11
        Me.Radio6.TabStop = True
        Me.Radio6.Tag = "5"
        Me.Radio6.Text = "Radio6"
        Me.Radio6.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button17.Location = New System.Drawing.Point(4, 144)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(25, 21)
        Me.Button17.TabIndex = 12
        Me.Button17.Tag = "17"
        Me.Button17.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button17, "ドライブ・フォルダの設定")
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Radio7
        '
        Me.Radio7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio7.Location = New System.Drawing.Point(34, 144)
        Me.Radio7.Name = "Radio7"
        Me.Radio7.Size = New System.Drawing.Size(137, 21)
        Me.Radio7.TabIndex = 13
        Me.Radio7.TabStop = True
        Me.Radio7.Tag = "6"
        Me.Radio7.Text = "Radio7"
        Me.Radio7.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button18.Location = New System.Drawing.Point(4, 166)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(25, 21)
        Me.Button18.TabIndex = 14
        Me.Button18.Tag = "18"
        Me.Button18.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button18, "ドライブ・フォルダの設定")
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Radio8
        '
        Me.Radio8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio8.Location = New System.Drawing.Point(34, 166)
        Me.Radio8.Name = "Radio8"
        Me.Radio8.Size = New System.Drawing.Size(137, 21)
        Me.Radio8.TabIndex = 15
        Me.Radio8.TabStop = True
        Me.Radio8.Tag = "7"
        Me.Radio8.Text = "Radio8"
        Me.Radio8.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button19.Location = New System.Drawing.Point(4, 188)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(25, 21)
        Me.Button19.TabIndex = 16
        Me.Button19.Tag = "19"
        Me.Button19.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button19, "ドライブ・フォルダの設定")
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Radio9
        '
        Me.Radio9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio9.Location = New System.Drawing.Point(34, 188)
        Me.Radio9.Name = "Radio9"
        Me.Radio9.Size = New System.Drawing.Size(137, 21)
        Me.Radio9.TabIndex = 17
        Me.Radio9.TabStop = True
        Me.Radio9.Tag = "8"
        Me.Radio9.Text = "Radio9"
        Me.Radio9.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button20.Location = New System.Drawing.Point(4, 210)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(25, 21)
        Me.Button20.TabIndex = 18
        Me.Button20.Tag = "20"
        Me.Button20.Text = "設"
        Me.ToolTip1.SetToolTip(Me.Button20, "ドライブ・フォルダの設定")
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Radio10
        '
        Me.Radio10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio10.Location = New System.Drawing.Point(34, 210)
        Me.Radio10.Name = "Radio10"
        Me.Radio10.Size = New System.Drawing.Size(137, 21)
        Me.Radio10.TabIndex = 19
        Me.Radio10.TabStop = True
        Me.Radio10.Tag = "9"
        Me.Radio10.Text = "Radio10"
        Me.Radio10.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Check画像)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Buttonフォーム)
        Me.Panel1.Controls.Add(Me.Check表示前後)
        Me.Panel1.Controls.Add(Me.Button削除)
        Me.Panel1.Controls.Add(Me.Button終了)
        Me.Panel1.Controls.Add(Me.Buttonリフレッシュ)
        Me.Panel1.Controls.Add(Me.Buttonリネーム)
        Me.Panel1.Controls.Add(Me.Button選択)
        Me.Panel1.Location = New System.Drawing.Point(8, 240)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(177, 141)
        Me.Panel1.TabIndex = 6
        '
        'Check画像
        '
        Me.Check画像.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check画像.Location = New System.Drawing.Point(29, 30)
        Me.Check画像.Name = "Check画像"
        Me.Check画像.Size = New System.Drawing.Size(25, 25)
        Me.Check画像.TabIndex = 9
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
        Me.GroupBox2.TabIndex = 8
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
        Me.GroupBox1.TabIndex = 7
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
        Me.Buttonフォーム.TabIndex = 6
        Me.Buttonフォーム.Text = "⇔"
        Me.ToolTip1.SetToolTip(Me.Buttonフォーム, "フォームを戻す")
        Me.Buttonフォーム.UseVisualStyleBackColor = True
        '
        'Check表示前後
        '
        Me.Check表示前後.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check表示前後.Location = New System.Drawing.Point(3, 30)
        Me.Check表示前後.Name = "Check表示前後"
        Me.Check表示前後.Size = New System.Drawing.Size(25, 25)
        Me.Check表示前後.TabIndex = 5
        Me.Check表示前後.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Check表示前後, "表示位置の変更")
        Me.Check表示前後.UseVisualStyleBackColor = True
        '
        'Button削除
        '
        Me.Button削除.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button削除.Location = New System.Drawing.Point(103, 55)
        Me.Button削除.Name = "Button削除"
        Me.Button削除.Size = New System.Drawing.Size(25, 25)
        Me.Button削除.TabIndex = 4
        Me.Button削除.Text = "削"
        Me.ToolTip1.SetToolTip(Me.Button削除, "選択ファイルの削除")
        Me.Button削除.UseVisualStyleBackColor = True
        '
        'Button終了
        '
        Me.Button終了.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button終了.Location = New System.Drawing.Point(129, 93)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(40, 40)
        Me.Button終了.TabIndex = 3
        Me.Button終了.Text = "終了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'Buttonリフレッシュ
        '
        Me.Buttonリフレッシュ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonリフレッシュ.Location = New System.Drawing.Point(78, 55)
        Me.Buttonリフレッシュ.Name = "Buttonリフレッシュ"
        Me.Buttonリフレッシュ.Size = New System.Drawing.Size(25, 25)
        Me.Buttonリフレッシュ.TabIndex = 2
        Me.Buttonリフレッシュ.Text = "再"
        Me.ToolTip1.SetToolTip(Me.Buttonリフレッシュ, "一覧のリフレッシュ")
        Me.Buttonリフレッシュ.UseVisualStyleBackColor = True
        '
        'Buttonリネーム
        '
        Me.Buttonリネーム.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonリネーム.Location = New System.Drawing.Point(53, 55)
        Me.Buttonリネーム.Name = "Buttonリネーム"
        Me.Buttonリネーム.Size = New System.Drawing.Size(25, 25)
        Me.Buttonリネーム.TabIndex = 1
        Me.Buttonリネーム.Text = "名"
        Me.ToolTip1.SetToolTip(Me.Buttonリネーム, "選択ファイルのリネーム")
        Me.Buttonリネーム.UseVisualStyleBackColor = True
        '
        'Button選択
        '
        Me.Button選択.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button選択.Location = New System.Drawing.Point(3, 5)
        Me.Button選択.Name = "Button選択"
        Me.Button選択.Size = New System.Drawing.Size(25, 25)
        Me.Button選択.TabIndex = 0
        Me.Button選択.Text = "★"
        Me.ToolTip1.SetToolTip(Me.Button選択, "全選択または選択解除")
        Me.Button選択.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(191, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "表示名称："
        Me.Label1.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(208, 194)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(245, 52)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 8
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
        Me.ListBox2.TabIndex = 9
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(334, 117)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(118, 16)
        Me.ListBox3.TabIndex = 10
        Me.ListBox3.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(334, 95)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(118, 16)
        Me.ListBox4.TabIndex = 11
        Me.ListBox4.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(227, 358)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(250, 358)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(208, 297)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(59, 55)
        Me.PictureBox3.TabIndex = 14
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'SLMlinks
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(504, 388)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.FileListBox1)
        Me.Controls.Add(Me.DirListBox1)
        Me.Controls.Add(Me.DriveListBox1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Textフォルダ名)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SLMlinks"
        Me.Text = "ＳＬＭ"
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents FileListBox1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Check画像 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio降順 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio昇順 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio日付 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio名前 As System.Windows.Forms.RadioButton
    Friend WithEvents Buttonフォーム As System.Windows.Forms.Button
    Friend WithEvents Check表示前後 As System.Windows.Forms.CheckBox
    Friend WithEvents Button削除 As System.Windows.Forms.Button
    Friend WithEvents Button終了 As System.Windows.Forms.Button
    Friend WithEvents Buttonリフレッシュ As System.Windows.Forms.Button
    Friend WithEvents Buttonリネーム As System.Windows.Forms.Button
    Friend WithEvents Button選択 As System.Windows.Forms.Button
    Friend WithEvents DirListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents DriveListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents Textフォルダ名 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Radio10 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio9 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio8 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio7 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio6 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
