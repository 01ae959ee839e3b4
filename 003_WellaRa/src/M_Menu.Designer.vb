<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_Menu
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_Menu))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button報告閲覧 = New System.Windows.Forms.Button()
        Me.Buttonメール要領 = New System.Windows.Forms.Button()
        Me.Button宛名印刷 = New System.Windows.Forms.Button()
        Me.Label管理権 = New System.Windows.Forms.Label()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.Buttonバージョン = New System.Windows.Forms.Button()
        Me.Buttonワークス = New System.Windows.Forms.Button()
        Me.Button業務日報 = New System.Windows.Forms.Button()
        Me.Button環境設定 = New System.Windows.Forms.Button()
        Me.Button検索 = New System.Windows.Forms.Button()
        Me.ButtonＤＡＴＡ = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label編集有 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelPCNAME = New System.Windows.Forms.Label()
        Me.FileListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Button報告閲覧)
        Me.Panel1.Controls.Add(Me.Buttonメール要領)
        Me.Panel1.Controls.Add(Me.Button宛名印刷)
        Me.Panel1.Controls.Add(Me.Label管理権)
        Me.Panel1.Controls.Add(Me.Button終了)
        Me.Panel1.Controls.Add(Me.Buttonバージョン)
        Me.Panel1.Controls.Add(Me.Buttonワークス)
        Me.Panel1.Controls.Add(Me.Button業務日報)
        Me.Panel1.Controls.Add(Me.Button環境設定)
        Me.Panel1.Controls.Add(Me.Button検索)
        Me.Panel1.Controls.Add(Me.ButtonＤＡＴＡ)
        Me.Panel1.Location = New System.Drawing.Point(62, 145)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 149)
        Me.Panel1.TabIndex = 0
        '
        'Button報告閲覧
        '
        Me.Button報告閲覧.Location = New System.Drawing.Point(134, 67)
        Me.Button報告閲覧.Name = "Button報告閲覧"
        Me.Button報告閲覧.Size = New System.Drawing.Size(97, 25)
        Me.Button報告閲覧.TabIndex = 11
        Me.Button報告閲覧.Text = "ＨＥＳ"
        Me.ToolTip1.SetToolTip(Me.Button報告閲覧, "報告書・閲覧書作成")
        Me.Button報告閲覧.UseVisualStyleBackColor = True
        '
        'Buttonメール要領
        '
        Me.Buttonメール要領.Location = New System.Drawing.Point(254, 125)
        Me.Buttonメール要領.Name = "Buttonメール要領"
        Me.Buttonメール要領.Size = New System.Drawing.Size(97, 20)
        Me.Buttonメール要領.TabIndex = 10
        Me.Buttonメール要領.Text = "メール送信要領"
        Me.Buttonメール要領.UseVisualStyleBackColor = True
        '
        'Button宛名印刷
        '
        Me.Button宛名印刷.Location = New System.Drawing.Point(133, 10)
        Me.Button宛名印刷.Name = "Button宛名印刷"
        Me.Button宛名印刷.Size = New System.Drawing.Size(97, 25)
        Me.Button宛名印刷.TabIndex = 9
        Me.Button宛名印刷.Text = "ＡＴＮ"
        Me.ToolTip1.SetToolTip(Me.Button宛名印刷, "宛名印刷")
        Me.Button宛名印刷.UseVisualStyleBackColor = True
        '
        'Label管理権
        '
        Me.Label管理権.BackColor = System.Drawing.Color.Transparent
        Me.Label管理権.Location = New System.Drawing.Point(77, 128)
        Me.Label管理権.Name = "Label管理権"
        Me.Label管理権.Size = New System.Drawing.Size(206, 12)
        Me.Label管理権.TabIndex = 8
        Me.Label管理権.Text = "管理権"
        Me.Label管理権.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(254, 88)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(97, 33)
        Me.Button終了.TabIndex = 0
        Me.Button終了.Text = "終　了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'Buttonバージョン
        '
        Me.Buttonバージョン.Location = New System.Drawing.Point(254, 49)
        Me.Buttonバージョン.Name = "Buttonバージョン"
        Me.Buttonバージョン.Size = New System.Drawing.Size(97, 33)
        Me.Buttonバージョン.TabIndex = 5
        Me.Buttonバージョン.Text = "Ｖｅｒｓｉｏｎ"
        Me.ToolTip1.SetToolTip(Me.Buttonバージョン, "バージョン情報・ユーザー登録")
        Me.Buttonバージョン.UseVisualStyleBackColor = True
        '
        'Buttonワークス
        '
        Me.Buttonワークス.Location = New System.Drawing.Point(133, 96)
        Me.Buttonワークス.Name = "Buttonワークス"
        Me.Buttonワークス.Size = New System.Drawing.Size(97, 25)
        Me.Buttonワークス.TabIndex = 4
        Me.Buttonワークス.Text = "Ｗｏｒｋｓ"
        Me.ToolTip1.SetToolTip(Me.Buttonワークス, "リンクしたフォルダで作業")
        Me.Buttonワークス.UseVisualStyleBackColor = True
        '
        'Button業務日報
        '
        Me.Button業務日報.Location = New System.Drawing.Point(133, 39)
        Me.Button業務日報.Name = "Button業務日報"
        Me.Button業務日報.Size = New System.Drawing.Size(97, 25)
        Me.Button業務日報.TabIndex = 3
        Me.Button業務日報.Text = "ＧＹＭ"
        Me.ToolTip1.SetToolTip(Me.Button業務日報, "業務日報作成・閲覧")
        Me.Button業務日報.UseVisualStyleBackColor = True
        '
        'Button環境設定
        '
        Me.Button環境設定.Location = New System.Drawing.Point(254, 10)
        Me.Button環境設定.Name = "Button環境設定"
        Me.Button環境設定.Size = New System.Drawing.Size(97, 33)
        Me.Button環境設定.TabIndex = 2
        Me.Button環境設定.Text = "環境設定"
        Me.Button環境設定.UseVisualStyleBackColor = True
        '
        'Button検索
        '
        Me.Button検索.Location = New System.Drawing.Point(15, 67)
        Me.Button検索.Name = "Button検索"
        Me.Button検索.Size = New System.Drawing.Size(97, 54)
        Me.Button検索.TabIndex = 1
        Me.Button検索.Text = "検　索"
        Me.ToolTip1.SetToolTip(Me.Button検索, "ＤＡＴＡ検索・印刷")
        Me.Button検索.UseVisualStyleBackColor = True
        '
        'ButtonＤＡＴＡ
        '
        Me.ButtonＤＡＴＡ.Location = New System.Drawing.Point(15, 10)
        Me.ButtonＤＡＴＡ.Name = "ButtonＤＡＴＡ"
        Me.ButtonＤＡＴＡ.Size = New System.Drawing.Size(97, 54)
        Me.ButtonＤＡＴＡ.TabIndex = 8
        Me.ButtonＤＡＴＡ.Text = "ＤＡＴＡ"
        Me.ToolTip1.SetToolTip(Me.ButtonＤＡＴＡ, "ＤＡＴＡ追加・修正・削除")
        Me.ButtonＤＡＴＡ.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(149, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "建築士法施行規則第２１条第１項に準拠"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(149, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(206, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "建築士法施行規則第２１条第２項に適合"
        '
        'Label編集有
        '
        Me.Label編集有.BackColor = System.Drawing.Color.Blue
        Me.Label編集有.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label編集有.ForeColor = System.Drawing.Color.White
        Me.Label編集有.Location = New System.Drawing.Point(380, 122)
        Me.Label編集有.Name = "Label編集有"
        Me.Label編集有.Size = New System.Drawing.Size(19, 19)
        Me.Label編集有.TabIndex = 15
        Me.Label編集有.Text = "♪"
        Me.Label編集有.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label編集有.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(300, 296)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 24)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Copyright(C)2014-2023 Tallavel a.d.o"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPCNAME
        '
        Me.LabelPCNAME.BackColor = System.Drawing.Color.Transparent
        Me.LabelPCNAME.Location = New System.Drawing.Point(60, 297)
        Me.LabelPCNAME.Name = "LabelPCNAME"
        Me.LabelPCNAME.Size = New System.Drawing.Size(235, 12)
        Me.LabelPCNAME.TabIndex = 17
        Me.LabelPCNAME.Text = "PC Name :"
        Me.LabelPCNAME.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileListBox1
        '
        Me.FileListBox1.FormattingEnabled = True
        Me.FileListBox1.Location = New System.Drawing.Point(421, 186)
        Me.FileListBox1.Name = "FileListBox1"
        Me.FileListBox1.Pattern = "*.*"
        Me.FileListBox1.Size = New System.Drawing.Size(64, 40)
        Me.FileListBox1.TabIndex = 18
        Me.FileListBox1.Visible = False
        '
        'M_Menu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(494, 325)
        Me.Controls.Add(Me.FileListBox1)
        Me.Controls.Add(Me.LabelPCNAME)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label編集有)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "M_Menu"
        Me.Text = "建築士事務所ＤＢⅢ"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label編集有 As System.Windows.Forms.Label
    Friend WithEvents Label管理権 As System.Windows.Forms.Label
    Friend WithEvents Button終了 As System.Windows.Forms.Button
    Friend WithEvents Buttonバージョン As System.Windows.Forms.Button
    Friend WithEvents Buttonワークス As System.Windows.Forms.Button
    Friend WithEvents Button業務日報 As System.Windows.Forms.Button
    Friend WithEvents Button環境設定 As System.Windows.Forms.Button
    Friend WithEvents Button検索 As System.Windows.Forms.Button
    Friend WithEvents ButtonＤＡＴＡ As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelPCNAME As System.Windows.Forms.Label
    Friend WithEvents FileListBox1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents Button宛名印刷 As System.Windows.Forms.Button
    Friend WithEvents Buttonメール要領 As System.Windows.Forms.Button
    Friend WithEvents Button報告閲覧 As System.Windows.Forms.Button

End Class
