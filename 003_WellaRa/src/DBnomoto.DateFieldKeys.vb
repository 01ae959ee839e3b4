' Wires keyboard navigation for the form's text boxes and its report grid. KeyDown handlers move
' focus with the arrow keys, and KeyPress handlers move focus on Enter. KeyDown runs first and
' matches only arrow codes, so Enter falls through to the KeyPress handler of the same box. On the
' number and date boxes, Up and Down walk two separate columns while Left and Right jump to a
' partner box; in the 設計, 工事監理 and 現場監督 group the arrows follow one 12-box ring and horizontal
' arrows are swallowed. The TextBoxから and TextBoxまで pair toggles focus between themselves and
' keeps typed input to digits and Backspace, while the grid handlers enable three buttons on a
' cell click and hold back vertical arrow movement.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Image
Imports System.Data.OleDb
Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

#Region "'計変確認番号１の処理"
    ''2011/03/06
    Private Sub Text計変確認番号１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text計変確認番号１.KeyDown

        ' Only the four arrow codes are matched here. Any other key, including Enter, leaves the
        ' Select untouched and is handled by this box's KeyPress handler further down, which
        ' follows the Enter ring instead of the arrow grid.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text確認番号.Focus()
                ' Setting Handled after the Focus call marks the arrow as consumed, so the text
                ' box does not also apply its own arrow behaviour on top of the focus move.
                e.Handled = True
            ' Left and Right go to the same target because each number box has a single date
            ' partner. With only two boxes side by side, either direction reaches it.
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text計変月日１.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text計変月日１.Focus()
                e.Handled = True
            ' Down steps to the next number box, Text計変確認番号２, and that box's Up returns here, so
            ' the number column is walked symmetrically.
            Case Keys.Down
                Me.Text計変確認番号２.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'計変確認月日１の処理"
    ''2011/03/06
    Private Sub Text計変月日１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text計変月日１.KeyDown

        ' This mirrors the number-box handler. Up goes to Text確認月日 rather than Text確認番号, which
        ' keeps the date column separate from the number column when moving vertically.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text確認月日.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text計変確認番号１.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text計変確認番号１.Focus()
                e.Handled = True
            ' Down reaches Text計変月日２, whose own Up handler leads back here.
            Case Keys.Down
                Me.Text計変月日２.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'計変確認番号２の処理"
    ''2011/03/06
    Private Sub Text計変確認番号２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text計変確認番号２.KeyDown

        ' This is the middle of the three 計変 rows: Up and Down stay in the number column, and the
        ' horizontal keys reach Text計変月日２.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text計変確認番号１.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text計変月日２.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text計変月日２.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text計変確認番号３.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'計変確認月日２の処理"
    ''2011/03/06
    Private Sub Text計変月日２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text計変月日２.KeyDown

        ' Up and Down move within the date column (月日１, this box, 月日３), and either horizontal key
        ' returns to Text計変確認番号２.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text計変月日１.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text計変確認番号２.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text計変確認番号２.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text計変月日３.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'計変確認番号３の処理"
    ''2011/03/06
    Private Sub Text計変確認番号３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text計変確認番号３.KeyDown

        ' This is the last of the three 計変 number boxes. Down leaves the group and continues to
        ' Text中間検査番号１, the head of the 中間 number column.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text計変確認番号２.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text計変月日３.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text計変月日３.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text中間検査番号１.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'計変確認月日３の処理"
    ''2011/03/06
    Private Sub Text計変月日３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text計変月日３.KeyDown

        ' Down jumps to Text中間交付月日１, so the date column enters the 中間 block at its first 交付 date
        ' rather than at a 検査 date.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text計変月日２.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text計変確認番号３.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text計変確認番号３.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text中間交付月日１.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間検査番号１の処理"
    ''2011/03/06
    Private Sub Text中間検査番号１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間検査番号１.KeyDown

        ' Up goes back to Text計変確認番号３, matching that box's Down, so moving between the 計変 and 中間
        ' blocks reverses cleanly.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text計変確認番号３.Focus()
                e.Handled = True
            ' Both horizontal keys go to Text中間交付月日１, not to Text中間検査月日１; each 中間 number pairs
            ' horizontally with its 交付 date.
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間交付月日１.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間交付月日１.Focus()
                e.Handled = True
            ' Down skips the date boxes and goes straight to Text中間検査番号２, so the number column
            ' holds only number boxes.
            Case Keys.Down
                Me.Text中間検査番号２.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間交付月日１の処理"
    ''2011/03/06
    Private Sub Text中間交付月日１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間交付月日１.KeyDown

        ' In the 中間 block the date column interleaves two dates per number: 交付月日１, 検査月日１, 交付月日２,
        ' 検査月日２, 交付月日３, 検査月日３. Down from here therefore lands on 中間検査月日１ rather than on the next
        ' 交付 date.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text計変月日３.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号１.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号１.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text中間検査月日１.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間検査月日１の処理"
    ''2011/03/06
    Private Sub Text中間検査月日１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間検査月日１.KeyDown

        ' Left and Right return to Text中間検査番号１, the same number that 中間交付月日１ points to. Both dates
        ' of the first group therefore share one horizontal partner.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間交付月日１.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号１.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号１.Focus()
                e.Handled = True
            ' Down continues to Text中間交付月日２, the first date of the second group, and that box's Up
            ' comes back here.
            Case Keys.Down
                Me.Text中間交付月日２.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間検査番号２の処理"
    ''2011/03/06
    Private Sub Text中間検査番号２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間検査番号２.KeyDown

        ' Up returns to Text中間検査番号１ and Down goes on to Text中間検査番号３. The horizontal keys reach
        ' 中間交付月日２, this group's 交付 date.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間検査番号１.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間交付月日２.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間交付月日２.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text中間検査番号３.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間交付月日２の処理"
    ''2011/03/06
    Private Sub Text中間交付月日２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間交付月日２.KeyDown

        ' Up goes to Text中間検査月日１, the last date of the previous group, not to a 交付 date. This
        ' follows the interleaved order of the date column.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間検査月日１.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号２.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号２.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text中間検査月日２.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間検査月日２の処理"
    ''2011/03/06
    Private Sub Text中間検査月日２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間検査月日２.KeyDown

        ' As in the first group, Left and Right fall back to the group's number box, Text中間検査番号２,
        ' even though the Up/Down neighbour is Text中間交付月日２.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間交付月日２.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号２.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号２.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text中間交付月日３.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間検査番号３の処理"
    ''2011/03/06
    Private Sub Text中間検査番号３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間検査番号３.KeyDown

        ' Down leaves the 中間 block for Text完了検査番号, and Up from that box leads back here.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間検査番号２.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間交付月日３.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間交付月日３.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text完了検査番号.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間交付月日３の処理"
    ''2011/03/06
    Private Sub Text中間交付月日３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間交付月日３.KeyDown

        ' Down goes to Text中間検査月日３ in the same group. Only that last 中間 date box hands off to the
        ' 完了 block.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間検査月日２.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号３.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号３.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text中間検査月日３.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'中間検査月日３の処理"
    ''2011/03/06
    Private Sub Text中間検査月日３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text中間検査月日３.KeyDown

        ' Down continues to Text完了交付月日, the first date of the 完了 group, whose Up returns here.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間交付月日３.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号３.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text中間検査番号３.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text完了交付月日.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'完了検査番号の処理"
    ''2011/03/06
    Private Sub TextText完了検査番号_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text完了検査番号.KeyDown

        ' The Handles clause, not the method name, ties this handler to Text完了検査番号.KeyDown. Down
        ' leaves the grid for Text契約月日, the same box where the Enter ring starts over.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間検査番号３.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text完了交付月日.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text完了交付月日.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text契約月日.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'完了交付月日の処理"
    ''2011/03/06
    Private Sub Text完了交付月日_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text完了交付月日.KeyDown

        ' The horizontal keys reach Text完了検査番号. Like each 中間 group, the 完了 group has one number
        ' box with two date boxes.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text中間検査月日３.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text完了検査番号.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text完了検査番号.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text完了検査月日.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'完了検査月日の処理"
    ''2011/03/06
    Private Sub Text完了検査月日_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text完了検査月日.KeyDown

        ' Down goes to Text基本完月日, while Down from the number column goes to Text契約月日, so the two
        ' columns exit to different boxes.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text完了交付月日.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、隣の欄に移る
                Me.Text完了検査番号.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、隣の欄に移る
                Me.Text完了検査番号.Focus()
                e.Handled = True
            Case Keys.Down
                Me.Text基本完月日.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "******************入力タブで、Enterキーを処理*****************"
