''' <summary>
''' Lets the user pick a folder with linked drive, folder and file lists, starting from
''' SansyoDRIVE_PATH. OK writes the chosen folder back to SansyoDRIVE_PATH and into one of three
''' DBkankyo text boxes selected by SansyoDRIVENo. Either button closes the form, and FormClosing
''' then re-enables DBkankyo and clears DBkankyoDrvChk.
''' </summary>
Public Class DriveSansyo

    Private Sub DriveSansyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '中央に配置する
        Dim r = Screen.PrimaryScreen.Bounds   '画面のサイズを取得
        ' A 1920-pixel-wide screen and a 400-pixel form give a Left of 760.
        Me.Left = (r.Width - Me.Width) / 2  '画面の真ん中に移動
        Me.Top = (r.Height - Me.Height) / 2 '同上
        DBkankyoDrvChk = True
        ' The drive is taken from the start of SansyoDRIVE_PATH; the folder list gets the whole path.
        DriveListBox1.Drive = Strings.Left(SansyoDRIVE_PATH, 2)
        DirListBox1.Path = SansyoDRIVE_PATH
        FileListBox1.Path = DirListBox1.Path
    End Sub

    Private Sub DriveSansyo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' 他のフォームを操作可能にする
        DBkankyo.Enabled = True
        DBkankyo.ShowInTaskbar = True
        DBkankyo.Activate()
        DBkankyoDrvChk = False
    End Sub


    Private Sub DirListBox1_Change(sender As Object, e As EventArgs) Handles DirListBox1.Change
        ' Keeps the file list showing the contents of whichever folder is selected.
        FileListBox1.Path = DirListBox1.Path
    End Sub

    Private Sub DriveListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DriveListBox1.SelectedIndexChanged
        DirListBox1.Path = DriveListBox1.Drive
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SansyoDRIVE_PATH = DirListBox1.Path
        ' 1 fills the DB drive box, 2 the new-confirmation box, and 3 the application box, while
        ' other values only update SansyoDRIVE_PATH.
        Select Case SansyoDRIVENo
            Case 1
                DBkankyo.TextＤＢドライブ.Text = SansyoDRIVE_PATH
                ' The current-folder button is disabled when the chosen path equals KihonFolder.
                If KihonFolder = DBkankyo.TextＤＢドライブ.Text Then
                    DBkankyo.Button現在フォルダ.Enabled = False
                Else
                    DBkankyo.Button現在フォルダ.Enabled = True
                End If
            Case 2
                DBkankyo.Text新確認ドライブ.Text = SansyoDRIVE_PATH
            Case 3
                DBkankyo.Text申請ドライブ.Text = SansyoDRIVE_PATH
        End Select
        'DBデータのファイルドライブ・パスを変更する
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Cancel leaves SansyoDRIVE_PATH and DBkankyo's boxes unchanged.
        Me.Close()
    End Sub
End Class
