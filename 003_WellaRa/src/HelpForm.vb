''' <summary>
''' ＤＡＴＡ入力画面（DBnomoto）のヘルプ。メニューとボタンの一覧を、画面そのものから読み出して表示する。
''' </summary>
Public Class HelpForm

    Private Sub HelpForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("【メニュー】")
        For Each item As ToolStripItem In DBnomoto.MenuStrip1.Items
            メニュー一覧(sb, item, "")
        Next
        sb.AppendLine()
        sb.AppendLine("【ボタン】")
        ボタン一覧(sb, DBnomoto)
        TextHelp.Text = sb.ToString
        ' Leaves the caret at the start with no text selected.
        TextHelp.Select(0, 0)
    End Sub

    'メニュー項目とその下の項目を、字下げして書き出す（隠されている項目は除く）
    Private Sub メニュー一覧(ByVal sb As System.Text.StringBuilder, ByVal item As ToolStripItem, ByVal indent As String)
        ' Returning here drops a hidden item together with every sub-item under it, because the
        ' recursion never reaches them.
        If TypeOf item Is ToolStripSeparator OrElse Not item.Available Then Exit Sub
        sb.AppendLine(indent & item.Text)
        ' Each deeper level adds two full-width spaces, so nesting shows as indent.
        If TypeOf item Is ToolStripMenuItem Then
            For Each subItem As ToolStripItem In CType(item, ToolStripMenuItem).DropDownItems
                メニュー一覧(sb, subItem, indent & "　　")
            Next
        End If
    End Sub

    'ボタンの表示とツールチップ（働きの説明）を書き出す
    Private Sub ボタン一覧(ByVal sb As System.Text.StringBuilder, ByVal parent As Control)
        Dim tip As String
        ' Every child is recursed into, not only buttons, so buttons inside panels and group boxes
        ' are listed, hidden ones included.
        For Each c As Control In parent.Controls
            If TypeOf c Is Button Then
                tip = DBnomoto.ToolTip1.GetToolTip(c)
                ' A button with a tooltip is listed with its tip, and one with neither text nor
                ' tip is left out.
                If tip <> "" Then
                    sb.AppendLine(c.Text & "　：　" & tip)
                ElseIf c.Text <> "" Then
                    sb.AppendLine(c.Text)
                End If
            End If
            ボタン一覧(sb, c)
        Next
    End Sub

    ''' <summary>
    ''' Undoes what the DBnomoto help menu handler set before showing this form.
    ''' </summary>
    Private Sub HelpForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        DBnomoto.Enabled = True
        DBnomoto.ShowInTaskbar = True
        DBnomoto.Activate()
    End Sub
End Class