#Region "'契約月日の処理"
    ''2011/03/06
    Private Sub Text契約月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text契約月日.KeyPress
        ' This starts the Enter ring of 27 boxes: 契約月日, 基本着月日, 基本完月日, 実施着月日, 実施完月日, 工事着月日, 工事完月日,
        ' 確認番号, 確認月日, then the 計変, 中間 and 完了 boxes, and finally back to 契約月日. Chr(13) is the
        ' character that KeyPress reports for Enter.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text基本着月日.Focus()
            ' Handled keeps the carriage return from being processed by this text box once focus
            ' has moved on.
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'基本着月日の処理"
    ''2011/03/06
    Private Sub Text基本着月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text基本着月日.KeyPress
        ' Any character other than Chr(13) is left alone, so ordinary typing into the box is
        ' unaffected by this handler.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text基本完月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'基本完月日の処理"
    ''2011/03/06
    Private Sub Text基本完月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text基本完月日.KeyPress
        ' Enter moves on to Text実施着月日. This box is also where Down from Text完了検査月日 lands, so both
        ' navigation paths can arrive here.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text実施着月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'実施着月日の処理"
    ''2011/03/06
    Private Sub Text実施着月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text実施着月日.KeyPress
        ' Enter pairs Text実施着月日 with Text実施完月日 as consecutive stops.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text実施完月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'実施完月日の処理"
    ''2011/03/06
    Private Sub Text実施完月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text実施完月日.KeyPress
        ' From Text実施完月日, Enter continues to the 工事 pair of boxes.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text工事着月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'工事着月日の処理"
    ''2011/03/06
    Private Sub Text工事着月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事着月日.KeyPress
        ' Enter goes from Text工事着月日 to Text工事完月日, the last of the date boxes before the
        ' number/date block.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text工事完月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'工事完月日の処理"
    ''2011/03/06
    Private Sub Text工事完月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事完月日.KeyPress
        ' Enter leaves the leading date boxes for Text確認番号, entering the block that the arrow
        ' handlers above also cover.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text確認番号.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'確認番号の処理"
    ''2011/03/06
    Private Sub Text確認番号_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text確認番号.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text確認月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'確認月日の処理"
    ''2011/03/06
    Private Sub Text確認月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text確認月日.KeyPress
        ' Enter goes across to the next number box, Text計変確認番号１, not down the date column as the
        ' arrow keys would.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text計変確認番号１.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'計変確認番号１の処理"
    ''2011/03/06
    Private Sub Text計変確認番号１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text計変確認番号１.KeyPress
        ' Inside the 計変 block, Enter alternates number then date: 番号１, 月日１, 番号２, 月日２, 番号３, 月日３.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text計変月日１.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'計変確認月日１の処理"
    ''2011/03/06
    Private Sub Text計変月日１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text計変月日１.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text計変確認番号２.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'計変確認番号２の処理"
    ''2011/03/06
    Private Sub Text計変確認番号２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text計変確認番号２.KeyPress
        ' Enter moves from number to date within the second 計変 row.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text計変月日２.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'計変確認月日２の処理"
    ''2011/03/06
    Private Sub Text計変月日２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text計変月日２.KeyPress
        ' Enter moves from the second 計変 date to the third 計変 number.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text計変確認番号３.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'計変確認番号３の処理"
    ''2011/03/06
    Private Sub Text計変確認番号３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text計変確認番号３.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text計変月日３.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'計変確認月日３の処理"
    ''2011/03/06
    Private Sub Text計変月日３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text計変月日３.KeyPress
        ' From the last 計変 date, Enter jumps to Text中間検査番号１, the first box of the 中間 block.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間検査番号１.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間検査番号１の処理"
    ''2011/03/06
    Private Sub Text中間検査番号１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間検査番号１.KeyPress
        ' Enter walks each 中間 group as number, then 交付 date, then 検査 date, before moving to the
        ' next number.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間交付月日１.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間交付月日１の処理"
    ''2011/03/06
    Private Sub Text中間交付月日１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間交付月日１.KeyPress
        ' Enter moves from the 交付 date to the 検査 date of the same group, the same step that Down
        ' takes from this box.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間検査月日１.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間検査月日１の処理"
    ''2011/03/06
    Private Sub Text中間検査月日１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間検査月日１.KeyPress
        ' After the second date of group 1, Enter reaches Text中間検査番号２. The arrow keys would need
        ' Left, then Down, to get there.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間検査番号２.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間検査番号２の処理"
    ''2011/03/06
    Private Sub Text中間検査番号２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間検査番号２.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間交付月日２.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間交付月日２の処理"
    ''2011/03/06
    Private Sub Text中間交付月日２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間交付月日２.KeyPress
        ' Enter takes the same step as Down here, from 交付月日２ to 検査月日２.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間検査月日２.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間検査月日２の処理"
    ''2011/03/06
    Private Sub Text中間検査月日２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間検査月日２.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間検査番号３.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間検査番号３の処理"
    ''2011/03/06
    Private Sub Text中間検査番号３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間検査番号３.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間交付月日３.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間交付月日３の処理"
    ''2011/03/06
    Private Sub Text中間交付月日３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間交付月日３.KeyPress
        ' Enter moves from the third 交付 date to the third 検査 date, the same step that Down takes.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text中間検査月日３.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'中間検査月日３の処理"
    ''2011/03/06
    Private Sub Text中間検査月日３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text中間検査月日３.KeyPress
        ' Enter from the last 中間 date moves to Text完了検査番号, which Down from Text中間検査番号３ also
        ' reaches.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text完了検査番号.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'完了検査番号の処理"
    ''2011/03/06
    Private Sub Text完了検査番号_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text完了検査番号.KeyPress
        ' The Focus result is not checked. If the target cannot take focus, focus stays where it
        ' is, but Handled is still set and the Enter is consumed without a move.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text完了交付月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'完了交付月日の処理"
    ''2011/03/06
    Private Sub Text完了交付月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text完了交付月日.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text完了検査月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'完了検査月日の処理"
    ''2011/03/06
    Private Sub Text完了検査月日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text完了検査月日.KeyPress
        ' The last box of the ring sends Enter back to Text契約月日, so pressing Enter repeatedly
        ' cycles through the 27 boxes.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text契約月日.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#End Region

