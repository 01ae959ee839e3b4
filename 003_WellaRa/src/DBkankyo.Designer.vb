Partial Class DBkankyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DBkankyo))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.FileListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.Button登録 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Button現在フォルダ = New System.Windows.Forms.Button()
        Me.Buttonデフォルトフォルダ = New System.Windows.Forms.Button()
        Me.Button本体フォルダ = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ButtonWIN7 = New System.Windows.Forms.Button()
        Me.ButtonXp = New System.Windows.Forms.Button()
        Me.Button新確認ドライブ = New System.Windows.Forms.Button()
        Me.Text新確認ドライブ = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ButtonＤＢＤＦ = New System.Windows.Forms.Button()
        Me.ButtonＤＢドライブ = New System.Windows.Forms.Button()
        Me.TextＤＢドライブ = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Labelインデックス = New System.Windows.Forms.Label()
        Me.Labelカウント = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Text事務所名 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ButtonＣＳＶインポート = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ButtonＦＤ申請ドライブ = New System.Windows.Forms.Button()
        Me.Text申請ドライブ = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.プリンター列挙List = New System.Windows.Forms.ListBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Radioゴシック = New System.Windows.Forms.RadioButton()
        Me.Radio明朝 = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Comboプリンター = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button完全削除 = New System.Windows.Forms.Button()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button環境削除 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Radio監視アクティブ = New System.Windows.Forms.RadioButton()
        Me.Radio監視常時 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text監視間隔 = New System.Windows.Forms.TextBox()
        Me.Checkフォルダ監視 = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Check管理権 = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button異常事態 = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Text書類年月日 = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button変換ＤＢ = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel進捗 = New System.Windows.Forms.Panel()
        Me.ProgressBar進捗 = New System.Windows.Forms.ProgressBar()
        Me.Label進捗 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel進捗.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Buttonキャンセル)
        Me.Panel1.Controls.Add(Me.FileListBox1)
        Me.Panel1.Controls.Add(Me.Button登録)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(570, 328)
        Me.Panel1.TabIndex = 0
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(300, 297)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(124, 24)
        Me.Buttonキャンセル.TabIndex = 2
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'FileListBox1
        '
        Me.FileListBox1.FormattingEnabled = True
        Me.FileListBox1.Hidden = True
        Me.FileListBox1.Location = New System.Drawing.Point(454, 262)
        Me.FileListBox1.Name = "FileListBox1"
        Me.FileListBox1.Pattern = "*.*"
        Me.FileListBox1.Size = New System.Drawing.Size(172, 64)
        Me.FileListBox1.TabIndex = 4
        Me.FileListBox1.Visible = False
        '
        'Button登録
        '
        Me.Button登録.Location = New System.Drawing.Point(150, 297)
        Me.Button登録.Name = "Button登録"
        Me.Button登録.Size = New System.Drawing.Size(124, 24)
        Me.Button登録.TabIndex = 1
        Me.Button登録.Text = "登　　録"
        Me.Button登録.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.ItemSize = New System.Drawing.Size(120, 18)
        Me.TabControl1.Location = New System.Drawing.Point(8, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(552, 286)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.GroupBox16)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(544, 260)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "事務所・ＤＡＴＡ"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Button現在フォルダ)
        Me.GroupBox16.Controls.Add(Me.Buttonデフォルトフォルダ)
        Me.GroupBox16.Controls.Add(Me.Button本体フォルダ)
        Me.GroupBox16.Location = New System.Drawing.Point(6, 199)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(528, 49)
        Me.GroupBox16.TabIndex = 4
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "ＤＢⅢフォルダ内確認"
        '
        'Button現在フォルダ
        '
        Me.Button現在フォルダ.Location = New System.Drawing.Point(345, 18)
        Me.Button現在フォルダ.Name = "Button現在フォルダ"
        Me.Button現在フォルダ.Size = New System.Drawing.Size(150, 25)
        Me.Button現在フォルダ.TabIndex = 7
        Me.Button現在フォルダ.Tag = "3"
        Me.Button現在フォルダ.Text = "現在のDATAフォルダ"
        Me.Button現在フォルダ.UseVisualStyleBackColor = True
        '
        'Buttonデフォルトフォルダ
        '
        Me.Buttonデフォルトフォルダ.Location = New System.Drawing.Point(185, 18)
        Me.Buttonデフォルトフォルダ.Name = "Buttonデフォルトフォルダ"
        Me.Buttonデフォルトフォルダ.Size = New System.Drawing.Size(150, 25)
        Me.Buttonデフォルトフォルダ.TabIndex = 6
        Me.Buttonデフォルトフォルダ.Tag = "2"
        Me.Buttonデフォルトフォルダ.Text = "デフォルトDATAフォルダ"
        Me.Buttonデフォルトフォルダ.UseVisualStyleBackColor = True
        '
        'Button本体フォルダ
        '
        Me.Button本体フォルダ.Location = New System.Drawing.Point(25, 18)
        Me.Button本体フォルダ.Name = "Button本体フォルダ"
        Me.Button本体フォルダ.Size = New System.Drawing.Size(150, 25)
        Me.Button本体フォルダ.TabIndex = 5
        Me.Button本体フォルダ.Tag = "1"
        Me.Button本体フォルダ.Text = "本体フォルダ"
        Me.Button本体フォルダ.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ButtonWIN7)
        Me.GroupBox4.Controls.Add(Me.ButtonXp)
        Me.GroupBox4.Controls.Add(Me.Button新確認ドライブ)
        Me.GroupBox4.Controls.Add(Me.Text新確認ドライブ)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 142)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(528, 49)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "新確認申請ＤＡＴＡフォルダ"
        '
        'ButtonWIN7
        '
        Me.ButtonWIN7.Location = New System.Drawing.Point(473, 15)
        Me.ButtonWIN7.Name = "ButtonWIN7"
        Me.ButtonWIN7.Size = New System.Drawing.Size(40, 24)
        Me.ButtonWIN7.TabIndex = 4
        Me.ButtonWIN7.Text = "Win7"
        Me.ToolTip1.SetToolTip(Me.ButtonWIN7, "Win7の基本保存フォルダを表示")
        Me.ButtonWIN7.UseVisualStyleBackColor = True
        '
        'ButtonXp
        '
        Me.ButtonXp.Location = New System.Drawing.Point(434, 15)
        Me.ButtonXp.Name = "ButtonXp"
        Me.ButtonXp.Size = New System.Drawing.Size(40, 24)
        Me.ButtonXp.TabIndex = 3
        Me.ButtonXp.Text = "Xp"
        Me.ToolTip1.SetToolTip(Me.ButtonXp, "Ｘｐの基本保存フォルダを表示")
        Me.ButtonXp.UseVisualStyleBackColor = True
        '
        'Button新確認ドライブ
        '
        Me.Button新確認ドライブ.Location = New System.Drawing.Point(395, 15)
        Me.Button新確認ドライブ.Name = "Button新確認ドライブ"
        Me.Button新確認ドライブ.Size = New System.Drawing.Size(40, 24)
        Me.Button新確認ドライブ.TabIndex = 2
        Me.Button新確認ドライブ.Tag = "2"
        Me.Button新確認ドライブ.Text = "参照"
        Me.ToolTip1.SetToolTip(Me.Button新確認ドライブ, "ドライブ・フォルダの参照")
        Me.Button新確認ドライブ.UseVisualStyleBackColor = True
        '
        'Text新確認ドライブ
        '
        Me.Text新確認ドライブ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text新確認ドライブ.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text新確認ドライブ.Location = New System.Drawing.Point(25, 18)
        Me.Text新確認ドライブ.Name = "Text新確認ドライブ"
        Me.Text新確認ドライブ.Size = New System.Drawing.Size(364, 19)
        Me.Text新確認ドライブ.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButtonＤＢＤＦ)
        Me.GroupBox3.Controls.Add(Me.ButtonＤＢドライブ)
        Me.GroupBox3.Controls.Add(Me.TextＤＢドライブ)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 85)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(528, 49)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "データベース　フォルダ"
        '
        'ButtonＤＢＤＦ
        '
        Me.ButtonＤＢＤＦ.Location = New System.Drawing.Point(473, 15)
        Me.ButtonＤＢＤＦ.Name = "ButtonＤＢＤＦ"
        Me.ButtonＤＢＤＦ.Size = New System.Drawing.Size(40, 24)
        Me.ButtonＤＢＤＦ.TabIndex = 3
        Me.ButtonＤＢＤＦ.Tag = "1"
        Me.ButtonＤＢＤＦ.Text = "DF"
        Me.ToolTip1.SetToolTip(Me.ButtonＤＢＤＦ, "デフォルトのフォルダを表示")
        Me.ButtonＤＢＤＦ.UseVisualStyleBackColor = True
        '
        'ButtonＤＢドライブ
        '
        Me.ButtonＤＢドライブ.Location = New System.Drawing.Point(434, 15)
        Me.ButtonＤＢドライブ.Name = "ButtonＤＢドライブ"
        Me.ButtonＤＢドライブ.Size = New System.Drawing.Size(40, 24)
        Me.ButtonＤＢドライブ.TabIndex = 2
        Me.ButtonＤＢドライブ.Tag = "1"
        Me.ButtonＤＢドライブ.Text = "参照"
        Me.ToolTip1.SetToolTip(Me.ButtonＤＢドライブ, "ドライブ・フォルダの参照")
        Me.ButtonＤＢドライブ.UseVisualStyleBackColor = True
        '
        'TextＤＢドライブ
        '
        Me.TextＤＢドライブ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextＤＢドライブ.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextＤＢドライブ.Location = New System.Drawing.Point(25, 18)
        Me.TextＤＢドライブ.Name = "TextＤＢドライブ"
        Me.TextＤＢドライブ.Size = New System.Drawing.Size(403, 19)
        Me.TextＤＢドライブ.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Labelインデックス)
        Me.GroupBox2.Controls.Add(Me.Labelカウント)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(497, 29)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(441, 82)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "物件数"
        Me.GroupBox2.Visible = False
        '
        'Labelインデックス
        '
        Me.Labelインデックス.BackColor = System.Drawing.Color.White
        Me.Labelインデックス.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labelインデックス.ForeColor = System.Drawing.Color.Blue
        Me.Labelインデックス.Location = New System.Drawing.Point(268, 35)
        Me.Labelインデックス.Name = "Labelインデックス"
        Me.Labelインデックス.Size = New System.Drawing.Size(104, 12)
        Me.Labelインデックス.TabIndex = 6
        Me.Labelインデックス.Text = "INDEX"
        Me.Labelインデックス.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelカウント
        '
        Me.Labelカウント.BackColor = System.Drawing.Color.White
        Me.Labelカウント.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labelカウント.ForeColor = System.Drawing.Color.Red
        Me.Labelカウント.Location = New System.Drawing.Point(71, 35)
        Me.Labelカウント.Name = "Labelカウント"
        Me.Labelカウント.Size = New System.Drawing.Size(104, 12)
        Me.Labelカウント.TabIndex = 5
        Me.Labelカウント.Text = "カウント"
        Me.Labelカウント.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(106, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(243, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "違いが生じている場合は、最適化を行ってください。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(374, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "件"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(177, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "件"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(287, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "設計INDEX"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(90, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "レコードカウント"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Text事務所名)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 62)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "事務所名"
        '
        'Text事務所名
        '
        Me.Text事務所名.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text事務所名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text事務所名.Location = New System.Drawing.Point(25, 23)
        Me.Text事務所名.Name = "Text事務所名"
        Me.Text事務所名.Size = New System.Drawing.Size(364, 19)
        Me.Text事務所名.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(544, 260)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ＤＡＴＡ"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.ButtonＣＳＶインポート)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 171)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(528, 65)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "ＣＳＶファイル読込"
        Me.GroupBox6.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(126, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "ＣＳＶファイル（カンマ付）を読み込むことが出来ます。"
        '
        'ButtonＣＳＶインポート
        '
        Me.ButtonＣＳＶインポート.Location = New System.Drawing.Point(128, 30)
        Me.ButtonＣＳＶインポート.Name = "ButtonＣＳＶインポート"
        Me.ButtonＣＳＶインポート.Size = New System.Drawing.Size(246, 24)
        Me.ButtonＣＳＶインポート.TabIndex = 2
        Me.ButtonＣＳＶインポート.Text = "ＣＳＶインポート"
        Me.ButtonＣＳＶインポート.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ButtonＦＤ申請ドライブ)
        Me.GroupBox5.Controls.Add(Me.Text申請ドライブ)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 116)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(528, 49)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ＦＤ申請ＤＡＴＡフォルダ"
        Me.GroupBox5.Visible = False
        '
        'ButtonＦＤ申請ドライブ
        '
        Me.ButtonＦＤ申請ドライブ.Location = New System.Drawing.Point(434, 15)
        Me.ButtonＦＤ申請ドライブ.Name = "ButtonＦＤ申請ドライブ"
        Me.ButtonＦＤ申請ドライブ.Size = New System.Drawing.Size(40, 24)
        Me.ButtonＦＤ申請ドライブ.TabIndex = 2
        Me.ButtonＦＤ申請ドライブ.Tag = "3"
        Me.ButtonＦＤ申請ドライブ.Text = "参照"
        Me.ToolTip1.SetToolTip(Me.ButtonＦＤ申請ドライブ, "ドライブ・フォルダの参照")
        Me.ButtonＦＤ申請ドライブ.UseVisualStyleBackColor = True
        '
        'Text申請ドライブ
        '
        Me.Text申請ドライブ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text申請ドライブ.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text申請ドライブ.Location = New System.Drawing.Point(25, 18)
        Me.Text申請ドライブ.Name = "Text申請ドライブ"
        Me.Text申請ドライブ.Size = New System.Drawing.Size(403, 19)
        Me.Text申請ドライブ.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage3.Controls.Add(Me.プリンター列挙List)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(544, 260)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "印刷"
        '
        'プリンター列挙List
        '
        Me.プリンター列挙List.FormattingEnabled = True
        Me.プリンター列挙List.ItemHeight = 12
        Me.プリンター列挙List.Location = New System.Drawing.Point(414, 228)
        Me.プリンター列挙List.Name = "プリンター列挙List"
        Me.プリンター列挙List.Size = New System.Drawing.Size(105, 16)
        Me.プリンター列挙List.TabIndex = 9
        Me.プリンター列挙List.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Radioゴシック)
        Me.GroupBox8.Controls.Add(Me.Radio明朝)
        Me.GroupBox8.Location = New System.Drawing.Point(50, 79)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(441, 50)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "書込文字の書体"
        '
        'Radioゴシック
        '
        Me.Radioゴシック.AutoSize = True
        Me.Radioゴシック.Location = New System.Drawing.Point(174, 21)
        Me.Radioゴシック.Name = "Radioゴシック"
        Me.Radioゴシック.Size = New System.Drawing.Size(81, 16)
        Me.Radioゴシック.TabIndex = 1
        Me.Radioゴシック.TabStop = True
        Me.Radioゴシック.Text = "ＭＳ ゴシック"
        Me.Radioゴシック.UseVisualStyleBackColor = True
        '
        'Radio明朝
        '
        Me.Radio明朝.AutoSize = True
        Me.Radio明朝.Location = New System.Drawing.Point(74, 21)
        Me.Radio明朝.Name = "Radio明朝"
        Me.Radio明朝.Size = New System.Drawing.Size(71, 16)
        Me.Radio明朝.TabIndex = 0
        Me.Radio明朝.TabStop = True
        Me.Radio明朝.Text = "ＭＳ 明朝"
        Me.Radio明朝.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Comboプリンター)
        Me.GroupBox7.Location = New System.Drawing.Point(50, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(441, 50)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "印　刷"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "プリンター"
        '
        'Comboプリンター
        '
        Me.Comboプリンター.FormattingEnabled = True
        Me.Comboプリンター.Location = New System.Drawing.Point(74, 18)
        Me.Comboプリンター.Name = "Comboプリンター"
        Me.Comboプリンター.Size = New System.Drawing.Size(336, 20)
        Me.Comboプリンター.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage4.Controls.Add(Me.GroupBox15)
        Me.TabPage4.Controls.Add(Me.GroupBox14)
        Me.TabPage4.Controls.Add(Me.GroupBox12)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Controls.Add(Me.GroupBox10)
        Me.TabPage4.Controls.Add(Me.GroupBox9)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(544, 260)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "その他"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label23)
        Me.GroupBox15.Controls.Add(Me.Button完全削除)
        Me.GroupBox15.Location = New System.Drawing.Point(50, 146)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(441, 40)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "完全削除"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(61, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(215, 12)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "環境設定及びＤＢデータを完全に削除します"
        '
        'Button完全削除
        '
        Me.Button完全削除.BackColor = System.Drawing.Color.Red
        Me.Button完全削除.ForeColor = System.Drawing.Color.White
        Me.Button完全削除.Location = New System.Drawing.Point(310, 12)
        Me.Button完全削除.Name = "Button完全削除"
        Me.Button完全削除.Size = New System.Drawing.Size(94, 24)
        Me.Button完全削除.TabIndex = 3
        Me.Button完全削除.Text = "完全削除"
        Me.Button完全削除.UseVisualStyleBackColor = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label22)
        Me.GroupBox14.Controls.Add(Me.Button環境削除)
        Me.GroupBox14.Location = New System.Drawing.Point(50, 100)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(441, 40)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "環境設定"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(61, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(138, 12)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "デフォルトの環境設定に戻す"
        '
        'Button環境削除
        '
        Me.Button環境削除.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button環境削除.Location = New System.Drawing.Point(310, 12)
        Me.Button環境削除.Name = "Button環境削除"
        Me.Button環境削除.Size = New System.Drawing.Size(94, 24)
        Me.Button環境削除.TabIndex = 3
        Me.Button環境削除.Text = "環境設定削除"
        Me.Button環境削除.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Radio監視アクティブ)
        Me.GroupBox12.Controls.Add(Me.Radio監視常時)
        Me.GroupBox12.Controls.Add(Me.Label10)
        Me.GroupBox12.Controls.Add(Me.Label9)
        Me.GroupBox12.Controls.Add(Me.Text監視間隔)
        Me.GroupBox12.Controls.Add(Me.Checkフォルダ監視)
        Me.GroupBox12.Location = New System.Drawing.Point(509, 50)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(441, 85)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Visible = False
        '
        'Radio監視アクティブ
        '
        Me.Radio監視アクティブ.AutoSize = True
        Me.Radio監視アクティブ.Location = New System.Drawing.Point(74, 58)
        Me.Radio監視アクティブ.Name = "Radio監視アクティブ"
        Me.Radio監視アクティブ.Size = New System.Drawing.Size(152, 16)
        Me.Radio監視アクティブ.TabIndex = 11
        Me.Radio監視アクティブ.TabStop = True
        Me.Radio監視アクティブ.Text = "フォームがアクティブな時だけ"
        Me.Radio監視アクティブ.UseVisualStyleBackColor = True
        '
        'Radio監視常時
        '
        Me.Radio監視常時.AutoSize = True
        Me.Radio監視常時.Location = New System.Drawing.Point(74, 36)
        Me.Radio監視常時.Name = "Radio監視常時"
        Me.Radio監視常時.Size = New System.Drawing.Size(47, 16)
        Me.Radio監視常時.TabIndex = 10
        Me.Radio監視常時.TabStop = True
        Me.Radio監視常時.Text = "常時"
        Me.Radio監視常時.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(382, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "秒"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(279, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "監視間隔"
        '
        'Text監視間隔
        '
        Me.Text監視間隔.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text監視間隔.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text監視間隔.Location = New System.Drawing.Point(338, 35)
        Me.Text監視間隔.Name = "Text監視間隔"
        Me.Text監視間隔.Size = New System.Drawing.Size(44, 19)
        Me.Text監視間隔.TabIndex = 2
        '
        'Checkフォルダ監視
        '
        Me.Checkフォルダ監視.AutoSize = True
        Me.Checkフォルダ監視.Location = New System.Drawing.Point(47, 15)
        Me.Checkフォルダ監視.Name = "Checkフォルダ監視"
        Me.Checkフォルダ監視.Size = New System.Drawing.Size(218, 16)
        Me.Checkフォルダ監視.TabIndex = 1
        Me.Checkフォルダ監視.Text = "Ｗｏｒｋｓ・ＳＬＭで、フォルダを監視します。"
        Me.Checkフォルダ監視.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Check管理権)
        Me.GroupBox11.Location = New System.Drawing.Point(50, 54)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(441, 40)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "管理権"
        '
        'Check管理権
        '
        Me.Check管理権.AutoSize = True
        Me.Check管理権.Location = New System.Drawing.Point(47, 18)
        Me.Check管理権.Name = "Check管理権"
        Me.Check管理権.Size = New System.Drawing.Size(182, 16)
        Me.Check管理権.TabIndex = 0
        Me.Check管理権.Text = "管理権を、このＰＣに固定します。"
        Me.Check管理権.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label8)
        Me.GroupBox10.Controls.Add(Me.Button異常事態)
        Me.GroupBox10.Location = New System.Drawing.Point(50, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(441, 40)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "異常事態"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(61, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(214, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "どうしてもＤＡＴＡが登録・更新出来ない場合"
        '
        'Button異常事態
        '
        Me.Button異常事態.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button異常事態.Location = New System.Drawing.Point(310, 12)
        Me.Button異常事態.Name = "Button異常事態"
        Me.Button異常事態.Size = New System.Drawing.Size(91, 24)
        Me.Button異常事態.TabIndex = 2
        Me.Button異常事態.Text = "注意！"
        Me.Button異常事態.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Text書類年月日)
        Me.GroupBox9.Location = New System.Drawing.Point(50, 192)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(441, 40)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "日程及び書類関係の年月日"
        '
        'Text書類年月日
        '
        Me.Text書類年月日.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text書類年月日.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text書類年月日.Location = New System.Drawing.Point(63, 15)
        Me.Text書類年月日.Name = "Text書類年月日"
        Me.Text書類年月日.Size = New System.Drawing.Size(323, 19)
        Me.Text書類年月日.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(544, 260)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "インポート"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Controls.Add(Me.Label20)
        Me.GroupBox13.Controls.Add(Me.Label19)
        Me.GroupBox13.Controls.Add(Me.Label18)
        Me.GroupBox13.Controls.Add(Me.Label17)
        Me.GroupBox13.Controls.Add(Me.Label16)
        Me.GroupBox13.Controls.Add(Me.Label15)
        Me.GroupBox13.Controls.Add(Me.Label14)
        Me.GroupBox13.Controls.Add(Me.Label13)
        Me.GroupBox13.Controls.Add(Me.Label12)
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.Button変換ＤＢ)
        Me.GroupBox13.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(528, 244)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "エクスポートファイルの設定"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Location = New System.Drawing.Point(280, 161)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(124, 12)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "DBG＋設計番号＋.mdb"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Location = New System.Drawing.Point(280, 140)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 12)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "業務日報ＤＢ3.mdb"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Location = New System.Drawing.Point(280, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 12)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "業務記録3.mdb"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Location = New System.Drawing.Point(270, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 12)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "作成後ファイル名"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Location = New System.Drawing.Point(59, 161)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(159, 12)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "DBG＋設計番号＋.tdb　　複数"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(59, 140)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 12)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "業務日報ＤＢ２.tdb"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(59, 119)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 12)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "施工業者２.tdb"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(59, 98)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 12)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "元請業者２.tdb"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(59, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 12)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "業務記録２.tdb"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(49, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 12)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "エクスポートファイル名"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(29, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(398, 12)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "以前の「建築士事務所ＤＢⅡ」のエクスポートファイルから、ＤＢⅢにインポートします。"
        '
        'Button変換ＤＢ
        '
        Me.Button変換ＤＢ.Location = New System.Drawing.Point(173, 190)
        Me.Button変換ＤＢ.Name = "Button変換ＤＢ"
        Me.Button変換ＤＢ.Size = New System.Drawing.Size(187, 35)
        Me.Button変換ＤＢ.TabIndex = 4
        Me.Button変換ＤＢ.Text = "エクスポートファイル読込"
        Me.Button変換ＤＢ.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(522, 226)
        Me.ShapeContainer1.TabIndex = 18
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 230
        Me.LineShape5.X2 = 260
        Me.LineShape5.Y1 = 151
        Me.LineShape5.Y2 = 151
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 160
        Me.LineShape4.X2 = 260
        Me.LineShape4.Y1 = 131
        Me.LineShape4.Y2 = 131
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 160
        Me.LineShape3.X2 = 260
        Me.LineShape3.Y1 = 108
        Me.LineShape3.Y2 = 88
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 160
        Me.LineShape2.X2 = 260
        Me.LineShape2.Y1 = 88
        Me.LineShape2.Y2 = 88
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 160
        Me.LineShape1.X2 = 260
        Me.LineShape1.Y1 = 65
        Me.LineShape1.Y2 = 88
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel進捗
        '
        Me.Panel進捗.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel進捗.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel進捗.Controls.Add(Me.ProgressBar進捗)
        Me.Panel進捗.Controls.Add(Me.Label進捗)
        Me.Panel進捗.Location = New System.Drawing.Point(3, 0)
        Me.Panel進捗.Name = "Panel進捗"
        Me.Panel進捗.Size = New System.Drawing.Size(249, 61)
        Me.Panel進捗.TabIndex = 25
        Me.Panel進捗.Visible = False
        '
        'ProgressBar進捗
        '
        Me.ProgressBar進捗.Location = New System.Drawing.Point(15, 25)
        Me.ProgressBar進捗.Name = "ProgressBar進捗"
        Me.ProgressBar進捗.Size = New System.Drawing.Size(217, 16)
        Me.ProgressBar進捗.TabIndex = 5
        '
        'Label進捗
        '
        Me.Label進捗.BackColor = System.Drawing.Color.Transparent
        Me.Label進捗.ForeColor = System.Drawing.Color.Black
        Me.Label進捗.Location = New System.Drawing.Point(19, 10)
        Me.Label進捗.Name = "Label進捗"
        Me.Label進捗.Size = New System.Drawing.Size(213, 12)
        Me.Label進捗.TabIndex = 4
        Me.Label進捗.Text = "進捗状況"
        '
        'DBkankyo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(594, 352)
        Me.Controls.Add(Me.Panel進捗)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DBkankyo"
        Me.Text = "環境設定"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.Panel進捗.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
