''' <summary>
''' Serves as a version and registration dialog centred over M_Menu. It shows DBversionNo and
''' compares an entered code with PassS + PassY + PassM. A match is stored in PassWord and written
''' with SaveSetting, then the registration controls and M_Menu's mail button are hidden. OpenChk
''' toggles the form between a collapsed height of 210 and an expanded height of 280 that reveals
''' the entry controls. DBversionFormChk is True only while the dialog is open, and closing the form
''' re-enables and activates M_Menu.
''' </summary>
Public Class DBversion
    Dim OpenChk As Boolean = False

    Private Sub DBversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Width = 261
        Me.Height = 210
        ' Centring uses the menu's bounds, e.g. Top 100 and Height 600 give 100 + (600 - 210) / 2
        ' = 295.
        Me.Top = M_Menu.Top + (M_Menu.Height - Me.Height) / 2
        Me.Left = M_Menu.Left + (M_Menu.Width - Me.Width) / 2
        ' When the stored PassWord already matches, the show button is hidden, so the registration
        ' panel can never be opened.
        If PassWord = PassS + PassY + PassM Then
            Button登録表示.Text = "登録済"
            Button登録表示.Visible = False
            Label3.Text = "正規版"
        End If
        DBversionFormChk = True
        Label2.Text = DBversionNo

        ' Only characters 0 to 32 of the label text act as the link, and LinkClicked reads its
        ' target back from LinkData.
        LinkLabel1.Links.Add(0, 33, "www.sample-office.example/index.htm")
    End Sub
    Private Sub DBversion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' 他のフォームを操作可能にする
        M_Menu.Enabled = True
        M_Menu.ShowInTaskbar = True
        M_Menu.Activate()
        DBversionFormChk = False
    End Sub
    'クリックされたときに呼ばれる
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'リンク先のアドレスを取得
        Dim target As String = LinkLabel1.Links(0).LinkData.ToString()
        'ブラウザを起動
        OpenWithShell(target)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録表示.Click
        ' The first click grows the form to 280 so the hidden entry controls fit, and the next
        ' click shrinks it back to 210 and hides them.
        If OpenChk = False Then
            Me.Height = 280
            OpenChk = True
            Button登録表示.Text = "登録欄を閉じる"
            TextBox1.Visible = True
            Button登録.Visible = True
            Label5.Visible = True
            Call MessageBox.Show("Windowsの「デスクトップのカスタマイズ」で、" _
                                & vbCr & _
                                "テキスト文字表示を125%・150%にされている場合、" _
                                & vbCr & _
                                "登録欄が表示できない場合があります。" _
                                & vbCr & vbCr & _
                                "操作に困る場合は、カスタマイズを、" _
                                & vbCr & _
                                "規定（100%）に戻して下さい。" _
                                , "注意" _
                                , MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.Height = 210
            OpenChk = False
            Button登録表示.Text = "登録欄を表示"
            TextBox1.Visible = False
            Button登録.Visible = False
            Label5.Visible = False
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録.Click
        ' Empty input does nothing, but input of only spaces goes on and is compared as an empty
        ' string.
        If TextBox1.Text = "" Then
        Else
            Dim pwd As String
            ' Input is trimmed and cut to 16 characters, so a 20-character entry is compared by
            ' its first 16 only.
            If Len(Trim(TextBox1.Text)) > 16 Then
                pwd = Strings.Left(Trim(TextBox1.Text), 16)
            Else
                pwd = Trim(TextBox1.Text)
            End If
            If pwd = PassS + PassY + PassM Then
                PassWord = PassS + PassY + PassM
                ' SaveSetting keeps the code in the per-user registry under the three Reg*Moji
                ' names, so Load can find it on the next start.
                Call SaveSetting(Reg1Moji, Reg2Moji, Reg3Moji, PassWord)
                Call MessageBox.Show("ご登録、ありがとうございます。" _
                                     , "情報" _
                                     , MessageBoxButtons.OK, MessageBoxIcon.Information)
                Button登録表示.Text = "登録済"
                Button登録表示.Visible = False
                Label3.Text = "正規版"
                Me.Height = 210
                ' Registration also hides the mail button on the main menu.
                M_Menu.Buttonメール要領.Visible = False
            Else
                Call MessageBox.Show("パスワードが間違ってます。" _
                                     , "エラー" _
                                     , MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        End If
    End Sub
End Class