#Region "'監理者設計総括の処理"
    ''2011/03/06
    Private Sub Text設計総括_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計総括.KeyDown

        ' This group forms a single vertical ring of 12 boxes: 設計総括, 設計意匠, 設計構造, 設計積算, 設計電気, 設計給排,
        ' 設計空調, 設計その他, 工事監理１, 工事監理２, 現場監督１, 現場監督２, then back to the start. Up from the first box
        ' wraps to Text現場監督２.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text現場監督２.Focus()
                e.Handled = True
            ' Left and Right are marked handled with no Focus call. The arrow is consumed without
            ' being passed on to the text box, and these boxes have no horizontal partner.
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text設計意匠.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region

#Region "'監理者設計意匠の処理"
    ''2011/03/06
    Private Sub Text設計意匠_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計意匠.KeyDown

        ' In this ring, each box moves Up to its predecessor and Down to its successor. Adding or
        ' removing a box means editing both neighbours' KeyDown handlers as well as the matching
        ' KeyPress handlers.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text設計総括.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text設計構造.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'監理者設計構造の処理"
    ''2011/03/06
    Private Sub Text設計構造_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計構造.KeyDown

        ' This box moves Up to Text設計意匠 and Down to Text設計積算.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text設計意匠.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text設計積算.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'監理者設計積算の処理"
    ''2011/03/06
    Private Sub Text設計積算_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計積算.KeyDown

        ' This box moves Up to Text設計構造 and Down to Text設計電気.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text設計構造.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text設計電気.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'監理者設計電気の処理"
    ''2011/03/06
    Private Sub Text設計電気_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計電気.KeyDown

        ' This box moves Up to Text設計積算 and Down to Text設計給排.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text設計積算.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text設計給排.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'監理者設計給排の処理"
    ''2011/03/06
    Private Sub Text設計給排_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計給排.KeyDown

        ' This box moves Up to Text設計電気 and Down to Text設計空調.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text設計電気.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text設計空調.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'監理者設計空調の処理"
    ''2011/03/06
    Private Sub Text設計空調_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計空調.KeyDown

        ' This box moves Up to Text設計給排 and Down to Text設計その他.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text設計給排.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text設計その他.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'監理者設計その他の処理"
    ''2011/03/06
    Private Sub Text設計その他_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計その他.KeyDown

        ' Down leaves the 設計 boxes for Text工事監理１, whose Up comes back here.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text設計空調.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text工事監理１.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'監理者工事監理１の処理"
    ''2011/03/06
    Private Sub Text工事監理１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text工事監理１.KeyDown

        ' Up returns to the last 設計 box, and Down goes to the second 工事監理 box.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text設計その他.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text工事監理２.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'監理者工事監理２の処理"
    ''2011/03/06
    Private Sub Text工事監理２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text工事監理２.KeyDown

        ' Down crosses from the 監理者 boxes to Text現場監督１, so the two groups are chained into one
        ' ring.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text工事監理１.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text現場監督１.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region

