Partial Class DBnomoto
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text工事金額 As System.Windows.Forms.TextBox
    Friend WithEvents Combo工事種別 As System.Windows.Forms.ComboBox
    Friend WithEvents Text構造階数 As System.Windows.Forms.TextBox
    Friend WithEvents Text主要用途 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Combo防火地域 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo用途地域 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo日影規制 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Textその他地区 As System.Windows.Forms.TextBox
    Friend WithEvents Text高度地区 As System.Windows.Forms.TextBox
    Friend WithEvents Text敷地面積 As System.Windows.Forms.TextBox
    Friend WithEvents Text住居表示 As System.Windows.Forms.TextBox
    Friend WithEvents Text地名地番 As System.Windows.Forms.TextBox

    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Text完了検査月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text完了交付月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text完了検査番号 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Text中間検査月日３ As System.Windows.Forms.TextBox
    Friend WithEvents Text中間交付月日３ As System.Windows.Forms.TextBox
    Friend WithEvents Text中間検査月日２ As System.Windows.Forms.TextBox
    Friend WithEvents Text中間交付月日２ As System.Windows.Forms.TextBox
    Friend WithEvents Text中間検査月日１ As System.Windows.Forms.TextBox
    Friend WithEvents Text中間交付月日１ As System.Windows.Forms.TextBox
    Friend WithEvents Text計変月日３ As System.Windows.Forms.TextBox
    Friend WithEvents Text計変月日２ As System.Windows.Forms.TextBox
End Class
