' Moves one 業務記録 record between the Access (Jet) file 業務記録3.mdb under DATADRIVE, the form's
' controls and the WorkDbData array, whose slot numbers follow the table's column order as listed
' in 業務記録列. ＤＢ読込 reads the record chosen by bMark into the controls and then calls ＤＢ変更, so
' WorkDbData ends up holding the record as the form shows it. ＤＢ読込2 refills the controls from
' WorkDbData without touching the database. ＤＢ変更 copies the controls back into WorkDbData, turning
' formatted amounts into numbers and check boxes into 0 or 1. ＤＢ追加 or ＤＢ更新 then write that array
' as an insert or an update, and none of these paths shows or stores slots 81 to 84.
Imports System.Data.OleDb

Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the first row whose 設計INDEX equals bMark. When no row matches, the controls keep what
    ''' they already showed, but ＤＢ変更 still runs afterwards and copies them into WorkDbData.
    ''' </summary>
    Private Sub ＤＢ読込()

        ' Holds columns 0 to 88 of the row as text, with DBNull turned into an empty string, so
        ' every later Text assignment and Val call gets a string.
        Dim buffer(99) As String

        ' The connection is never opened here, because OleDbDataAdapter.Fill opens a closed
        ' connection itself and closes it again when it is done.
        Dim accessCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + DATADRIVE + "\業務記録3.mdb")
        Dim accessCmd As OleDbCommand = accessCon.CreateCommand()
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter(accessCmd)
        Dim dt As New DataTable

        ' OleDb binds ? placeholders by position, so the parameter's name does not matter and
        ' bMark is the only value. Every matching row has the same 設計INDEX, so this ORDER BY does
        ' not decide which of several rows becomes Rows(0).
        accessCmd.CommandText = "SELECT * FROM 業務記録  WHERE 設計INDEX = ? ORDER BY 設計INDEX ASC"
        accessCmd.Parameters.AddWithValue("@設計INDEX", bMark)

        adapter.Fill(dt)

        ' An empty result leaves every control untouched, including the header colours and the
        ' totals.
        If dt.Rows.Count = 0 Then

        Else

            ' Records how many rows share this 設計INDEX, although only the first one is shown.
            DataAllCount = dt.Rows.Count

            Dim dr As DataRow
            dr = dt.Rows(0)

            ' The loop reads dr(0) to dr(88), so the table must supply at least 89 columns.
            ' Columns 81 to 84 are copied into buffer but no control receives them.
            For i = 0 To 88

                If IsDBNull(dr(i)) Then

                    buffer(i) = ""

                Else
                    buffer(i) = dr(i)

                End If
            Next

            ' Blanked first so that nothing left from the previously shown record stays in these
            ' boxes before the calls further down work them out again.
            Text建合計面積.Text = ""
            Text建ぺい率.Text = ""
            Text延合計面積.Text = ""
            Text容積率.Text = ""

            Text設計番号.Text = buffer(1)
            Text工事名称.Text = buffer(2)
            Text受付年月日.Text = buffer(3)
            ' 1900/01/01 is what 業務記録値 writes for an empty date, so on reading it becomes an empty
            ' box again. The test compares exact text, so it only matches that string form.
            If Me.Text受付年月日.Text = "1900/01/01" Then Me.Text受付年月日.Text = ""
            Text完了年月日.Text = buffer(4)
            If Me.Text完了年月日.Text = "1900/01/01" Then Me.Text完了年月日.Text = ""
            Text中断年月日.Text = buffer(5)
            If Me.Text中断年月日.Text = "1900/01/01" Then Me.Text中断年月日.Text = ""

            ' Must follow the 1900/01/01 clearing so that placeholder dates count as empty. A
            ' completion date wins and gives cyan, otherwise a suspension date gives light red
            ' (255, 192, 192), otherwise the normal window colour; a record with both dates set
            ' shows cyan.
            If Me.Text完了年月日.Text <> "" Then

                Me.Text設計番号.BackColor = Color.Cyan
                Me.Text工事名称.BackColor = Color.Cyan
                Me.Text受付年月日.BackColor = Color.Cyan
                Me.Text完了年月日.BackColor = Color.Cyan
                Me.Text中断年月日.BackColor = Color.Cyan

            ElseIf Me.Text中断年月日.Text <> "" Then

                Me.Text設計番号.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
                Me.Text工事名称.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
                Me.Text受付年月日.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
                Me.Text完了年月日.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
                Me.Text中断年月日.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
            Else


                Me.Text設計番号.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
                Me.Text工事名称.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
                Me.Text受付年月日.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
                Me.Text完了年月日.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
                Me.Text中断年月日.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)

            End If




            Text建築主郵番.Text = buffer(6)
            Text建築主住所.Text = buffer(7)
            Text建築主氏名.Text = buffer(8)
            Text建築主電番.Text = buffer(9)
            Text地名地番.Text = buffer(10)
            Text住居表示.Text = buffer(11)
            ' Val of an empty or non-numeric field is 0, and a zero area is shown as an empty box
            ' rather than 0.00. Any other value gets two decimals and thousands separators, so
            ' 1234.5 becomes 1,234.50.
            If Val(buffer(12)) = 0 Then
                Text敷地面積.Text = ""
            Else
                Text敷地面積.Text = Format(Val(buffer(12)), "#,###,##0.00")
            End If
            Combo用途地域.Text = buffer(13)
            Combo防火地域.Text = buffer(14)
            Combo日影規制.Text = buffer(15)
            Text高度地区.Text = buffer(16)
            Textその他地区.Text = buffer(17)
            Text主要用途.Text = buffer(18)
            Text構造階数.Text = buffer(19)
            Combo工事種別.Text = buffer(20)
            If Val(buffer(21)) = 0 Then
                Text工事金額.Text = ""
            Else
                ' Whole numbers with separators and no decimals: 1500000 becomes 1,500,000, and
                ' 1234.6 is rounded to 1,235.
                Text工事金額.Text = Format(Val(buffer(21)), "#,###,###,###,###")
            End If
            If Val(buffer(22)) = 0 Then
                Text建申請面積.Text = ""
            Else
                Text建申請面積.Text = Format(Val(buffer(22)), "#,###,##0.00")
            End If
            If Val(buffer(23)) = 0 Then
                Text建申請以外.Text = ""
            Else
                Text建申請以外.Text = Format(Val(buffer(23)), "#,###,##0.00")
            End If
            If Val(buffer(24)) = 0 Then
                Text延申請面積.Text = ""
            Else
                Text延申請面積.Text = Format(Val(buffer(24)), "#,###,##0.00")
            End If
            If Val(buffer(25)) = 0 Then
                Text延申請以外.Text = ""
            Else
                Text延申請以外.Text = Format(Val(buffer(25)), "#,###,##0.00")
            End If
            ' The totals and ratios are worked out here too: the areas' TextChanged does not fire for a
            ' box whose text stays the same.
            Call K_keisan()
            Call N_keisan()

            If Val(buffer(26)) = 0 Then
                ' Any nonzero value ticks the box, since assigning 0 or 1 to the Boolean Checked
                ' gives False or True. These are the 0 and 1 values that ＤＢ変更 writes.
                Check調査企画.Checked = 0
            Else
                Check調査企画.Checked = 1
            End If
            If Val(buffer(27)) = 0 Then
                Check基本設計.Checked = 0
            Else
                Check基本設計.Checked = 1
            End If
            If Val(buffer(28)) = 0 Then
                Check実施設計.Checked = 0
            Else
                Check実施設計.Checked = 1
            End If
            If Val(buffer(29)) = 0 Then
                Check申請手続.Checked = 0
            Else
                Check申請手続.Checked = 1
            End If
            If Val(buffer(30)) = 0 Then
                Check工事監理.Checked = 0
            Else
                Check工事監理.Checked = 1
            End If
            If Val(buffer(31)) = 0 Then
                Check積算.Checked = 0
            Else
                Check積算.Checked = 1
            End If
            If Val(buffer(32)) = 0 Then
                Check構造計算.Checked = 0
            Else
                Check構造計算.Checked = 1
            End If
            If Val(buffer(33)) = 0 Then
                Checkその他.Checked = 0
            Else
                Checkその他.Checked = 1
            End If
            ' The free text that goes with the その他 check box sits in column 34, right after the
            ' eight flags in 26 to 33.
            Textその他.Text = buffer(34)
            If Val(buffer(35)) = 0 Then
                Text報酬金額.Text = ""
            Else
                Text報酬金額.Text = Format(Val(buffer(35)), "#,###,###,###")
            End If
            Text設計元請名.Text = buffer(36)
            Text設計元請電話.Text = buffer(37)
            Text工事施工名.Text = buffer(38)
            Text工事施工電話.Text = buffer(39)
            Text設計総括.Text = buffer(40)
            Text設計意匠.Text = buffer(41)
            Text設計構造.Text = buffer(42)
            Text設計積算.Text = buffer(43)
            Text設計電気.Text = buffer(44)
            Text設計給排.Text = buffer(45)
            Text設計空調.Text = buffer(46)
            Text設計その他.Text = buffer(47)
            Text工事監理１.Text = buffer(48)
            Text工事監理２.Text = buffer(49)
            Text現場監督１.Text = buffer(50)
            Text現場監督２.Text = buffer(51)
            Text備考.Text = buffer(52)
            ' This exact marker text in the remarks column is shown as an empty box. Any other
            ' remarks are shown as stored.
            If Me.Text備考.Text = "***1a*2b*3c***" Then Me.Text備考.Text = ""

            Text契約月日.Text = buffer(53)
            Text基本着月日.Text = buffer(54)
            Text基本完月日.Text = buffer(55)
            Text実施着月日.Text = buffer(56)
            Text実施完月日.Text = buffer(57)
            Text工事着月日.Text = buffer(58)
            Text工事完月日.Text = buffer(59)
            Text確認番号.Text = buffer(60)
            Text確認月日.Text = buffer(61)
            Text計変確認番号１.Text = buffer(62)
            Text計変月日１.Text = buffer(63)
            Text計変確認番号２.Text = buffer(64)
            Text計変月日２.Text = buffer(65)
            Text計変確認番号３.Text = buffer(66)
            Text計変月日３.Text = buffer(67)
            Text中間検査番号１.Text = buffer(68)
            Text中間交付月日１.Text = buffer(69)
            Text中間検査月日１.Text = buffer(70)
            Text中間検査番号２.Text = buffer(71)
            Text中間交付月日２.Text = buffer(72)
            Text中間検査月日２.Text = buffer(73)
            Text中間検査番号３.Text = buffer(74)
            Text中間交付月日３.Text = buffer(75)
            Text中間検査月日３.Text = buffer(76)
            Text完了検査番号.Text = buffer(77)
            Text完了交付月日.Text = buffer(78)
            Text完了検査月日.Text = buffer(79)

            ' Kept on screen because ＤＢ変更 and ＤＢ更新 both read the index back from this box with
            ' Val.
            Text設計INDEX.Text = buffer(80)

            ' Columns 81 to 84 are skipped. The four link boxes take columns 85 to 88, the same
            ' slots that ＤＢ変更 writes.
            Textリンク１.Text = buffer(85)
            Textリンク２.Text = buffer(86)
            Textリンク３.Text = buffer(87)
            Textリンク４.Text = buffer(88)

        End If

        ' Runs whether or not a row was found. After it, ＤＢ変更 copies the values now shown back
        ' into WorkDbData, so the array matches the screen, including amounts parsed back from
        ' their formatted text.
        dt.Dispose()
        adapter.Dispose()
        accessCmd.Dispose()
        accessCon.Dispose()

        ＤＢ変更()

    End Sub

    ''' <summary>
    ''' Same mapping as ＤＢ読込, but the source is WorkDbData, so it redisplays the array without a
    ''' query and without calling ＤＢ変更. DataAllCount and bMark are left as they were.
    ''' </summary>
    Private Sub ＤＢ読込2()

        ' Slot 0 and slots 81 to 84 are copied but never shown. The loop reads WorkDbData(0) to
        ' WorkDbData(88), so the array must reach index 88.
        Dim buffer(99) As String


        For i = 0 To 88

            ' Amounts in slots 12, 21 to 25 and 35 were stored by ＤＢ変更 as Val results. Their plain
            ' string form, such as 1234.5, is read back by Val and formatted again below.
            If IsDBNull(WorkDbData(i)) Then

                buffer(i) = ""

            Else
                buffer(i) = WorkDbData(i)

            End If
        Next

        ' Cleared for the same reason as in ＤＢ読込, so the calls below set them from this array's
        ' areas only.
        Text建合計面積.Text = ""
        Text建ぺい率.Text = ""
        Text延合計面積.Text = ""
        Text容積率.Text = ""

        Text設計番号.Text = buffer(1)
        Text工事名称.Text = buffer(2)
        Text受付年月日.Text = buffer(3)
        If Me.Text受付年月日.Text = "1900/01/01" Then Me.Text受付年月日.Text = ""
        Text完了年月日.Text = buffer(4)
        If Me.Text完了年月日.Text = "1900/01/01" Then Me.Text完了年月日.Text = ""
        Text中断年月日.Text = buffer(5)
        If Me.Text中断年月日.Text = "1900/01/01" Then Me.Text中断年月日.Text = ""

        ' Same colour rule as ＤＢ読込: the completion date is tested first, then the suspension date,
        ' else the window colour is used.
        If Me.Text完了年月日.Text <> "" Then

            Me.Text設計番号.BackColor = Color.Cyan
            Me.Text工事名称.BackColor = Color.Cyan
            Me.Text受付年月日.BackColor = Color.Cyan
            Me.Text完了年月日.BackColor = Color.Cyan
            Me.Text中断年月日.BackColor = Color.Cyan

        ElseIf Me.Text中断年月日.Text <> "" Then

            Me.Text設計番号.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.Text工事名称.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.Text受付年月日.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.Text完了年月日.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.Text中断年月日.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Else


            Me.Text設計番号.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            Me.Text工事名称.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            Me.Text受付年月日.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            Me.Text完了年月日.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            Me.Text中断年月日.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)

        End If


        Text建築主郵番.Text = buffer(6)
        Text建築主住所.Text = buffer(7)
        Text建築主氏名.Text = buffer(8)
        Text建築主電番.Text = buffer(9)
        Text地名地番.Text = buffer(10)
        Text住居表示.Text = buffer(11)
        If Val(buffer(12)) = 0 Then
            Text敷地面積.Text = ""
        Else
            Text敷地面積.Text = Format(Val(buffer(12)), "#,###,##0.00")
        End If
        Combo用途地域.Text = buffer(13)
        Combo防火地域.Text = buffer(14)
        Combo日影規制.Text = buffer(15)
        Text高度地区.Text = buffer(16)
        Textその他地区.Text = buffer(17)
        Text主要用途.Text = buffer(18)
        Text構造階数.Text = buffer(19)
        Combo工事種別.Text = buffer(20)
        If Val(buffer(21)) = 0 Then
            Text工事金額.Text = ""
        Else
            Text工事金額.Text = Format(Val(buffer(21)), "#,###,###,###,###")
        End If
        If Val(buffer(22)) = 0 Then
            Text建申請面積.Text = ""
        Else
            Text建申請面積.Text = Format(Val(buffer(22)), "#,###,##0.00")
        End If
        If Val(buffer(23)) = 0 Then
            Text建申請以外.Text = ""
        Else
            Text建申請以外.Text = Format(Val(buffer(23)), "#,###,##0.00")
        End If
        If Val(buffer(24)) = 0 Then
            Text延申請面積.Text = ""
        Else
            Text延申請面積.Text = Format(Val(buffer(24)), "#,###,##0.00")
        End If
        If Val(buffer(25)) = 0 Then
            Text延申請以外.Text = ""
        Else
            Text延申請以外.Text = Format(Val(buffer(25)), "#,###,##0.00")
        End If
        ' Run only after all four area boxes are set, as in ＤＢ読込, so the totals and ratios use the
        ' values from this array.
        Call K_keisan()
        Call N_keisan()

        ' Slots 26 to 33 hold 0 or 1 when written by ＤＢ変更, so the boxes come back exactly as they
        ' were copied.
        If Val(buffer(26)) = 0 Then
            Check調査企画.Checked = 0
        Else
            Check調査企画.Checked = 1
        End If
        If Val(buffer(27)) = 0 Then
            Check基本設計.Checked = 0
        Else
            Check基本設計.Checked = 1
        End If
        If Val(buffer(28)) = 0 Then
            Check実施設計.Checked = 0
        Else
            Check実施設計.Checked = 1
        End If
        If Val(buffer(29)) = 0 Then
            Check申請手続.Checked = 0
        Else
            Check申請手続.Checked = 1
        End If
        If Val(buffer(30)) = 0 Then
            Check工事監理.Checked = 0
        Else
            Check工事監理.Checked = 1
        End If
        If Val(buffer(31)) = 0 Then
            Check積算.Checked = 0
        Else
            Check積算.Checked = 1
        End If
        If Val(buffer(32)) = 0 Then
            Check構造計算.Checked = 0
        Else
            Check構造計算.Checked = 1
        End If
        If Val(buffer(33)) = 0 Then
            Checkその他.Checked = 0
        Else
            Checkその他.Checked = 1
        End If
        Textその他.Text = buffer(34)
        If Val(buffer(35)) = 0 Then
            Text報酬金額.Text = ""
        Else
            Text報酬金額.Text = Format(Val(buffer(35)), "#,###,###,###")
        End If
        Text設計元請名.Text = buffer(36)
        Text設計元請電話.Text = buffer(37)
        Text工事施工名.Text = buffer(38)
        Text工事施工電話.Text = buffer(39)
        Text設計総括.Text = buffer(40)
        Text設計意匠.Text = buffer(41)
        Text設計構造.Text = buffer(42)
        Text設計積算.Text = buffer(43)
        Text設計電気.Text = buffer(44)
        Text設計給排.Text = buffer(45)
        Text設計空調.Text = buffer(46)
        Text設計その他.Text = buffer(47)
        Text工事監理１.Text = buffer(48)
        Text工事監理２.Text = buffer(49)
        Text現場監督１.Text = buffer(50)
        Text現場監督２.Text = buffer(51)
        Text備考.Text = buffer(52)
        ' Same marker check as in ＤＢ読込. Remarks typed with that exact text therefore disappear
        ' from view here as well.
        If Me.Text備考.Text = "***1a*2b*3c***" Then Me.Text備考.Text = ""

        Text契約月日.Text = buffer(53)
        Text基本着月日.Text = buffer(54)
        Text基本完月日.Text = buffer(55)
        Text実施着月日.Text = buffer(56)
        Text実施完月日.Text = buffer(57)
        Text工事着月日.Text = buffer(58)
        Text工事完月日.Text = buffer(59)
        Text確認番号.Text = buffer(60)
        Text確認月日.Text = buffer(61)
        Text計変確認番号１.Text = buffer(62)
        Text計変月日１.Text = buffer(63)
        Text計変確認番号２.Text = buffer(64)
        Text計変月日２.Text = buffer(65)
        Text計変確認番号３.Text = buffer(66)
        Text計変月日３.Text = buffer(67)
        Text中間検査番号１.Text = buffer(68)
        Text中間交付月日１.Text = buffer(69)
        Text中間検査月日１.Text = buffer(70)
        Text中間検査番号２.Text = buffer(71)
        Text中間交付月日２.Text = buffer(72)
        Text中間検査月日２.Text = buffer(73)
        Text中間検査番号３.Text = buffer(74)
        Text中間交付月日３.Text = buffer(75)
        Text中間検査月日３.Text = buffer(76)
        Text完了検査番号.Text = buffer(77)
        Text完了交付月日.Text = buffer(78)
        Text完了検査月日.Text = buffer(79)

        Text設計INDEX.Text = buffer(80)

        Textリンク１.Text = buffer(85)
        Textリンク２.Text = buffer(86)
        Textリンク３.Text = buffer(87)
        Textリンク４.Text = buffer(88)

    End Sub

    ''' <summary>
    ''' Copies each control into the WorkDbData slot with the same column number, the reverse of the
    ''' mapping in ＤＢ読込. Slot 0 and slots 81 to 84 are left as they were.
    ''' </summary>
    Private Sub ＤＢ変更()

        WorkDbData(1) = Text設計番号.Text
        WorkDbData(2) = Text工事名称.Text
        WorkDbData(3) = Text受付年月日.Text
        WorkDbData(4) = Text完了年月日.Text
        WorkDbData(5) = Text中断年月日.Text
        WorkDbData(6) = Text建築主郵番.Text
        WorkDbData(7) = Text建築主住所.Text
        WorkDbData(8) = Text建築主氏名.Text
        WorkDbData(9) = Text建築主電番.Text
        WorkDbData(10) = Text地名地番.Text
        WorkDbData(11) = Text住居表示.Text
        ' Amount boxes hold formatted text such as 1,234.50, and Val stops at the first comma, so
        ' Val alone would give 1. Each amount is therefore placed in SuujiHenko, passed through
        ' Suuji_Henko, and only then read with Val, so the slot holds a number.
        SuujiHenko = Text敷地面積.Text
        Call Suuji_Henko()
        WorkDbData(12) = Val(SuujiHenko)
        WorkDbData(13) = Combo用途地域.Text
        WorkDbData(14) = Combo防火地域.Text
        WorkDbData(15) = Combo日影規制.Text

        WorkDbData(16) = Text高度地区.Text
        WorkDbData(17) = Textその他地区.Text
        WorkDbData(18) = Text主要用途.Text
        WorkDbData(19) = Text構造階数.Text
        WorkDbData(20) = Combo工事種別.Text
        ' The one SuujiHenko field is shared by every amount, so each assignment, call and Val
        ' must stay together in this order, or one box's value would land in another slot.
        SuujiHenko = Text工事金額.Text
        Call Suuji_Henko()
        WorkDbData(21) = Val(SuujiHenko)
        SuujiHenko = Text建申請面積.Text
        Call Suuji_Henko()
        WorkDbData(22) = Val(SuujiHenko)
        SuujiHenko = Text建申請以外.Text
        Call Suuji_Henko()
        WorkDbData(23) = Val(SuujiHenko)
        SuujiHenko = Text延申請面積.Text
        Call Suuji_Henko()
        WorkDbData(24) = Val(SuujiHenko)
        SuujiHenko = Text延申請以外.Text
        Call Suuji_Henko()
        WorkDbData(25) = Val(SuujiHenko)



        ' Checked is Boolean: False compares equal to 0 and True does not, so a ticked box stores
        ' 1 and an unticked one 0. These are the values ＤＢ読込 tests with Val.
        If Me.Check調査企画.Checked = 0 Then
            WorkDbData(26) = 0
        Else
            WorkDbData(26) = 1
        End If
        If Me.Check基本設計.Checked = 0 Then
            WorkDbData(27) = 0
        Else
            WorkDbData(27) = 1
        End If
        If Me.Check実施設計.Checked = 0 Then
            WorkDbData(28) = 0
        Else
            WorkDbData(28) = 1
        End If
        If Me.Check申請手続.Checked = 0 Then
            WorkDbData(29) = 0
        Else
            WorkDbData(29) = 1
        End If
        If Me.Check工事監理.Checked = 0 Then
            WorkDbData(30) = 0
        Else
            WorkDbData(30) = 1
        End If
        If Me.Check積算.Checked = 0 Then
            WorkDbData(31) = 0
        Else
            WorkDbData(31) = 1
        End If
        If Me.Check構造計算.Checked = 0 Then
            WorkDbData(32) = 0
        Else
            WorkDbData(32) = 1
        End If
        If Me.Checkその他.Checked = 0 Then
            WorkDbData(33) = 0
        Else
            WorkDbData(33) = 1
        End If
        WorkDbData(34) = Textその他.Text
        SuujiHenko = Text報酬金額.Text
        Call Suuji_Henko()
        WorkDbData(35) = Val(SuujiHenko)
        WorkDbData(36) = Text設計元請名.Text
        WorkDbData(37) = Text設計元請電話.Text
        WorkDbData(38) = Text工事施工名.Text
        WorkDbData(39) = Text工事施工電話.Text
        WorkDbData(40) = Text設計総括.Text
        WorkDbData(41) = Text設計意匠.Text
        WorkDbData(42) = Text設計構造.Text
        WorkDbData(43) = Text設計積算.Text
        WorkDbData(44) = Text設計電気.Text
        WorkDbData(45) = Text設計給排.Text
        WorkDbData(46) = Text設計空調.Text
        WorkDbData(47) = Text設計その他.Text
        WorkDbData(48) = Text工事監理１.Text
        WorkDbData(49) = Text工事監理２.Text
        WorkDbData(50) = Text現場監督１.Text
        WorkDbData(51) = Text現場監督２.Text
        ' An empty remarks box is stored as an empty string here, not as the marker text that ＤＢ読込
        ' hides.
        WorkDbData(52) = Text備考.Text
        WorkDbData(53) = Text契約月日.Text
        WorkDbData(54) = Text基本着月日.Text
        WorkDbData(55) = Text基本完月日.Text
        WorkDbData(56) = Text実施着月日.Text
        WorkDbData(57) = Text実施完月日.Text
        WorkDbData(58) = Text工事着月日.Text
        WorkDbData(59) = Text工事完月日.Text
        WorkDbData(60) = Text確認番号.Text
        WorkDbData(61) = Text確認月日.Text
        WorkDbData(62) = Text計変確認番号１.Text
        WorkDbData(63) = Text計変月日１.Text
        WorkDbData(64) = Text計変確認番号２.Text
        WorkDbData(65) = Text計変月日２.Text
        WorkDbData(66) = Text計変確認番号３.Text
        WorkDbData(67) = Text計変月日３.Text
        WorkDbData(68) = Text中間検査番号１.Text
        WorkDbData(69) = Text中間交付月日１.Text
        WorkDbData(70) = Text中間検査月日１.Text
        WorkDbData(71) = Text中間検査番号２.Text
        WorkDbData(72) = Text中間交付月日２.Text
        WorkDbData(73) = Text中間検査月日２.Text
        WorkDbData(74) = Text中間検査番号３.Text
        WorkDbData(75) = Text中間交付月日３.Text
        WorkDbData(76) = Text中間検査月日３.Text
        WorkDbData(77) = Text完了検査番号.Text
        WorkDbData(78) = Text完了交付月日.Text
        WorkDbData(79) = Text完了検査月日.Text

        ' Stored as a number. ＤＢ更新 matches rows by the same Val of this box, so the updated row
        ' keeps its index unless the box changes between the two calls.
        WorkDbData(80) = Val(Text設計INDEX.Text)


        WorkDbData(85) = Textリンク１.Text
        WorkDbData(86) = Textリンク２.Text
        WorkDbData(87) = Textリンク３.Text
        WorkDbData(88) = Textリンク４.Text


    End Sub