#Region "'施工管理者現場監督１の処理"
    ''2011/03/06
    Private Sub Text現場監督１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text現場監督１.KeyDown

        ' Up goes back to Text工事監理２, which is the reverse of that box's Down.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text工事監理２.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Down
                Me.Text現場監督２.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'施工管理者現場監督２の処理"
    ''2011/03/06
    Private Sub Text現場監督２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text現場監督２.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、１つ上に移る
                Me.Text現場監督１.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、何もしない
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、何もしない
                e.Handled = True
            ' Down from the last box wraps to Text設計総括, closing the ring that Up from Text設計総括
            ' opens.
            Case Keys.Down
                Me.Text設計総括.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region



#Region "******************管理者タブで、Enterキーを処理*****************"
#Region "'監理者設計総括の処理"
    ''2011/03/06
    Private Sub Text設計総括_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計総括.KeyPress
        ' Enter follows the same 12-box order as Down, so the two keys are interchangeable in this
        ' group. In the other group above, Enter and Down follow different orders.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text設計意匠.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者設計意匠の処理"
    ''2011/03/06
    Private Sub Text設計意匠_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計意匠.KeyPress
        ' Enter moves from Text設計意匠 to Text設計構造.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text設計構造.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者設計構造の処理"
    ''2011/03/06
    Private Sub Text設計構造_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計構造.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text設計積算.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者設計積算の処理"
    ''2011/03/06
    Private Sub Text設計積算_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計積算.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text設計電気.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者設計電気の処理"
    ''2011/03/06
    Private Sub Text設計電気_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計電気.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text設計給排.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者設計給排の処理"
    ''2011/03/06
    Private Sub Text設計給排_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計給排.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text設計空調.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者設計空調の処理"
    ''2011/03/06
    Private Sub Text設計空調_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計空調.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text設計その他.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者設計その他の処理"
    ''2011/03/06
    Private Sub Text設計その他_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計その他.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text工事監理１.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者工事監理１の処理"
    ''2011/03/06
    Private Sub Text工事監理１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事監理１.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text工事監理２.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'監理者工事監理２の処理"
    ''2011/03/06
    Private Sub Text工事監理２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事監理２.KeyPress
        ' Enter crosses from Text工事監理２ to Text現場監督１, matching the Down handler.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text現場監督１.Focus()
            e.Handled = True
        End If

    End Sub
