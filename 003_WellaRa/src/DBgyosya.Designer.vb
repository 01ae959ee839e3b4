<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DBgyosya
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DBgyosya))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button業者間複写 = New System.Windows.Forms.Button()
        Me.Button読込XML = New System.Windows.Forms.Button()
        Me.Button業者戻る = New System.Windows.Forms.Button()
        Me.Button業者選択 = New System.Windows.Forms.Button()
        Me.Button宛名印刷 = New System.Windows.Forms.Button()
        Me.Button業者並替 = New System.Windows.Forms.Button()
        Me.Button業者削除 = New System.Windows.Forms.Button()
        Me.Button業者更新 = New System.Windows.Forms.Button()
        Me.Button業者登録 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text業者住所 = New System.Windows.Forms.TextBox()
        Me.Text業者郵便番号 = New System.Windows.Forms.TextBox()
        Me.Text業者ＦＡＸ = New System.Windows.Forms.TextBox()
        Me.Text業者電話 = New System.Windows.Forms.TextBox()
        Me.Text業者名 = New System.Windows.Forms.TextBox()
        Me.DataGrid業者 = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button並替上移動 = New System.Windows.Forms.Button()
        Me.Button並替下移動 = New System.Windows.Forms.Button()
        Me.Button並替登録 = New System.Windows.Forms.Button()
        Me.List並替 = New System.Windows.Forms.ListBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Check並替 = New System.Windows.Forms.CheckBox()
        Me.Button並替戻る = New System.Windows.Forms.Button()
        Me.Label伝言 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGrid業者, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button業者間複写)
        Me.GroupBox1.Controls.Add(Me.Button読込XML)
        Me.GroupBox1.Controls.Add(Me.Button業者戻る)
        Me.GroupBox1.Controls.Add(Me.Button業者選択)
        Me.GroupBox1.Controls.Add(Me.Button宛名印刷)
        Me.GroupBox1.Controls.Add(Me.Button業者並替)
        Me.GroupBox1.Controls.Add(Me.Button業者削除)
        Me.GroupBox1.Controls.Add(Me.Button業者更新)
        Me.GroupBox1.Controls.Add(Me.Button業者登録)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 406)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(629, 145)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button業者間複写
        '
        Me.Button業者間複写.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業者間複写.Location = New System.Drawing.Point(549, 88)
        Me.Button業者間複写.Name = "Button業者間複写"
        Me.Button業者間複写.Size = New System.Drawing.Size(71, 20)
        Me.Button業者間複写.TabIndex = 9
        Me.Button業者間複写.Text = "複　写"
        Me.ToolTip1.SetToolTip(Me.Button業者間複写, "設計元請と施工業者間の複写")
        Me.Button業者間複写.UseVisualStyleBackColor = True
        '
        'Button読込XML
        '
        Me.Button読込XML.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button読込XML.Location = New System.Drawing.Point(549, 66)
        Me.Button読込XML.Name = "Button読込XML"
        Me.Button読込XML.Size = New System.Drawing.Size(71, 20)
        Me.Button読込XML.TabIndex = 8
        Me.Button読込XML.Text = "新確認読"
        Me.ToolTip1.SetToolTip(Me.Button読込XML, "新確認申請より施工業者を読込")
        Me.Button読込XML.UseVisualStyleBackColor = True
        '
        'Button業者戻る
        '
        Me.Button業者戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業者戻る.Location = New System.Drawing.Point(549, 110)
        Me.Button業者戻る.Name = "Button業者戻る"
        Me.Button業者戻る.Size = New System.Drawing.Size(71, 20)
        Me.Button業者戻る.TabIndex = 7
        Me.Button業者戻る.Tag = "4"
        Me.Button業者戻る.Text = "戻　る"
        Me.Button業者戻る.UseVisualStyleBackColor = True
        '
        'Button業者選択
        '
        Me.Button業者選択.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業者選択.Location = New System.Drawing.Point(549, 22)
        Me.Button業者選択.Name = "Button業者選択"
        Me.Button業者選択.Size = New System.Drawing.Size(71, 42)
        Me.Button業者選択.TabIndex = 6
        Me.Button業者選択.Tag = "3"
        Me.Button業者選択.Text = "選　択"
        Me.ToolTip1.SetToolTip(Me.Button業者選択, "左記内容をリンクする")
        Me.Button業者選択.UseVisualStyleBackColor = True
        '
        'Button宛名印刷
        '
        Me.Button宛名印刷.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button宛名印刷.Location = New System.Drawing.Point(472, 110)
        Me.Button宛名印刷.Name = "Button宛名印刷"
        Me.Button宛名印刷.Size = New System.Drawing.Size(71, 20)
        Me.Button宛名印刷.TabIndex = 5
        Me.Button宛名印刷.Text = "宛名印刷"
        Me.ToolTip1.SetToolTip(Me.Button宛名印刷, "宛名印刷に内容を渡す")
        Me.Button宛名印刷.UseVisualStyleBackColor = True
        '
        'Button業者並替
        '
        Me.Button業者並替.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業者並替.Location = New System.Drawing.Point(472, 88)
        Me.Button業者並替.Name = "Button業者並替"
        Me.Button業者並替.Size = New System.Drawing.Size(71, 20)
        Me.Button業者並替.TabIndex = 4
        Me.Button業者並替.Text = "並　替"
        Me.ToolTip1.SetToolTip(Me.Button業者並替, "ＤＡＴＡ並び替え")
        Me.Button業者並替.UseVisualStyleBackColor = True
        '
        'Button業者削除
        '
        Me.Button業者削除.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業者削除.Location = New System.Drawing.Point(472, 66)
        Me.Button業者削除.Name = "Button業者削除"
        Me.Button業者削除.Size = New System.Drawing.Size(71, 20)
        Me.Button業者削除.TabIndex = 3
        Me.Button業者削除.Text = "削　除"
        Me.ToolTip1.SetToolTip(Me.Button業者削除, "参照内容削除")
        Me.Button業者削除.UseVisualStyleBackColor = True
        '
        'Button業者更新
        '
        Me.Button業者更新.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業者更新.Location = New System.Drawing.Point(472, 44)
        Me.Button業者更新.Name = "Button業者更新"
        Me.Button業者更新.Size = New System.Drawing.Size(71, 20)
        Me.Button業者更新.TabIndex = 2
        Me.Button業者更新.Text = "更　新"
        Me.ToolTip1.SetToolTip(Me.Button業者更新, "内容更新")
        Me.Button業者更新.UseVisualStyleBackColor = True
        '
        'Button業者登録
        '
        Me.Button業者登録.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button業者登録.Location = New System.Drawing.Point(472, 22)
        Me.Button業者登録.Name = "Button業者登録"
        Me.Button業者登録.Size = New System.Drawing.Size(71, 20)
        Me.Button業者登録.TabIndex = 1
        Me.Button業者登録.Text = "追加登録"
        Me.ToolTip1.SetToolTip(Me.Button業者登録, "追加登録")
        Me.Button業者登録.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Text業者住所)
        Me.GroupBox2.Controls.Add(Me.Text業者郵便番号)
        Me.GroupBox2.Controls.Add(Me.Text業者ＦＡＸ)
        Me.GroupBox2.Controls.Add(Me.Text業者電話)
        Me.GroupBox2.Controls.Add(Me.Text業者名)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(460, 130)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "住　所"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "郵便番号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ＦＡＸ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "電　話"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "業者名"
        '
        'Text業者住所
        '
        Me.Text業者住所.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text業者住所.Location = New System.Drawing.Point(68, 103)
        Me.Text業者住所.Name = "Text業者住所"
        Me.Text業者住所.Size = New System.Drawing.Size(367, 19)
        Me.Text業者住所.TabIndex = 4
        Me.Text業者住所.Tag = "5"
        '
        'Text業者郵便番号
        '
        Me.Text業者郵便番号.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text業者郵便番号.Location = New System.Drawing.Point(68, 81)
        Me.Text業者郵便番号.Name = "Text業者郵便番号"
        Me.Text業者郵便番号.Size = New System.Drawing.Size(367, 19)
        Me.Text業者郵便番号.TabIndex = 3
        Me.Text業者郵便番号.Tag = "4"
        '
        'Text業者ＦＡＸ
        '
        Me.Text業者ＦＡＸ.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text業者ＦＡＸ.Location = New System.Drawing.Point(68, 59)
        Me.Text業者ＦＡＸ.Name = "Text業者ＦＡＸ"
        Me.Text業者ＦＡＸ.Size = New System.Drawing.Size(367, 19)
        Me.Text業者ＦＡＸ.TabIndex = 2
        Me.Text業者ＦＡＸ.Tag = "3"
        '
        'Text業者電話
        '
        Me.Text業者電話.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text業者電話.Location = New System.Drawing.Point(68, 37)
        Me.Text業者電話.Name = "Text業者電話"
        Me.Text業者電話.Size = New System.Drawing.Size(367, 19)
        Me.Text業者電話.TabIndex = 1
        Me.Text業者電話.Tag = "2"
        '
        'Text業者名
        '
        Me.Text業者名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text業者名.Location = New System.Drawing.Point(68, 15)
        Me.Text業者名.Name = "Text業者名"
        Me.Text業者名.Size = New System.Drawing.Size(367, 19)
        Me.Text業者名.TabIndex = 0
        Me.Text業者名.Tag = "1"
        '
        'DataGrid業者
        '
        Me.DataGrid業者.AllowUserToAddRows = False
        Me.DataGrid業者.AllowUserToDeleteRows = False
        Me.DataGrid業者.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid業者.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid業者.Location = New System.Drawing.Point(8, 8)
        Me.DataGrid業者.MultiSelect = False
        Me.DataGrid業者.Name = "DataGrid業者"
        Me.DataGrid業者.ReadOnly = True
        Me.DataGrid業者.RowHeadersVisible = False
        Me.DataGrid業者.RowTemplate.Height = 21
        Me.DataGrid業者.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid業者.Size = New System.Drawing.Size(629, 392)
        Me.DataGrid業者.TabIndex = 1
        '
        'Button並替上移動
        '
        Me.Button並替上移動.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button並替上移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button並替上移動.Location = New System.Drawing.Point(549, 41)
        Me.Button並替上移動.Name = "Button並替上移動"
        Me.Button並替上移動.Size = New System.Drawing.Size(33, 20)
        Me.Button並替上移動.TabIndex = 9
        Me.Button並替上移動.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.Button並替上移動, "選択行の上移動")
        Me.Button並替上移動.UseVisualStyleBackColor = True
        '
        'Button並替下移動
        '
        Me.Button並替下移動.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button並替下移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button並替下移動.Location = New System.Drawing.Point(587, 41)
        Me.Button並替下移動.Name = "Button並替下移動"
        Me.Button並替下移動.Size = New System.Drawing.Size(33, 20)
        Me.Button並替下移動.TabIndex = 10
        Me.Button並替下移動.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.Button並替下移動, "選択行の下移動")
        Me.Button並替下移動.UseVisualStyleBackColor = True
        '
        'Button並替登録
        '
        Me.Button並替登録.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button並替登録.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button並替登録.Location = New System.Drawing.Point(550, 64)
        Me.Button並替登録.Name = "Button並替登録"
        Me.Button並替登録.Size = New System.Drawing.Size(71, 20)
        Me.Button並替登録.TabIndex = 11
        Me.Button並替登録.Tag = "10"
        Me.Button並替登録.Text = "登　録"
        Me.ToolTip1.SetToolTip(Me.Button並替登録, "書換登録")
        Me.Button並替登録.UseVisualStyleBackColor = True
        '
        'List並替
        '
        Me.List並替.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.List並替.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List並替.FormattingEnabled = True
        Me.List並替.ItemHeight = 12
        Me.List並替.Location = New System.Drawing.Point(10, 18)
        Me.List並替.Name = "List並替"
        Me.List並替.Size = New System.Drawing.Size(533, 472)
        Me.List並替.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Check並替)
        Me.GroupBox3.Controls.Add(Me.Button並替戻る)
        Me.GroupBox3.Controls.Add(Me.Button並替登録)
        Me.GroupBox3.Controls.Add(Me.Button並替下移動)
        Me.GroupBox3.Controls.Add(Me.Button並替上移動)
        Me.GroupBox3.Controls.Add(Me.Label伝言)
        Me.GroupBox3.Controls.Add(Me.List並替)
        Me.GroupBox3.Location = New System.Drawing.Point(401, 406)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(629, 543)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "業者ＤＡＴＡ並び替え"
        '
        'Check並替
        '
        Me.Check並替.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check並替.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check並替.Location = New System.Drawing.Point(549, 18)
        Me.Check並替.Name = "Check並替"
        Me.Check並替.Size = New System.Drawing.Size(71, 20)
        Me.Check並替.TabIndex = 13
        Me.Check並替.Text = "並　替"
        Me.Check並替.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check並替.UseVisualStyleBackColor = True
        '
        'Button並替戻る
        '
        Me.Button並替戻る.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button並替戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button並替戻る.Location = New System.Drawing.Point(550, 87)
        Me.Button並替戻る.Name = "Button並替戻る"
        Me.Button並替戻る.Size = New System.Drawing.Size(71, 20)
        Me.Button並替戻る.TabIndex = 12
        Me.Button並替戻る.Tag = "11"
        Me.Button並替戻る.Text = "戻　る"
        Me.Button並替戻る.UseVisualStyleBackColor = True
        '
        'Label伝言
        '
        Me.Label伝言.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label伝言.BackColor = System.Drawing.Color.White
        Me.Label伝言.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label伝言.ForeColor = System.Drawing.Color.Red
        Me.Label伝言.Location = New System.Drawing.Point(10, 516)
        Me.Label伝言.Name = "Label伝言"
        Me.Label伝言.Size = New System.Drawing.Size(533, 17)
        Me.Label伝言.TabIndex = 7
        Me.Label伝言.Text = "業者名"
        Me.Label伝言.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DBgyosya
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(647, 562)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.DataGrid業者)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "DBgyosya"
        Me.Text = "施工業者"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGrid業者, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text業者住所 As System.Windows.Forms.TextBox
    Friend WithEvents Text業者郵便番号 As System.Windows.Forms.TextBox
    Friend WithEvents Text業者ＦＡＸ As System.Windows.Forms.TextBox
    Friend WithEvents Text業者電話 As System.Windows.Forms.TextBox
    Friend WithEvents Text業者名 As System.Windows.Forms.TextBox
    Friend WithEvents Button業者戻る As System.Windows.Forms.Button
    Friend WithEvents Button業者選択 As System.Windows.Forms.Button
    Friend WithEvents Button宛名印刷 As System.Windows.Forms.Button
    Friend WithEvents Button業者並替 As System.Windows.Forms.Button
    Friend WithEvents Button業者削除 As System.Windows.Forms.Button
    Friend WithEvents Button業者更新 As System.Windows.Forms.Button
    Friend WithEvents Button業者登録 As System.Windows.Forms.Button
    Friend WithEvents DataGrid業者 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents List並替 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button並替戻る As System.Windows.Forms.Button
    Friend WithEvents Button並替登録 As System.Windows.Forms.Button
    Friend WithEvents Button並替下移動 As System.Windows.Forms.Button
    Friend WithEvents Button並替上移動 As System.Windows.Forms.Button
    Friend WithEvents Label伝言 As System.Windows.Forms.Label
    Friend WithEvents Check並替 As System.Windows.Forms.CheckBox
    Friend WithEvents Button業者間複写 As System.Windows.Forms.Button
    Friend WithEvents Button読込XML As System.Windows.Forms.Button
End Class
