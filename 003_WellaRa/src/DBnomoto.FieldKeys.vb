' Moves keyboard focus between the text boxes of this form as if they formed a grid, and limits
' what can be typed into some of them. KeyDown handlers turn Up and Down into moves to the box
' above or below. In a row of two boxes, Left and Right jump to the partner box; in a row of one
' box, those keys are swallowed. KeyPress handlers turn Enter into a step along a fixed forward
' cycle that runs from 設計番号 to 工事施工電話 and back to 設計番号, and they reject unwanted characters in the
' date, area and amount boxes. A shared Enter/MouseDown pair selects a box's whole text when
' TextSentakuChk is on, passing a pending reselect through m_bFlag, and a menu item flips that
' setting.
Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Arrow-key handler for the owner-name box, which is a row of one box. Up and Down step to the
    ''' neighbouring rows. Left and Right are swallowed, so the caret inside this box cannot be
    ''' moved with arrow keys; Home, End and the mouse still move it because they are not caught
    ''' here.
    ''' </summary>
    Private Sub Text建築主氏名_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text建築主氏名.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text建築主住所.Focus()
                ' Setting Handled stops the box from also treating the arrow as a caret move in
                ' the same keystroke.
                e.Handled = True

            Case Keys.Left
                ' Left and Right only set Handled, and that alone is what blocks caret movement.
                ' Removing these two cases would restore normal arrow editing in this box only.
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                ' Down leads to the same box that Enter reaches from here (see the KeyPress
                ' handler below), so in single-box rows the arrow order and the Enter order agree.
                Me.Text地名地番.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Same single-box pattern. The Down of 建築主氏名 and the Up of 住居表示 both point at this box, so its
    ''' own Up and Down must mirror them; changing only one side means Up and Down no longer undo
    ''' each other.
    ''' </summary>
    Private Sub Text地名地番_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text地名地番.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text建築主氏名.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text住居表示.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row between 地名地番 and 敷地面積; Left and Right are swallowed.
    ''' </summary>
    Private Sub Text住居表示_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text住居表示.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text地名地番.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text敷地面積.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' The area box takes part in the arrow grid like the text boxes do. Its character filter is in
    ''' its KeyPress handler, not here.
    ''' </summary>
    Private Sub Text敷地面積_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text敷地面積.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text住居表示.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text高度地区.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row; Up returns to 敷地面積 and Down moves on to その他地区.
    ''' </summary>
    Private Sub Text高度地区_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text高度地区.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text敷地面積.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Textその他地区.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row; Up returns to 高度地区 and Down moves on to 主要用途.
    ''' </summary>
    Private Sub Textその他地区_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Textその他地区.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text高度地区.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text主要用途.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row linking その他地区 above and 構造階数 below.
    ''' </summary>
    Private Sub Text主要用途_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text主要用途.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Textその他地区.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text構造階数.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row; Down leads to 工事金額, the last single box before the 建申請 and 延申請 pairs.
    ''' </summary>
    Private Sub Text構造階数_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text構造階数.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text主要用途.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text工事金額.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Down from 工事金額 enters the two-box 建申請 row at its left box. The right box is then reached
    ''' with Left, Right or Enter.
    ''' </summary>
    Private Sub Text工事金額_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text工事金額.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text構造階数.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text建申請面積.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' First two-box row. With only two boxes, Left and Right both jump to the partner 建申請以外, so
    ''' either key toggles between them. Up goes back to 工事金額, and Down keeps to the left column,
    ''' landing on 延申請面積.
    ''' </summary>
    Private Sub Text建申請面積_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text建申請面積.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text工事金額.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text建申請以外.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text建申請以外.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text延申請面積.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Right-hand box of the 建申請 row. Its Up also returns to 工事金額, because the row above has a
    ''' single box. Its Down keeps to the right column, so it lands on 延申請以外 and not on 延申請面積.
    ''' </summary>
    Private Sub Text建申請以外_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text建申請以外.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text工事金額.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text建申請面積.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text建申請面積.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text延申請以外.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Left box of the 延申請 row; Up keeps the column and returns to 建申請面積. Down goes to the single
    ''' box その他, and Up from その他 always leads to this box. So from 延申請以外, pressing Down and then Up
    ''' ends here, one column over.
    ''' </summary>
    Private Sub Text延申請面積_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text延申請面積.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text建申請面積.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text延申請以外.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text延申請以外.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Textその他.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Right box of the 延申請 row. Up keeps the right column by going to 建申請以外, while Down merges
    ''' into その他, the same target as its partner.
    ''' </summary>
    Private Sub Text延申請以外_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text延申請以外.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text建申請以外.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text延申請面積.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text延申請面積.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Textその他.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row. Its Up goes to the left box of the 延申請 pair, whichever box Down came from.
    ''' </summary>
    Private Sub Textその他_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Textその他.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text延申請面積.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text報酬金額.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Down from 報酬金額 enters the 設計元請 row at the name box, the left one.
    ''' </summary>
    Private Sub Text報酬金額_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text報酬金額.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Textその他.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text設計元請名.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' The 設計元請 row pairs the name with its phone number. Up from both boxes goes to 報酬金額, and Down
    ''' stays in the name column, landing on 工事施工名.
    ''' </summary>
    Private Sub Text設計元請名_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text設計元請名.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text報酬金額.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text設計元請電話.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text設計元請電話.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text工事施工名.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Phone box of the 設計元請 row. Up collapses to 報酬金額 like its partner, and Down keeps the phone
    ''' column, landing on 工事施工電話.
    ''' </summary>
    Private Sub Text設計元請電話_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text設計元請電話.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text報酬金額.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text設計元請名.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text設計元請名.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text工事施工電話.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Down from both 工事施工 boxes goes to 設計番号, so the arrow order wraps back to the top of the grid
    ''' here. This matches 設計番号's Up, which returns to 工事施工電話.
    ''' </summary>
    Private Sub Text工事施工名_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text工事施工名.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text設計元請名.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text工事施工電話.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text工事施工電話.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text設計番号.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Phone box of the 工事施工 row. Up keeps the phone column and returns to 設計元請電話, and Down wraps
    ''' to 設計番号 like its partner.
    ''' </summary>
    Private Sub Text工事施工電話_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text工事施工電話.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text設計元請電話.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text工事施工名.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text工事施工名.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text設計番号.Focus()
                e.Handled = True

        End Select
    End Sub

    ''' <summary>
    ''' Enter handlers start here. ChrW(13) is the carriage return that KeyPress sees for the Enter
    ''' key. Moving focus and setting Handled keeps that character out of the box, so each Enter
    ''' steps forward exactly one box. This box has no filter, so every other character is typed
    ''' normally.
    ''' </summary>
    Private Sub Text設計番号_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計番号.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text工事名称.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter from the work-name box goes to 受付年月日, the first of the three date boxes that filter
    ''' their input.
    ''' </summary>
    Private Sub Text工事名称_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事名称.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text受付年月日.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Date box. Enter is checked first, so it still moves focus even though a carriage return is
    ''' not in the allowed set. Any other character is kept only if it is a digit, a backspace or a
    ''' slash. For example, 'a' or '-' is dropped, and '7' or '/' is kept.
    ''' </summary>
    Private Sub Text受付年月日_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text受付年月日.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text中断年月日.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "/") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Same filter as 受付年月日. Enter moves across the row to 完了年月日, while Down from here also reaches
    ''' 完了年月日, because the row below has a single box.
    ''' </summary>
    Private Sub Text中断年月日_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text中断年月日.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text完了年月日.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "/") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Last of the three filtered date boxes. Enter leaves the date group for the owner's
    ''' postal-code box.
    ''' </summary>
    Private Sub Text完了年月日_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text完了年月日.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text建築主郵番.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "/") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' The postal-code and phone boxes have no character filter; only Enter is intercepted, so any
    ''' typed character, hyphens included, reaches the text.
    ''' </summary>
    Private Sub Text建築主郵番_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text建築主郵番.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text建築主電番.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter goes from the phone box on to the owner's address. The arrow keys reach the same box
    ''' with Down from either the postal-code or the phone box.
    ''' </summary>
    Private Sub Text建築主電番_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text建築主電番.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text建築主住所.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter from the address goes to the owner's name, the same target as Down in this box's
    ''' KeyDown handler.
    ''' </summary>
    Private Sub Text建築主住所_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text建築主住所.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text建築主氏名.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter from the owner's name moves on to 地名地番, matching Down at the top of the file.
    ''' </summary>
    Private Sub Text建築主氏名_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text建築主氏名.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text地名地番.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Unfiltered box; Enter continues the forward cycle to 住居表示.
    ''' </summary>
    Private Sub Text地名地番_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text地名地番.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text住居表示.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter moves on to the area box, which is the first box with a numeric filter.
    ''' </summary>
    Private Sub Text住居表示_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text住居表示.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text敷地面積.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Area box: digits, backspace, period and comma are allowed, so both 123.45 and 1,200 can be
    ''' typed, while letters and a minus sign are dropped. Because each character is checked alone,
    ''' how many periods or commas appear, and where they appear, is not checked.
    ''' </summary>
    Private Sub Text敷地面積_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text敷地面積.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text高度地区.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> ",") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Unfiltered box; Enter moves to その他地区.
    ''' </summary>
    Private Sub Text高度地区_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text高度地区.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Textその他地区.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Unfiltered box; Enter moves to 主要用途.
    ''' </summary>
    Private Sub Textその他地区_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Textその他地区.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text主要用途.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Unfiltered box; Enter moves to 構造階数.
    ''' </summary>
    Private Sub Text主要用途_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text主要用途.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text構造階数.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Structure box without a filter, so digits and text can be mixed freely here. Enter moves to
    ''' the amount box.
    ''' </summary>
    Private Sub Text構造階数_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text構造階数.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text工事金額.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Amount box with the same digit, period, comma and backspace filter as the area box. Enter
    ''' goes to 建申請面積.
    ''' </summary>
    Private Sub Text工事金額_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事金額.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text建申請面積.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> ",") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' In a two-box row Enter moves across the row and Down moves down the column. From here Enter
    ''' goes to 建申請以外, while Down would go to 延申請面積.
    ''' </summary>
    Private Sub Text建申請面積_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text建申請面積.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text建申請以外.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> ",") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter from the right box of the 建申請 row goes to the left box of the next row, reading the
    ''' pairs left to right like lines of text.
    ''' </summary>
    Private Sub Text建申請以外_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text建申請以外.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text延申請面積.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> ",") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Same numeric filter; Enter crosses to the right box of the 延申請 row.
    ''' </summary>
    Private Sub Text延申請面積_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text延申請面積.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text延申請以外.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> ",") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter leaves the numeric pairs for the unfiltered その他 box.
    ''' </summary>
    Private Sub Text延申請以外_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text延申請以外.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Textその他.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> ",") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Unfiltered box; Enter moves to the 報酬金額 amount.
    ''' </summary>
    Private Sub Textその他_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Textその他.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text報酬金額.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Amount box with the numeric filter; Enter goes to the 設計元請 name box.
    ''' </summary>
    Private Sub Text報酬金額_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text報酬金額.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text設計元請名.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> ",") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Unfiltered; Enter crosses the 設計元請 row to its phone box.
    ''' </summary>
    Private Sub Text設計元請名_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計元請名.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text設計元請電話.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter from the 設計元請 phone box goes to the left box of the next row, 工事施工名.
    ''' </summary>
    Private Sub Text設計元請電話_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計元請電話.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text工事施工名.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Unfiltered; Enter crosses to the 工事施工 phone box.
    ''' </summary>
    Private Sub Text工事施工名_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事施工名.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text工事施工電話.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter from the last box of the cycle returns to 設計番号, which closes the loop. Pressing Enter
    ''' again and again visits the same boxes and never leaves them.
    ''' </summary>
    Private Sub Text工事施工電話_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事施工電話.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.Text設計番号.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' The 月日 block of the grid has arrow handlers only. 契約月日 is a single-box row: Up goes to
    ''' 完了検査番号, and Down goes to the start box of the 基本 row.
    ''' </summary>
    Private Sub Text契約月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text契約月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text完了検査番号.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text基本着月日.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' The 基本, 実施 and 工事 rows each pair a start box (着) with a finish box (完). Left or Right
    ''' toggles within the pair, and Up or Down stays in the same column, so the 着 boxes form one
    ''' column and the 完 boxes another.
    ''' </summary>
    Private Sub Text基本着月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text基本着月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text契約月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text基本完月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text基本完月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text実施着月日.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Up from both boxes of the 基本 row lands on 契約月日, the single box above. Down keeps the 完
    ''' column and goes to 実施完月日.
    ''' </summary>
    Private Sub Text基本完月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text基本完月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text契約月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text基本着月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text基本着月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text実施完月日.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Middle of the 着 column; Up goes to 基本着月日 and Down goes to 工事着月日.
    ''' </summary>
    Private Sub Text実施着月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text実施着月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text基本着月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text実施完月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text実施完月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text工事着月日.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Middle of the 完 column; Up goes to 基本完月日 and Down goes to 工事完月日.
    ''' </summary>
    Private Sub Text実施完月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text実施完月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text基本完月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text実施着月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text実施着月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text工事完月日.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Down from 工事着月日 goes to 確認番号, so the left column carries on into the 確認 row's number box.
    ''' </summary>
    Private Sub Text工事着月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text工事着月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text実施着月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text工事完月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text工事完月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text確認番号.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Down from 工事完月日 goes to 確認月日, so the right column carries on into the 確認 row's date box.
    ''' </summary>
    Private Sub Text工事完月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text工事完月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text実施完月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text工事着月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text工事着月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text確認月日.Focus()
                e.Handled = True

        End Select
    End Sub



    ''' <summary>
    ''' 確認番号 pairs with 確認月日 in the same way. Down continues into the first 計変 row in the matching
    ''' column, with the number box above 計変確認番号１.
    ''' </summary>
    Private Sub Text確認番号_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text確認番号.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text工事着月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text確認月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text確認月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text計変確認番号１.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Date side of the 確認 row; Down leads to 計変月日１, keeping the date column.
    ''' </summary>
    Private Sub Text確認月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text確認月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text工事完月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text確認番号.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text確認番号.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text計変月日１.Focus()
                e.Handled = True

        End Select
    End Sub


#Region " 入力枠の矢印キー（設計番号から建築主住所まで） "
    ''' <summary>
    ''' The first rows of the grid, by the form's layout: 設計番号 (beside the read-only 設計INDEX), 工事名称, 受付・中断年月日, 完了年月日, then the owner's 郵番・電番, 住所 and 氏名. Up from 設計番号 wraps to the last row, whose Down leads here.
    ''' </summary>
    Private Sub Text設計番号_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計番号.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text工事施工電話.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            ' Down and Enter agree here: both lead to 工事名称.
            Case Keys.Down
                Me.Text工事名称.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row. Up returns to 設計番号, and Down enters the 受付/中断 date pair at its left box.
    ''' </summary>
    Private Sub Text工事名称_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text工事名称.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text設計番号.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text受付年月日.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Left box of the first two-box row. Left or Right toggles to 中断年月日, and Down goes to 完了年月日,
    ''' the single box below.
    ''' </summary>
    Private Sub Text受付年月日_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text受付年月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text工事名称.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text中断年月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text中断年月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text完了年月日.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Up from 中断年月日 also goes to 工事名称, so both boxes of this row share the one box above.
    ''' </summary>
    Private Sub Text中断年月日_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中断年月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text工事名称.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text受付年月日.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text受付年月日.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text完了年月日.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row; Up returns to the left box 受付年月日, whichever box of the row above was left.
    ''' </summary>
    Private Sub Text完了年月日_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text完了年月日.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text受付年月日.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text建築主郵番.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Postal code and phone make a two-box row. Up from both returns to 完了年月日, and Down from both
    ''' goes to the single address box.
    ''' </summary>
    Private Sub Text建築主郵番_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text建築主郵番.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text完了年月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text建築主電番.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text建築主電番.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text建築主住所.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Partner of the postal-code box, with the same Up and Down targets; only Left and Right
    ''' differ, toggling back to 郵番.
    ''' </summary>
    Private Sub Text建築主電番_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text建築主電番.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text完了年月日.Focus()
                e.Handled = True

            Case Keys.Left
                Me.Text建築主郵番.Focus()
                e.Handled = True

            Case Keys.Right
                Me.Text建築主郵番.Focus()
                e.Handled = True

            Case Keys.Down
                Me.Text建築主住所.Focus()
                e.Handled = True

        End Select
    End Sub


    ''' <summary>
    ''' Single-box row; Up always returns to the postal-code box, and Down goes to the owner's name,
    ''' where the top of this file continues the chain.
    ''' </summary>
    Private Sub Text建築主住所_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text建築主住所.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                Me.Text建築主郵番.Focus()
                e.Handled = True

            Case Keys.Left
                e.Handled = True

            Case Keys.Right
                e.Handled = True

            Case Keys.Down
                Me.Text建築主氏名.Focus()
                e.Handled = True

        End Select
    End Sub


#End Region

#Region " テキスト全選択 "
    ''' <summary>
    ''' 「テキスト全選択」が入のとき、入力枠に入ると文字を全て選択する（DBgyosya の入力枠と同じ）。
    ''' </summary>
    Private Sub Text入力枠_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Textその他.Enter, Textその他地区.Enter, Textリンク１.Enter, Textリンク２.Enter, Textリンク３.Enter, Textリンク４.Enter, _
            Text中断年月日.Enter, Text中間交付月日１.Enter, Text中間交付月日２.Enter, Text中間交付月日３.Enter, Text中間検査月日１.Enter, Text中間検査月日２.Enter, _
            Text中間検査月日３.Enter, Text中間検査番号１.Enter, Text中間検査番号２.Enter, Text中間検査番号３.Enter, Text主要用途.Enter, Text住居表示.Enter, _
            Text備考.Enter, Text受付年月日.Enter, Text地名地番.Enter, Text基本完月日.Enter, Text基本着月日.Enter, Text報酬金額.Enter, _
            Text契約月日.Enter, Text完了交付月日.Enter, Text完了年月日.Enter, Text完了検査月日.Enter, Text完了検査番号.Enter, Text実施完月日.Enter, _
            Text実施着月日.Enter, Text容積率.Enter, Text工事名称.Enter, Text工事完月日.Enter, Text工事施工名.Enter, Text工事施工電話.Enter, _
            Text工事監理１.Enter, Text工事監理２.Enter, Text工事着月日.Enter, Text工事金額.Enter, Text延合計面積.Enter, Text延申請以外.Enter, _
            Text延申請面積.Enter, Text建ぺい率.Enter, Text建合計面積.Enter, Text建申請以外.Enter, Text建申請面積.Enter, Text建築主住所.Enter, _
            Text建築主氏名.Enter, Text建築主郵番.Enter, Text建築主電番.Enter, Text敷地面積.Enter, Text構造階数.Enter, Text現場監督１.Enter, _
            Text現場監督２.Enter, Text確認月日.Enter, Text確認番号.Enter, Text計変月日１.Enter, Text計変月日２.Enter, Text計変月日３.Enter, _
            Text計変確認番号１.Enter, Text計変確認番号２.Enter, Text計変確認番号３.Enter, Text設計その他.Enter, Text設計元請名.Enter, Text設計元請電話.Enter, _
            Text設計意匠.Enter, Text設計構造.Enter, Text設計番号.Enter, Text設計積算.Enter, Text設計空調.Enter, Text設計給排.Enter, _
            Text設計総括.Enter, Text設計電気.Enter, Text高度地区.Enter

        ' With the option off, the handler returns before touching the selection, so entering a
        ' box keeps the text box's own caret and selection behaviour.
        If (TextSentakuChk = False) Then
            Exit Sub
        End If

        ' sender is typed Object, so SelectAll is a late-bound call that is resolved at run time.
        ' Every control listed in Handles must therefore have a SelectAll method.
        sender.SelectAll()

        ' A button still held while focus arrives means the box was entered by a click. That
        ' click's own button-down would then place the caret and clear this selection, so the flag
        ' asks the MouseDown handler to select again. Entry by Tab, Enter or the arrow handlers
        ' leaves the flag unset.
        If (Control.MouseButtons <> MouseButtons.None) Then
            m_bFlag = True
        End If

    End Sub


    ''' <summary>
    ''' Second half of the select-all pair, wired to the same boxes as the Enter handler. The two
    ''' Handles lists need to stay in step: a box missing here would lose its select-all as soon as
    ''' the click that entered it lands.
    ''' </summary>
    Private Sub Text入力枠_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Textその他.MouseDown, Textその他地区.MouseDown, Textリンク１.MouseDown, Textリンク２.MouseDown, Textリンク３.MouseDown, Textリンク４.MouseDown, _
            Text中断年月日.MouseDown, Text中間交付月日１.MouseDown, Text中間交付月日２.MouseDown, Text中間交付月日３.MouseDown, Text中間検査月日１.MouseDown, Text中間検査月日２.MouseDown, _
            Text中間検査月日３.MouseDown, Text中間検査番号１.MouseDown, Text中間検査番号２.MouseDown, Text中間検査番号３.MouseDown, Text主要用途.MouseDown, Text住居表示.MouseDown, _
            Text備考.MouseDown, Text受付年月日.MouseDown, Text地名地番.MouseDown, Text基本完月日.MouseDown, Text基本着月日.MouseDown, Text報酬金額.MouseDown, _
            Text契約月日.MouseDown, Text完了交付月日.MouseDown, Text完了年月日.MouseDown, Text完了検査月日.MouseDown, Text完了検査番号.MouseDown, Text実施完月日.MouseDown, _
            Text実施着月日.MouseDown, Text容積率.MouseDown, Text工事名称.MouseDown, Text工事完月日.MouseDown, Text工事施工名.MouseDown, Text工事施工電話.MouseDown, _
            Text工事監理１.MouseDown, Text工事監理２.MouseDown, Text工事着月日.MouseDown, Text工事金額.MouseDown, Text延合計面積.MouseDown, Text延申請以外.MouseDown, _
            Text延申請面積.MouseDown, Text建ぺい率.MouseDown, Text建合計面積.MouseDown, Text建申請以外.MouseDown, Text建申請面積.MouseDown, Text建築主住所.MouseDown, _
            Text建築主氏名.MouseDown, Text建築主郵番.MouseDown, Text建築主電番.MouseDown, Text敷地面積.MouseDown, Text構造階数.MouseDown, Text現場監督１.MouseDown, _
            Text現場監督２.MouseDown, Text確認月日.MouseDown, Text確認番号.MouseDown, Text計変月日１.MouseDown, Text計変月日２.MouseDown, Text計変月日３.MouseDown, _
            Text計変確認番号１.MouseDown, Text計変確認番号２.MouseDown, Text計変確認番号３.MouseDown, Text設計その他.MouseDown, Text設計元請名.MouseDown, Text設計元請電話.MouseDown, _
            Text設計意匠.MouseDown, Text設計構造.MouseDown, Text設計番号.MouseDown, Text設計積算.MouseDown, Text設計空調.MouseDown, Text設計給排.MouseDown, _
            Text設計総括.MouseDown, Text設計電気.MouseDown, Text高度地区.MouseDown

        ' With the option off, the flag is left as it is, and the click places the caret normally.
        If (TextSentakuChk = False) Then
            Exit Sub
        End If

        ' Only the first mouse-down after a click entry selects again. Clearing the flag lets
        ' later clicks in the same box place the caret where the user clicks.
        If (m_bFlag = True) Then
            sender.SelectAll()
            m_bFlag = False
        End If

    End Sub

    ''' <summary>
    ''' 入力枠の全選択の入・切。KankyoSettei(8) に残し、次の起動で M_Menu が読み戻す。
    ''' </summary>
    Private Sub テキスト全選択ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles テキスト全選択ToolStripMenuItem.Click

        テキスト全選択ToolStripMenuItem.Checked = Not テキスト全選択ToolStripMenuItem.Checked
        ' The field tested by the Enter and MouseDown handlers changes at once, so the new setting
        ' applies to the next box entered.
        TextSentakuChk = テキスト全選択ToolStripMenuItem.Checked
        ' CStr turns the Boolean into the text True or False before it is stored in the settings
        ' array.
        KankyoSettei(8) = CStr(TextSentakuChk)

    End Sub
#End Region

End Class