#End Region

#Region "'施工管理者現場監督１の処理"
    ''2011/03/06
    Private Sub Text現場監督１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text現場監督１.KeyPress
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text現場監督２.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#Region "'施工管理者現場監督２の処理"
    ''2011/03/06
    Private Sub TText現場監督２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text現場監督２.KeyPress
        ' The Handles clause, not the method name, binds this to Text現場監督２.KeyPress. Enter wraps
        ' to Text設計総括 to close the ring.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.Text設計総括.Focus()
            e.Handled = True
        End If

    End Sub
#End Region
#End Region

#Region "'TextBoxから"
    ''2011/03/06
    Private Sub TextBoxから_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxから.KeyDown

        ' All four arrows send focus to TextBoxまで, and that box sends them all back. With only two
        ' boxes, any arrow simply toggles between them.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、もう一方の欄に移る
                Me.TextBoxまで.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、もう一方の欄に移る
                Me.TextBoxまで.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、もう一方の欄に移る
                Me.TextBoxまで.Focus()
                e.Handled = True
            Case Keys.Down
                Me.TextBoxまで.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'TextBoxまで"
    ''2011/03/06
    Private Sub TextBoxまで_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxまで.KeyDown

        ' This mirrors TextBoxから: every arrow returns focus to the other box of the pair.
        Select Case e.KeyCode
            Case Keys.Up
                '↑キーが押されたとき、もう一方の欄に移る
                Me.TextBoxから.Focus()
                e.Handled = True
            Case Keys.Left
                '←キーが押されたとき、もう一方の欄に移る
                Me.TextBoxから.Focus()
                e.Handled = True
            Case Keys.Right
                '→キーが押されたとき、もう一方の欄に移る
                Me.TextBoxから.Focus()
                e.Handled = True
            Case Keys.Down
                Me.TextBoxから.Focus()
                e.Handled = True
        End Select

    End Sub
