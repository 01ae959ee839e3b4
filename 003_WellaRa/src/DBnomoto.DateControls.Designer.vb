Partial Class DBnomoto
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text計変月日１ As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Text中間検査番号３ As System.Windows.Forms.TextBox
    Friend WithEvents Text中間検査番号２ As System.Windows.Forms.TextBox
    Friend WithEvents Text中間検査番号１ As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Text計変確認番号３ As System.Windows.Forms.TextBox
    Friend WithEvents Text計変確認番号２ As System.Windows.Forms.TextBox
    Friend WithEvents Text計変確認番号１ As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Text確認月日 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Text実施完月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text工事完月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text工事着月日 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Button年月日記入 As System.Windows.Forms.Button
    Friend WithEvents Text契約月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text基本完月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text基本着月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text実施着月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text確認番号 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Button終了 As System.Windows.Forms.Button
    Friend WithEvents Buttonワーク As System.Windows.Forms.Button
    Friend WithEvents Button更新 As System.Windows.Forms.Button
    Friend WithEvents Button追加 As System.Windows.Forms.Button
    Friend WithEvents Button検索 As System.Windows.Forms.Button
    Friend WithEvents Button備考 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Text現場監督２ As System.Windows.Forms.TextBox
End Class