#Region " ＤＢ追加・ＤＢ更新 "
    ''' <summary>
    ''' 業務記録の列名。添字は WorkDbData の番号（SELECT * の列の順）と同じ。
    ''' </summary>
    Friend Shared ReadOnly 業務記録列() As String = { _
        "ID", "設計番号", "工事名称", "受付年月日", "完了年月日", "中断年月日", "建築主郵番", "建築主住所", "建築主氏名", "建築主電番", _
        "建築場所", "住居表示", "敷地面積", "用途地域", "防火地域", "日影規制", "高度地区", "その他地区", "主要用途", "主要構造", _
        "工事種別", "工事金額", "建築面積_申請", "建築面積_以外", "延べ面積_申請", "延べ面積_以外", "調査企画", "基本設計", "実施設計", "申請手続", _
        "工事監理", "積算", "構造計算", "その他", "その他内容", "報酬金額", "元請業者", "設計元請電話", "施工業者", "工事施工電話", _
        "設計総括", "設計意匠", "設計構造", "設計積算", "設計電気", "設計給排", "設計空調", "設計その他", "工事監理１", "工事監理２", _
        "現場監督１", "現場監督２", "備考", "契約月日", "基本着月日", "基本完月日", "実施着月日", "実施完月日", "工事着月日", "工事完月日", _
        "確認番号", "確認月日", "計変確認番号１", "計変月日１", "計変確認番号２", "計変月日２", "計変確認番号３", "計変月日３", "中間検査番号１", "中間交付月日１", _
        "中間検査月日１", "中間検査番号２", "中間交付月日２", "中間検査月日２", "中間検査番号３", "中間交付月日３", "中間検査月日３", "完了検査番号", "完了交付月日", "完了検査月日", _
        "設計INDEX", "予備１", "予備２", "予備３", "予備４", "リンク１", "リンク２", "リンク３", "リンク４"}

    ''' <summary>
    ''' 業務記録に一件追加する insert 文と値を Kensaku に入れる。Data の 1-80 と 85-88 を同じ番号の列へ
    ''' （0 の ID は自動採番、81-84 は使わない）。空の受付・完了・中断年月日は 1900/01/01（日付なし）。
    ''' </summary>
    Friend Shared Sub 業務記録追加準備(ByVal Kensaku As System.Data.OleDb.OleDbCommand, ByVal Data() As Object)
        ' Retu collects column names and Atai the matching ? placeholders. Both grow in one loop
        ' together with the parameters, so the nth name, nth ? and nth value line up. Parameters
        ' are appended, so Kensaku should not already carry any.
        Dim Retu As String = ""
        Dim Atai As String = ""
        ' Skipping 81 to 84 leaves 84 columns: slots 1 to 80 and 85 to 88. Data must therefore
        ' reach index 88.
        For p As Integer = 1 To 88
            If p < 81 Or p > 84 Then
                ' A separator goes before every entry except the first. After p = 1 and p = 2 the
                ' lists are "設計番号, 工事名称" and "?, ?".
                If Retu <> "" Then
                    Retu = Retu & ", "
                    Atai = Atai & ", "
                End If
                Retu = Retu & 業務記録列(p)
                Atai = Atai & "?"
                ' OleDb ignores the name "?" and binds by order, so values must be added in
                ' exactly the order their placeholders appear in the text.
                Kensaku.Parameters.AddWithValue("?", 業務記録値(Data, p))
            End If
        Next p
        ' The result reads insert into 業務記録 ( 設計番号, 工事名称, …, リンク４) values ( ?, ?, …, ?), with 84
        ' placeholders and one parameter for each.
        Kensaku.CommandText = "insert into 業務記録 ( " & Retu & ") values ( " & Atai & ")"
    End Sub

    ''' <summary>
    ''' Returns the value to store for slot p. Slots 3 to 5 are the three dates, and an empty one is
    ''' replaced by 1900/01/01, which ＤＢ読込 turns back into an empty box; every other slot is
    ''' returned unchanged.
    ''' </summary>
    Private Shared Function 業務記録値(ByVal Data() As Object, ByVal p As Integer) As Object
        ' Concatenating with "" makes Nothing and an empty string compare alike, so both count as
        ' no date. For example, p = 4 with an empty completion date returns the placeholder date.
        If p >= 3 And p <= 5 And Data(p) & "" = "" Then
            Return "1900/01/01"
        End If
        Return Data(p)
    End Function

    ''' <summary>
    ''' ＤＢ変更で WorkDbData に移した画面の内容を、業務記録に一件追加する。
    ''' </summary>
    Private Sub ＤＢ追加()
        ' Uses the same database path as ＤＢ読込. The command text and all parameters are built
        ' before the connection opens, so it stays open only for the single ExecuteNonQuery.
        Dim CN As System.Data.OleDb.OleDbConnection

        CN = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim Kensaku As System.Data.OleDb.OleDbCommand = CN.CreateCommand()

        業務記録追加準備(Kensaku, WorkDbData)
        CN.Open()
        Kensaku.ExecuteNonQuery()
        CN.Close()
        Kensaku.Dispose()
        CN.Dispose()
    End Sub

    ''' <summary>
    ''' ＤＢ変更で WorkDbData に移した画面の内容で、設計INDEX が画面のものと同じ業務記録を更新する。
    ''' </summary>
    Private Sub ＤＢ更新()
        ' Builds "column = ?" pairs in the same order as the insert (1 to 80, then 85 to 88), so
        ' both statements write the same 84 columns.
        Dim CN As System.Data.OleDb.OleDbConnection
        Dim Retu As String = ""

        CN = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim Kensaku As System.Data.OleDb.OleDbCommand = CN.CreateCommand()

        For p As Integer = 1 To 88
            If p < 81 Or p > 84 Then
                If Retu <> "" Then Retu = Retu & ", "
                Retu = Retu & 業務記録列(p) & " = ?"
                ' Uses the same empty-date rule as the insert, so clearing a date box stores
                ' 1900/01/01.
                Kensaku.Parameters.AddWithValue("?", 業務記録値(WorkDbData, p))
            End If
        Next p
        ' The WHERE placeholder comes after all 84 SET placeholders, so its parameter must be
        ' added last; added first, the index would bind to 設計番号. Every row with this 設計INDEX is
        ' updated, which can be more than the single row ＤＢ読込 showed when DataAllCount is above 1.
        Kensaku.CommandText = "update 業務記録 set " & Retu & " where 設計INDEX = ?"
        Kensaku.Parameters.AddWithValue("?", Val(Text設計INDEX.Text))
        CN.Open()
        ' If no row has this index, nothing changes and no error is raised. ExecuteNonQuery then
        ' returns 0, and its result is not used.
        Kensaku.ExecuteNonQuery()
        CN.Close()
        Kensaku.Dispose()
        CN.Dispose()
    End Sub
#End Region

End Class