#End Region
#Region "'Enterキーと数字以外の入力を処理"
    ''2011/03/06
#Region "'TextBoxから"
    ''2011/03/06
    Private Sub TextBoxから_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxから.KeyPress
        ' Enter is tested first so that it moves focus. Otherwise the digit filter below would
        ' treat Chr(13) as below "0" and discard it.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.TextBoxまで.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            ' Characters are compared by code order: '5' passes both bounds and is kept, while 'a'
            ' sorts above "9" and '-' below "0", so both reach this test and are dropped.
            ' Backspace also sorts below "0", and this inner check lets it through so deleting
            ' still works.
            If e.KeyChar <> vbBack Then
                ''BackSpaceはOK
                e.Handled = True
            End If
        End If

    End Sub
#End Region
#Region "'TextBoxまで"
    ''2011/03/06
    Private Sub TextBoxまで_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxまで.KeyPress
        ' This is the same filter as TextBoxから with the Enter target reversed. KeyPress only sees
        ' typed characters, so text assigned through the Text property is not checked here.
        If e.KeyChar = Chr(13) Then
            ''Enterキーが押された時に、次の入力欄にフォーカスを移動する
            Me.TextBoxから.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            ' Setting Handled drops the character before it reaches the box, which keeps typed
            ' input to digits and deletions.
            If e.KeyChar <> vbBack Then
                ''BackSpaceはOK
                e.Handled = True
            End If
        End If

    End Sub
#End Region
#End Region

#Region "'報告閲覧"
    ''' <summary>
    ''' The row and column in e are not examined, so any click that raises CellClick enables all
    ''' three buttons. Nothing in this file disables them again.
    ''' </summary>
    Private Sub DataGridView報告閲覧_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView報告閲覧.CellClick
        ''セルをクリックした時にＨＥＳ起動ボタンを有効にする
        ButtonＨＥＳ起動.Enabled = True
        ''セルをクリックした時に報告閲覧削除ボタンを有効にする
        Button報告閲覧削除.Enabled = True
        ''セルをクリックした時に報告閲覧全削除ボタンを有効にする
        Button報告閲覧全削除.Enabled = True
    End Sub
#End Region
#Region "'カーソルの移動を押さえる"
    ''2011/03/24
    Private Sub DataGridView報告閲覧_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView報告閲覧.KeyDown
        ''行が１つだけのときを除き、カーソルの移動を押さえる
        If Me.DataGridView報告閲覧.Rows.Count = 1 Then
            ' When Rows.Count is 1, the handler exits before the Select, so Up and Down keep their
            ' default grid behaviour in that case. A count of 0, or 2 and more, reaches the
            ' suppression below.
            Exit Sub
        End If

        ' Only Up and Down are consumed. Other keys, such as Left, Right and the page keys, keep
        ' the grid's default behaviour, and the current row can still change by mouse click.
        Select Case e.KeyCode
            Case Keys.Up, Keys.Down
                ' Handled in KeyDown stops the grid from moving the current cell vertically, so
                ' the cell that was clicked stays current.
                e.Handled = True
        End Select

    End Sub
#End Region

End Class
