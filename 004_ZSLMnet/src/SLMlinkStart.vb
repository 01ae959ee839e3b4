''' <summary>
''' Centres this form on the primary display's working area (the screen minus the taskbar) when it
''' loads.
''' </summary>
Public Class SLMlinkStart

    ''' <summary>
    ''' For example, a 1920x1040 working area with an 800x600 form gives Left 560 and Top 220.
    ''' </summary>
    Private Sub SLMlinkStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ディスプレイの作業領域サイズを取得
        With System.Windows.Forms.SystemInformation.WorkingArea
            'フォームのレフト位置にディスプレイの作業領域横軸幅からフォームの横軸幅を引いたものを２で割る
            Me.Left = (.Width - Me.Width) / 2
            'フォームのトップ位置にディスプレイの作業領域縦軸幅からフォームの縦軸幅を引いたものを２で割る
            Me.Top = (.Height - Me.Height) / 2
        End With
    End Sub
End Class
