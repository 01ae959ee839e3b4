' Decides whether the values on this form differ from the snapshot held in WorkDbData, and records
' the answer in DataHenkouChk. Each text box, combo box and check box is compared in turn with a
' fixed index of WorkDbData, and the first mismatch ends the check. Numeric fields first go
' through the shared SuujiHenko field and Suuji_Henko before they are compared with Val.
' WorkDbData must already hold the saved values, up to index 88, before this runs.
Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets DataHenkouChk to True as soon as any one field differs, and to False only when every
    ''' compared field matches. Index 0 and indexes 81 to 84 are not read here, so changes kept only
    ''' there are not detected.
    ''' </summary>
    Private Sub ＤＢ変更チェック()
        ' Plain text fields are compared as whole strings, so even a trailing space or a changed
        ' digit counts as a change.
        If WorkDbData(1) <> Text設計番号.Text Then GoTo ChangeEvent
        If WorkDbData(2) <> Text工事名称.Text Then GoTo ChangeEvent
        If WorkDbData(3) <> Text受付年月日.Text Then GoTo ChangeEvent
        If WorkDbData(4) <> Text完了年月日.Text Then GoTo ChangeEvent
        If WorkDbData(5) <> Text中断年月日.Text Then GoTo ChangeEvent
        If WorkDbData(6) <> Text建築主郵番.Text Then GoTo ChangeEvent
        If WorkDbData(7) <> Text建築主住所.Text Then GoTo ChangeEvent
        If WorkDbData(8) <> Text建築主氏名.Text Then GoTo ChangeEvent
        If WorkDbData(9) <> Text建築主電番.Text Then GoTo ChangeEvent
        If WorkDbData(10) <> Text地名地番.Text Then GoTo ChangeEvent
        If WorkDbData(11) <> Text住居表示.Text Then GoTo ChangeEvent
        ' SuujiHenko carries the text into Suuji_Henko and is read back afterwards, so the call
        ' must come between the assignment and the comparison. The same steps repeat for every
        ' numeric field below.
        SuujiHenko = Text敷地面積.Text
        Suuji_Henko()
        ' Both sides go through Val, so the comparison is numeric. For example, a stored "120" and
        ' an entered "120.0" both give 120 and count as unchanged, and a blank value gives 0 on
        ' either side.
        If Val(WorkDbData(12)) <> Val(SuujiHenko) Then GoTo ChangeEvent
        If WorkDbData(13) <> Combo用途地域.Text Then GoTo ChangeEvent
        If WorkDbData(14) <> Combo防火地域.Text Then GoTo ChangeEvent
        If WorkDbData(15) <> Combo日影規制.Text Then GoTo ChangeEvent
        If WorkDbData(16) <> Text高度地区.Text Then GoTo ChangeEvent
        If WorkDbData(17) <> Textその他地区.Text Then GoTo ChangeEvent
        If WorkDbData(18) <> Text主要用途.Text Then GoTo ChangeEvent
        If WorkDbData(19) <> Text構造階数.Text Then GoTo ChangeEvent
        If WorkDbData(20) <> Combo工事種別.Text Then GoTo ChangeEvent
        SuujiHenko = Text工事金額.Text
        Suuji_Henko()
        If Val(WorkDbData(21)) <> Val(SuujiHenko) Then GoTo ChangeEvent
        SuujiHenko = Text建申請面積.Text
        Suuji_Henko()
        If Val(WorkDbData(22)) <> Val(SuujiHenko) Then GoTo ChangeEvent
        SuujiHenko = Text建申請以外.Text
        Suuji_Henko()
        If Val(WorkDbData(23)) <> Val(SuujiHenko) Then GoTo ChangeEvent
        SuujiHenko = Text延申請面積.Text
        Suuji_Henko()
        If Val(WorkDbData(24)) <> Val(SuujiHenko) Then GoTo ChangeEvent
        SuujiHenko = Text延申請以外.Text
        Suuji_Henko()
        If Val(WorkDbData(25)) <> Val(SuujiHenko) Then GoTo ChangeEvent
        ' CheckTemp holds the state of one check box as the text "0" or "1", so the stored value
        ' must use the same form. The variable is reused for each of the eight check boxes that
        ' follow.
        Dim CheckTemp As String
        If Check調査企画.Checked = False Then
            CheckTemp = 0
        Else
            CheckTemp = 1
        End If
        ' Each check box has its own index, from 26 through 33, in the same order as the check
        ' boxes appear here.
        If WorkDbData(26) <> CheckTemp Then GoTo ChangeEvent
        If Check基本設計.Checked = False Then
            CheckTemp = 0
        Else
            CheckTemp = 1
        End If
        If WorkDbData(27) <> CheckTemp Then GoTo ChangeEvent
        If Check実施設計.Checked = False Then
            CheckTemp = 0
        Else
            CheckTemp = 1
        End If
        If WorkDbData(28) <> CheckTemp Then GoTo ChangeEvent
        If Check申請手続.Checked = False Then
            CheckTemp = 0
        Else
            CheckTemp = 1
        End If
        If WorkDbData(29) <> CheckTemp Then GoTo ChangeEvent
        If Check工事監理.Checked = False Then
            CheckTemp = 0
        Else
            CheckTemp = 1
        End If
        If WorkDbData(30) <> CheckTemp Then GoTo ChangeEvent
        If Check積算.Checked = False Then
            CheckTemp = 0
        Else
            CheckTemp = 1
        End If
        If WorkDbData(31) <> CheckTemp Then GoTo ChangeEvent
        If Check構造計算.Checked = False Then
            CheckTemp = 0
        Else
            CheckTemp = 1
        End If
        If WorkDbData(32) <> CheckTemp Then GoTo ChangeEvent
        If Checkその他.Checked = False Then
            CheckTemp = 0
        Else
            CheckTemp = 1
        End If
        If WorkDbData(33) <> CheckTemp Then GoTo ChangeEvent
        ' The free text for the "その他" item is compared separately from its check box at index 33.
        If WorkDbData(34) <> Textその他.Text Then GoTo ChangeEvent
        ' The fee amount goes through the same Suuji_Henko and Val steps as the area and cost
        ' fields above.
        SuujiHenko = Text報酬金額.Text
        Suuji_Henko()
        If Val(WorkDbData(35)) <> Val(SuujiHenko) Then GoTo ChangeEvent
        If WorkDbData(36) <> Text設計元請名.Text Then GoTo ChangeEvent
        If WorkDbData(37) <> Text設計元請電話.Text Then GoTo ChangeEvent
        If WorkDbData(38) <> Text工事施工名.Text Then GoTo ChangeEvent
        If WorkDbData(39) <> Text工事施工電話.Text Then GoTo ChangeEvent
        If WorkDbData(40) <> Text設計総括.Text Then GoTo ChangeEvent
        If WorkDbData(41) <> Text設計意匠.Text Then GoTo ChangeEvent
        If WorkDbData(42) <> Text設計構造.Text Then GoTo ChangeEvent
        If WorkDbData(43) <> Text設計積算.Text Then GoTo ChangeEvent
        If WorkDbData(44) <> Text設計電気.Text Then GoTo ChangeEvent
        If WorkDbData(45) <> Text設計給排.Text Then GoTo ChangeEvent
        If WorkDbData(46) <> Text設計空調.Text Then GoTo ChangeEvent
        If WorkDbData(47) <> Text設計その他.Text Then GoTo ChangeEvent
        If WorkDbData(48) <> Text工事監理１.Text Then GoTo ChangeEvent
        If WorkDbData(49) <> Text工事監理２.Text Then GoTo ChangeEvent
        If WorkDbData(50) <> Text現場監督１.Text Then GoTo ChangeEvent
        If WorkDbData(51) <> Text現場監督２.Text Then GoTo ChangeEvent
        If WorkDbData(52) <> Text備考.Text Then GoTo ChangeEvent
        If WorkDbData(53) <> Text契約月日.Text Then GoTo ChangeEvent
        If WorkDbData(54) <> Text基本着月日.Text Then GoTo ChangeEvent
        If WorkDbData(55) <> Text基本完月日.Text Then GoTo ChangeEvent
        If WorkDbData(56) <> Text実施着月日.Text Then GoTo ChangeEvent
        If WorkDbData(57) <> Text実施完月日.Text Then GoTo ChangeEvent
        If WorkDbData(58) <> Text工事着月日.Text Then GoTo ChangeEvent
        If WorkDbData(59) <> Text工事完月日.Text Then GoTo ChangeEvent
        If WorkDbData(60) <> Text確認番号.Text Then GoTo ChangeEvent
        If WorkDbData(61) <> Text確認月日.Text Then GoTo ChangeEvent
        If WorkDbData(62) <> Text計変確認番号１.Text Then GoTo ChangeEvent
        If WorkDbData(63) <> Text計変月日１.Text Then GoTo ChangeEvent
        If WorkDbData(64) <> Text計変確認番号２.Text Then GoTo ChangeEvent
        If WorkDbData(65) <> Text計変月日２.Text Then GoTo ChangeEvent
        If WorkDbData(66) <> Text計変確認番号３.Text Then GoTo ChangeEvent
        If WorkDbData(67) <> Text計変月日３.Text Then GoTo ChangeEvent
        If WorkDbData(68) <> Text中間検査番号１.Text Then GoTo ChangeEvent
        If WorkDbData(69) <> Text中間交付月日１.Text Then GoTo ChangeEvent
        If WorkDbData(70) <> Text中間検査月日１.Text Then GoTo ChangeEvent
        If WorkDbData(71) <> Text中間検査番号２.Text Then GoTo ChangeEvent
        If WorkDbData(72) <> Text中間交付月日２.Text Then GoTo ChangeEvent
        If WorkDbData(73) <> Text中間検査月日２.Text Then GoTo ChangeEvent
        If WorkDbData(74) <> Text中間検査番号３.Text Then GoTo ChangeEvent
        If WorkDbData(75) <> Text中間交付月日３.Text Then GoTo ChangeEvent
        If WorkDbData(76) <> Text中間検査月日３.Text Then GoTo ChangeEvent
        If WorkDbData(77) <> Text完了検査番号.Text Then GoTo ChangeEvent
        If WorkDbData(78) <> Text完了交付月日.Text Then GoTo ChangeEvent
        If WorkDbData(79) <> Text完了検査月日.Text Then GoTo ChangeEvent
        ' Only the form side is passed through Val here, so a blank entry is compared as 0.
        If WorkDbData(80) <> Val(Text設計INDEX.Text) Then GoTo ChangeEvent
        ' The four link fields sit at indexes 85 to 88, after the gap that follows index 80.
        If WorkDbData(85) <> Textリンク１.Text Then GoTo ChangeEvent
        If WorkDbData(86) <> Textリンク２.Text Then GoTo ChangeEvent
        If WorkDbData(87) <> Textリンク３.Text Then GoTo ChangeEvent
        If WorkDbData(88) <> Textリンク４.Text Then GoTo ChangeEvent
        ' Reaching this line means no compared field differed, so the flag is cleared before
        ' leaving.
        DataHenkouChk = False : Exit Sub
ChangeEvent:
        ' Every mismatch above jumps here, so the later fields are not compared once a difference
        ' has been found.
        DataHenkouChk = True : Exit Sub
    End Sub
End Class
