''' <summary>
''' Centres the start form in the screen's working area when it loads.
''' </summary>
Public Class DATAlinkStart

    Private Sub DATAlinkStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームの中心位置をスクリーンの中心に設定する
        Dim r As Rectangle = SystemInformation.WorkingArea
        Me.Left = CInt((r.Width - Width) / 2)
        Me.Top = CInt((r.Height - Height) / 2)

    End Sub
End Class
