<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GyomuNippoh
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GyomuNippoh))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button削除 = New System.Windows.Forms.Button()
        Me.Radio降順１ = New System.Windows.Forms.RadioButton()
        Me.Radio昇順１ = New System.Windows.Forms.RadioButton()
        Me.DataGrid業務ＤＢ = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Radio降順２ = New System.Windows.Forms.RadioButton()
        Me.Radio昇順２ = New System.Windows.Forms.RadioButton()
        Me.DataGrid日報 = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ButtonＤ印刷 = New System.Windows.Forms.Button()
        Me.ButtonＤ削除 = New System.Windows.Forms.Button()
        Me.ButtonＤ更新 = New System.Windows.Forms.Button()
        Me.ButtonＤ追加 = New System.Windows.Forms.Button()
        Me.Button表題削除 = New System.Windows.Forms.Button()
        Me.Button表題追加 = New System.Windows.Forms.Button()
        Me.Button記入者削除 = New System.Windows.Forms.Button()
        Me.Button記入者追加 = New System.Windows.Forms.Button()
        Me.ButtonToday = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo表題 = New System.Windows.Forms.ComboBox()
        Me.Combo記入者 = New System.Windows.Forms.ComboBox()
        Me.Text年月日 = New System.Windows.Forms.TextBox()
        Me.Text日報 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection()
        Me.SqlCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel印刷 = New System.Windows.Forms.Panel()
        Me.Checkページ番号 = New System.Windows.Forms.CheckBox()
        Me.プリンター列挙List = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboFont = New System.Windows.Forms.ComboBox()
        Me.用紙選択List = New System.Windows.Forms.ListBox()
        Me.Button戻る = New System.Windows.Forms.Button()
        Me.Button印刷印刷 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Radio表示プレビュー = New System.Windows.Forms.RadioButton()
        Me.Radio表示印刷 = New System.Windows.Forms.RadioButton()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Comboプリンター = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid業務ＤＢ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGrid日報, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Panel印刷.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button削除)
        Me.GroupBox1.Controls.Add(Me.Radio降順１)
        Me.GroupBox1.Controls.Add(Me.Radio昇順１)
        Me.GroupBox1.Controls.Add(Me.DataGrid業務ＤＢ)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 220)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "業務日報ＤＢ"
        '
        'Button削除
        '
        Me.Button削除.Location = New System.Drawing.Point(320, 188)
        Me.Button削除.Name = "Button削除"
        Me.Button削除.Size = New System.Drawing.Size(73, 24)
        Me.Button削除.TabIndex = 3
        Me.Button削除.Text = "削除"
        Me.ToolTip1.SetToolTip(Me.Button削除, "選択した行を削除")
        Me.Button削除.UseVisualStyleBackColor = True
        '
        'Radio降順１
        '
        Me.Radio降順１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio降順１.Location = New System.Drawing.Point(46, 188)
        Me.Radio降順１.Name = "Radio降順１"
        Me.Radio降順１.Size = New System.Drawing.Size(25, 25)
        Me.Radio降順１.TabIndex = 2
        Me.Radio降順１.TabStop = True
        Me.Radio降順１.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.Radio降順１, "降順")
        Me.Radio降順１.UseVisualStyleBackColor = True
        '
        'Radio昇順１
        '
        Me.Radio昇順１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio昇順１.Location = New System.Drawing.Point(15, 188)
        Me.Radio昇順１.Name = "Radio昇順１"
        Me.Radio昇順１.Size = New System.Drawing.Size(25, 25)
        Me.Radio昇順１.TabIndex = 1
        Me.Radio昇順１.TabStop = True
        Me.Radio昇順１.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.Radio昇順１, "昇順")
        Me.Radio昇順１.UseVisualStyleBackColor = True
        '
        'DataGrid業務ＤＢ
        '
        Me.DataGrid業務ＤＢ.AllowUserToAddRows = False
        Me.DataGrid業務ＤＢ.AllowUserToDeleteRows = False
        Me.DataGrid業務ＤＢ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid業務ＤＢ.Location = New System.Drawing.Point(6, 16)
        Me.DataGrid業務ＤＢ.MultiSelect = False
        Me.DataGrid業務ＤＢ.Name = "DataGrid業務ＤＢ"
        Me.DataGrid業務ＤＢ.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid業務ＤＢ.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid業務ＤＢ.RowHeadersVisible = False
        Me.DataGrid業務ＤＢ.RowTemplate.Height = 21
        Me.DataGrid業務ＤＢ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid業務ＤＢ.Size = New System.Drawing.Size(398, 165)
        Me.DataGrid業務ＤＢ.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Radio降順２)
        Me.GroupBox2.Controls.Add(Me.Radio昇順２)
        Me.GroupBox2.Controls.Add(Me.DataGrid日報)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 234)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(410, 220)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(340, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(296, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Label5"
        Me.Label5.Visible = False
        '
        'Radio降順２
        '
        Me.Radio降順２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio降順２.Location = New System.Drawing.Point(46, 188)
        Me.Radio降順２.Name = "Radio降順２"
        Me.Radio降順２.Size = New System.Drawing.Size(25, 25)
        Me.Radio降順２.TabIndex = 2
        Me.Radio降順２.TabStop = True
        Me.Radio降順２.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.Radio降順２, "降順")
        Me.Radio降順２.UseVisualStyleBackColor = True
        '
        'Radio昇順２
        '
        Me.Radio昇順２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio昇順２.Location = New System.Drawing.Point(15, 188)
        Me.Radio昇順２.Name = "Radio昇順２"
        Me.Radio昇順２.Size = New System.Drawing.Size(25, 25)
        Me.Radio昇順２.TabIndex = 1
        Me.Radio昇順２.TabStop = True
        Me.Radio昇順２.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.Radio昇順２, "昇順")
        Me.Radio昇順２.UseVisualStyleBackColor = True
        '
        'DataGrid日報
        '
        Me.DataGrid日報.AllowUserToAddRows = False
        Me.DataGrid日報.AllowUserToDeleteRows = False
        Me.DataGrid日報.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid日報.Location = New System.Drawing.Point(6, 16)
        Me.DataGrid日報.MultiSelect = False
        Me.DataGrid日報.Name = "DataGrid日報"
        Me.DataGrid日報.ReadOnly = True
        Me.DataGrid日報.RowHeadersVisible = False
        Me.DataGrid日報.RowTemplate.Height = 21
        Me.DataGrid日報.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid日報.Size = New System.Drawing.Size(398, 165)
        Me.DataGrid日報.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButtonＤ印刷)
        Me.GroupBox3.Controls.Add(Me.ButtonＤ削除)
        Me.GroupBox3.Controls.Add(Me.ButtonＤ更新)
        Me.GroupBox3.Controls.Add(Me.ButtonＤ追加)
        Me.GroupBox3.Controls.Add(Me.Button表題削除)
        Me.GroupBox3.Controls.Add(Me.Button表題追加)
        Me.GroupBox3.Controls.Add(Me.Button記入者削除)
        Me.GroupBox3.Controls.Add(Me.Button記入者追加)
        Me.GroupBox3.Controls.Add(Me.ButtonToday)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Combo表題)
        Me.GroupBox3.Controls.Add(Me.Combo記入者)
        Me.GroupBox3.Controls.Add(Me.Text年月日)
        Me.GroupBox3.Controls.Add(Me.Text日報)
        Me.GroupBox3.Location = New System.Drawing.Point(425, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(498, 446)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'ButtonＤ印刷
        '
        Me.ButtonＤ印刷.Enabled = False
        Me.ButtonＤ印刷.Location = New System.Drawing.Point(401, 414)
        Me.ButtonＤ印刷.Name = "ButtonＤ印刷"
        Me.ButtonＤ印刷.Size = New System.Drawing.Size(75, 24)
        Me.ButtonＤ印刷.TabIndex = 15
        Me.ButtonＤ印刷.Text = "DATA印刷"
        Me.ButtonＤ印刷.UseVisualStyleBackColor = True
        '
        'ButtonＤ削除
        '
        Me.ButtonＤ削除.Location = New System.Drawing.Point(188, 414)
        Me.ButtonＤ削除.Name = "ButtonＤ削除"
        Me.ButtonＤ削除.Size = New System.Drawing.Size(75, 24)
        Me.ButtonＤ削除.TabIndex = 14
        Me.ButtonＤ削除.Text = "DATA削除"
        Me.ButtonＤ削除.UseVisualStyleBackColor = True
        '
        'ButtonＤ更新
        '
        Me.ButtonＤ更新.Location = New System.Drawing.Point(107, 414)
        Me.ButtonＤ更新.Name = "ButtonＤ更新"
        Me.ButtonＤ更新.Size = New System.Drawing.Size(75, 24)
        Me.ButtonＤ更新.TabIndex = 13
        Me.ButtonＤ更新.Text = "DATA更新"
        Me.ButtonＤ更新.UseVisualStyleBackColor = True
        '
        'ButtonＤ追加
        '
        Me.ButtonＤ追加.Location = New System.Drawing.Point(26, 414)
        Me.ButtonＤ追加.Name = "ButtonＤ追加"
        Me.ButtonＤ追加.Size = New System.Drawing.Size(75, 24)
        Me.ButtonＤ追加.TabIndex = 12
        Me.ButtonＤ追加.Text = "DATA追加"
        Me.ButtonＤ追加.UseVisualStyleBackColor = True
        '
        'Button表題削除
        '
        Me.Button表題削除.Location = New System.Drawing.Point(416, 69)
        Me.Button表題削除.Name = "Button表題削除"
        Me.Button表題削除.Size = New System.Drawing.Size(60, 24)
        Me.Button表題削除.TabIndex = 11
        Me.Button表題削除.Tag = "1"
        Me.Button表題削除.Text = "削除"
        Me.ToolTip1.SetToolTip(Me.Button表題削除, "表示されている表題を削除")
        Me.Button表題削除.UseVisualStyleBackColor = True
        '
        'Button表題追加
        '
        Me.Button表題追加.Location = New System.Drawing.Point(350, 69)
        Me.Button表題追加.Name = "Button表題追加"
        Me.Button表題追加.Size = New System.Drawing.Size(60, 24)
        Me.Button表題追加.TabIndex = 10
        Me.Button表題追加.Tag = "0"
        Me.Button表題追加.Text = "追加"
        Me.ToolTip1.SetToolTip(Me.Button表題追加, "表題を追加登録")
        Me.Button表題追加.UseVisualStyleBackColor = True
        '
        'Button記入者削除
        '
        Me.Button記入者削除.Location = New System.Drawing.Point(416, 42)
        Me.Button記入者削除.Name = "Button記入者削除"
        Me.Button記入者削除.Size = New System.Drawing.Size(60, 24)
        Me.Button記入者削除.TabIndex = 9
        Me.Button記入者削除.Tag = "1"
        Me.Button記入者削除.Text = "削除"
        Me.ToolTip1.SetToolTip(Me.Button記入者削除, "表示されている記入者を削除")
        Me.Button記入者削除.UseVisualStyleBackColor = True
        '
        'Button記入者追加
        '
        Me.Button記入者追加.Location = New System.Drawing.Point(350, 42)
        Me.Button記入者追加.Name = "Button記入者追加"
        Me.Button記入者追加.Size = New System.Drawing.Size(60, 24)
        Me.Button記入者追加.TabIndex = 8
        Me.Button記入者追加.Tag = "0"
        Me.Button記入者追加.Text = "追加"
        Me.ToolTip1.SetToolTip(Me.Button記入者追加, "記入者を追加登録")
        Me.Button記入者追加.UseVisualStyleBackColor = True
        '
        'ButtonToday
        '
        Me.ButtonToday.Location = New System.Drawing.Point(350, 15)
        Me.ButtonToday.Name = "ButtonToday"
        Me.ButtonToday.Size = New System.Drawing.Size(60, 24)
        Me.ButtonToday.TabIndex = 7
        Me.ButtonToday.Text = "Today"
        Me.ToolTip1.SetToolTip(Me.ButtonToday, "今日の年月日を記入")
        Me.ButtonToday.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "表　題"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "記入者"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "年月日"
        '
        'Combo表題
        '
        Me.Combo表題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo表題.FormattingEnabled = True
        Me.Combo表題.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Combo表題.Location = New System.Drawing.Point(71, 69)
        Me.Combo表題.Name = "Combo表題"
        Me.Combo表題.Size = New System.Drawing.Size(259, 20)
        Me.Combo表題.TabIndex = 3
        '
        'Combo記入者
        '
        Me.Combo記入者.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo記入者.FormattingEnabled = True
        Me.Combo記入者.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Combo記入者.Location = New System.Drawing.Point(71, 43)
        Me.Combo記入者.Name = "Combo記入者"
        Me.Combo記入者.Size = New System.Drawing.Size(259, 20)
        Me.Combo記入者.TabIndex = 2
        '
        'Text年月日
        '
        Me.Text年月日.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text年月日.Location = New System.Drawing.Point(71, 18)
        Me.Text年月日.Name = "Text年月日"
        Me.Text年月日.Size = New System.Drawing.Size(259, 19)
        Me.Text年月日.TabIndex = 1
        '
        'Text日報
        '
        Me.Text日報.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text日報.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text日報.Location = New System.Drawing.Point(6, 99)
        Me.Text日報.Multiline = True
        Me.Text日報.Name = "Text日報"
        Me.Text日報.Size = New System.Drawing.Size(486, 309)
        Me.Text日報.TabIndex = 0
        Me.Text日報.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "７" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "８" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "９" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１１" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１７" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１８" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１９" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２１" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'SqlConnection1
        '
        Me.SqlConnection1.FireInfoMessageEventOnUserErrors = False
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
        'Panel印刷
        '
        Me.Panel印刷.BackColor = System.Drawing.Color.Gray
        Me.Panel印刷.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel印刷.Controls.Add(Me.Checkページ番号)
        Me.Panel印刷.Controls.Add(Me.プリンター列挙List)
        Me.Panel印刷.Controls.Add(Me.Label4)
        Me.Panel印刷.Controls.Add(Me.ComboFont)
        Me.Panel印刷.Controls.Add(Me.用紙選択List)
        Me.Panel印刷.Controls.Add(Me.Button戻る)
        Me.Panel印刷.Controls.Add(Me.Button印刷印刷)
        Me.Panel印刷.Controls.Add(Me.GroupBox12)
        Me.Panel印刷.Controls.Add(Me.Label82)
        Me.Panel印刷.Controls.Add(Me.Comboプリンター)
        Me.Panel印刷.ForeColor = System.Drawing.Color.White
        Me.Panel印刷.Location = New System.Drawing.Point(424, 154)
        Me.Panel印刷.Name = "Panel印刷"
        Me.Panel印刷.Size = New System.Drawing.Size(378, 159)
        Me.Panel印刷.TabIndex = 54
        Me.Panel印刷.Visible = False
        '
        'Checkページ番号
        '
        Me.Checkページ番号.AutoSize = True
        Me.Checkページ番号.Location = New System.Drawing.Point(140, 69)
        Me.Checkページ番号.Name = "Checkページ番号"
        Me.Checkページ番号.Size = New System.Drawing.Size(90, 16)
        Me.Checkページ番号.TabIndex = 36
        Me.Checkページ番号.Text = "ページ番号有"
        Me.Checkページ番号.UseVisualStyleBackColor = True
        '
        'プリンター列挙List
        '
        Me.プリンター列挙List.FormattingEnabled = True
        Me.プリンター列挙List.ItemHeight = 12
        Me.プリンター列挙List.Location = New System.Drawing.Point(210, 3)
        Me.プリンター列挙List.Name = "プリンター列挙List"
        Me.プリンター列挙List.Size = New System.Drawing.Size(105, 16)
        Me.プリンター列挙List.TabIndex = 25
        Me.プリンター列挙List.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(21, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 12)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "印刷フォント"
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
        Me.用紙選択List.Location = New System.Drawing.Point(106, 3)
        Me.用紙選択List.Name = "用紙選択List"
        Me.用紙選択List.Size = New System.Drawing.Size(98, 16)
        Me.用紙選択List.TabIndex = 33
        Me.用紙選択List.Visible = False
        '
        'Button戻る
        '
        Me.Button戻る.ForeColor = System.Drawing.Color.Black
        Me.Button戻る.Location = New System.Drawing.Point(256, 90)
        Me.Button戻る.Name = "Button戻る"
        Me.Button戻る.Size = New System.Drawing.Size(110, 49)
        Me.Button戻る.TabIndex = 32
        Me.Button戻る.Text = "戻　る"
        Me.Button戻る.UseVisualStyleBackColor = True
        '
        'Button印刷印刷
        '
        Me.Button印刷印刷.ForeColor = System.Drawing.Color.Black
        Me.Button印刷印刷.Location = New System.Drawing.Point(140, 90)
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
        'GyomuNippoh
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(932, 463)
        Me.Controls.Add(Me.Panel印刷)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "GyomuNippoh"
        Me.Text = "業務日報"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGrid業務ＤＢ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGrid日報, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel印刷.ResumeLayout(False)
        Me.Panel印刷.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button削除 As System.Windows.Forms.Button
    Friend WithEvents Radio降順１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio昇順１ As System.Windows.Forms.RadioButton
    Friend WithEvents DataGrid業務ＤＢ As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio降順２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio昇順２ As System.Windows.Forms.RadioButton
    Friend WithEvents DataGrid日報 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo表題 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo記入者 As System.Windows.Forms.ComboBox
    Friend WithEvents Text年月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text日報 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button表題削除 As System.Windows.Forms.Button
    Friend WithEvents Button表題追加 As System.Windows.Forms.Button
    Friend WithEvents Button記入者削除 As System.Windows.Forms.Button
    Friend WithEvents Button記入者追加 As System.Windows.Forms.Button
    Friend WithEvents ButtonToday As System.Windows.Forms.Button
    Friend WithEvents ButtonＤ印刷 As System.Windows.Forms.Button
    Friend WithEvents ButtonＤ削除 As System.Windows.Forms.Button
    Friend WithEvents ButtonＤ更新 As System.Windows.Forms.Button
    Friend WithEvents ButtonＤ追加 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents SqlCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Panel印刷 As System.Windows.Forms.Panel
    Friend WithEvents プリンター列挙List As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboFont As System.Windows.Forms.ComboBox
    Friend WithEvents 用紙選択List As System.Windows.Forms.ListBox
    Friend WithEvents Button戻る As System.Windows.Forms.Button
    Friend WithEvents Button印刷印刷 As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio表示プレビュー As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示印刷 As System.Windows.Forms.RadioButton
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Comboプリンター As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Checkページ番号 As System.Windows.Forms.CheckBox

End Class
