' Restores the form's layout and choices when it opens and saves them again when it closes,
' through a settings array kept in a binary file and a text file of up to ten folder entries in
' Documents\CalbenoDB3. On load, the settings either come from that file or from 初期環境設定 on first
' run. They then size and place the window, the list view and the folder controls, and set the
' sort and image options. The folder entries label the ten radio buttons, and WORKdrive picks
' which one is checked. On closing, the same array indices and entries are written back, so both
' handlers must agree on what each index means.
Imports System.IO
Imports System.IO.File
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class SLMlinks
    Inherits System.Windows.Forms.Form

    Private Sub SLMlinks_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Version = "Ver 1.02b"
        Me.Text = Me.Text + "   " + Version

        ' The base folder is created when absent so that the files written at closing have
        ' somewhere to go.
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\CalbenoDB3"
        If Directory.Exists(KihonFolder) Then
        Else
            Directory.CreateDirectory(KihonFolder)
        End If
        ' Dir returns an empty string when the file is missing. Otherwise FileGet fills
        ' KankyoSettei from the bytes that FilePut wrote at the last close, so the array's shape
        ' must not change between the two.
        If Dir(KihonFolder + "\ＳＬＭ環境設定.dat") = "" Then
            初期環境設定()
        Else
            FileOpen(1, KihonFolder + "\ＳＬＭ環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If
        環境設定読込()
        Dim SomeForm As Rectangle
        ' Default positions are set first; saved values below may override them.
        Textフォルダ名.Left = 191 : Textフォルダ名.Top = 8
        ListView1.Left = 191 : ListView1.Top = 34
        GroupBox3.Left = 8 : GroupBox3.Top = 0
        DriveListBox1.Left = 191 : DriveListBox1.Top = 34
        DirListBox1.Left = 191 : DirListBox1.Top = 59
        Radio1.Text = "" : Radio2.Text = "" : Radio3.Text = "" : Radio4.Text = "" : Radio5.Text = "" : Radio6.Text = ""
        Radio7.Text = "" : Radio8.Text = "" : Radio9.Text = "" : Radio10.Text = ""
        SyosikiChk = True : SyosikiChk2 = False
        SaisyoChk = False

        ' All four geometry slots empty means no saved window, so the form is centred horizontally
        ' in the working area: a 1920-wide area and an 800-wide form give Left 560.
        If KankyoSettei(0) = "" And KankyoSettei(1) = "" And KankyoSettei(2) = "" And KankyoSettei(3) = "" Then
            SomeForm = SystemInformation.WorkingArea
            Me.Left = (SomeForm.Width - Me.Width) / 2
            Me.Top = SomeForm.Top
        Else
            ' Index 5 is one shared left edge and index 6 one shared width for the folder text
            ' box, list view, drive box and directory box.
            Me.Top = Val(KankyoSettei(0))
            Me.Left = Val(KankyoSettei(1))
            Me.Height = Val(KankyoSettei(2))
            Me.Width = Val(KankyoSettei(3))
            Textフォルダ名.Left = Val(KankyoSettei(5)) : ListView1.Left = Val(KankyoSettei(5))
            DriveListBox1.Left = Val(KankyoSettei(5)) : DirListBox1.Left = Val(KankyoSettei(5))
            Textフォルダ名.Width = Val(KankyoSettei(6)) : ListView1.Width = Val(KankyoSettei(6))
            DriveListBox1.Width = Val(KankyoSettei(6)) : DirListBox1.Width = Val(KankyoSettei(6))

        End If
        If KankyoSettei(7) = "" And KankyoSettei(8) = "" Then
            ' Without saved column widths each column gets half the list view, so a width of 600
            ' gives 300 and 300.
            ListViewW(0) = ListView1.Width / 2 : ListViewW(1) = ListView1.Width / 2
        Else
            ListViewW(0) = Val(KankyoSettei(7)) : ListViewW(1) = Val(KankyoSettei(8))
        End If
        ListView1.Columns.Add("   File Name", ListViewW(0), HorizontalAlignment.Left)
        ListView1.Columns.Add("   Date & Time", ListViewW(1), HorizontalAlignment.Left)

        ' Code 1 selects name order, or ascending for index 11; any other value selects the
        ' alternative, matching the 1 or 2 written at closing.
        If KankyoSettei(10) = 1 Then
            Radio名前.Checked = True
        Else
            Radio日付.Checked = True
        End If
        If KankyoSettei(11) = 1 Then
            Radio昇順.Checked = True
        Else
            Radio降順.Checked = True
        End If
        Check表示前後.Image = PictureBox2.Image
        Check表示前後.FlatStyle = FlatStyle.Popup
        ToolTip1.SetToolTip(Check表示前後, "後表示")
        Me.TopMost = False
        ' Code 2 means the image box is checked, the same code FormClosing stores.
        If KankyoSettei(15) = 2 Then
            Check画像.Checked = True
        Else
            Check画像.Checked = False
        End If

        ' Index 20 holds a zero-based entry number; 0 to 9 checks Radio1 to Radio10, and other
        ' values leave none of them checked.
        WORKdrive = Val(KankyoSettei(20))   '書庫ドライブ

        Dim TARGETfolda(9) As String
        Dim K As Integer
        If Dir(KihonFolder + "\フォルダ記録.dat") <> "" Then
            FileOpen(1, KihonFolder + "\フォルダ記録.dat", OpenMode.Input)
            K = 0
            ' At most ten lines are read; further lines are ignored, and missing ones leave their
            ' entries unset.
            Do While Not EOF(1)
                TARGETfolda(K) = LineInput(1)
                K = K + 1
                If K = 10 Then Exit Do
            Loop
            FileClose(1)
            For K = 0 To 9
                ' One leading and one trailing double quote are stripped from each line before it
                ' is split.
                If Microsoft.VisualBasic.Left(TARGETfolda(K), 1) = """" Then TARGETfolda(K) = Mid(TARGETfolda(K), 2)
                If Microsoft.VisualBasic.Right(TARGETfolda(K), 1) = """" Then TARGETfolda(K) = Microsoft.VisualBasic.Left(TARGETfolda(K), Len(TARGETfolda(K)) - 1)
                ' The text before the first ";" is the label and the rest is the path, so
                ' "A;C:\Work" gives "A" and "C:\Work". A line without ";" leaves the entry empty.
                If InStr(TARGETfolda(K), ";") > 0 Then
                    KojiFolda(K, 0) = Microsoft.VisualBasic.Left(TARGETfolda(K), InStr(TARGETfolda(K), ";") - 1)
                    KojiFolda(K, 1) = Mid(TARGETfolda(K), InStr(TARGETfolda(K), ";") + 1)
                End If
            Next
            Radio1.Text = KojiFolda(0, 0) : Radio2.Text = KojiFolda(1, 0) : Radio3.Text = KojiFolda(2, 0)
            Radio4.Text = KojiFolda(3, 0) : Radio5.Text = KojiFolda(4, 0) : Radio6.Text = KojiFolda(5, 0)
            Radio7.Text = KojiFolda(6, 0) : Radio8.Text = KojiFolda(7, 0) : Radio9.Text = KojiFolda(8, 0)
            Radio10.Text = KojiFolda(9, 0)
            If WORKdrive = 0 Then
                Radio1.Checked = True
            End If
            If WORKdrive = 1 Then
                Radio2.Checked = True
            End If
            If WORKdrive = 2 Then
                Radio3.Checked = True
            End If
            If WORKdrive = 3 Then
                Radio4.Checked = True
            End If
            If WORKdrive = 4 Then
                Radio5.Checked = True
            End If
            If WORKdrive = 5 Then
                Radio6.Checked = True
            End If
            If WORKdrive = 6 Then
                Radio7.Checked = True
            End If
            If WORKdrive = 7 Then
                Radio8.Checked = True
            End If
            If WORKdrive = 8 Then
                Radio9.Checked = True
            End If
            If WORKdrive = 9 Then
                Radio10.Checked = True
            End If
        Else
            ' With no folder record file, the drive box starts at the application's startup path.
            DriveListBox1.Drive = Application.StartupPath
            Textフォルダ名.Text = DriveListBox1.Drive
        End If

        ' SaisyoChk stays False while the controls above are set and becomes True only afterwards.
        SaisyoChk = True

        MojiA()
        MojiB()
        MojiC()
        PassWord = GetSetting(Reg1Moji, Reg2Moji, Reg3Moji, "")
        Pswhenkan()
        ' The registry value is compared with PassS, PassY and PassM joined; a mismatch shows a
        ' notice that this is a trial version with restrictions.
        If PassWord <> PassS + PassY + PassM Then MessageBox.Show("体験版です。" & vbCr & "各種制限があります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub SLMlinks_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim K As Integer
        K = 0
        ' While SyosikiChk is False, closing is cancelled and nothing is saved.
        If SyosikiChk = False Then e.Cancel = True : Exit Sub
        ' Geometry is saved only in the normal window state, so minimized or maximized bounds
        ' never replace the values kept from load.
        If Me.WindowState = FormWindowState.Normal Then
            KankyoSettei(0) = Me.Top : KankyoSettei(1) = Me.Left : KankyoSettei(2) = Me.Height
            KankyoSettei(3) = Me.Width : KankyoSettei(5) = ListView1.Left
            KankyoSettei(6) = ListView1.Width
            KankyoSettei(7) = ListView1.Columns(0).Width
            KankyoSettei(8) = ListView1.Columns(1).Width
        End If
        If Radio名前.Checked = True Then
            KankyoSettei(10) = 1
        Else
            KankyoSettei(10) = 2
        End If
        If Radio昇順.Checked = True Then
            KankyoSettei(11) = 1
        Else
            KankyoSettei(11) = 2
        End If
        If Check画像.Checked = True Then
            KankyoSettei(15) = 2
        Else
            KankyoSettei(15) = 1
        End If
        KankyoSettei(20) = WORKdrive
        ' The whole array, including slots this form never touches, is rewritten in the binary
        ' layout that load reads back.
        FileOpen(1, KihonFolder + "\ＳＬＭ環境設定.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, KankyoSettei)
        FileClose(1)

        ' Output mode replaces the file. Each entry is written as label;path, so an empty entry
        ' becomes ";", which load splits into an empty label and an empty path.
        FileOpen(1, KihonFolder + "\フォルダ記録.dat", OpenMode.Output)
        For K = 0 To 9
            PrintLine(1, KojiFolda(K, 0) + ";" + KojiFolda(K, 1))
        Next
        FileClose(1)
    End Sub

End Class
