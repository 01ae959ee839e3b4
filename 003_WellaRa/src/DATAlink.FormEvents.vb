' Restores, maintains and saves the window layout, sort choices and a 20-row name/path history for
' a form that browses folders in one or two panes. Load reads screen geometry, pane sizes, sort
' options and the optional second pane from KankyoSettei slots 120–145, then fills KOJIFOLDA and
' ComboBox1 from 仕事記録.dat. Resize keeps every control sized from the same figures, using FraWidth3
' and FraHeight4 as the fixed left-column width and bottom-pane height. FormClosing writes those
' figures back to KankyoSettei and, if the user confirms, rewrites 仕事記録.dat with the current entry
' first, so the next Load reads back what the last close wrote.
Imports System.Drawing.Size
Imports VB = Microsoft.VisualBasic

Partial Public Class DATAlink
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before the form is shown; the layout has to be applied here so that DATAformChk,
    ''' FraHeight4 and FraWidth3 are set before the first Resize uses them.
    ''' </summary>
    Private Sub DATAlink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ii, jj As Integer
        Dim temp_file As String
        Dim temp_array() As String
        Dim screen_pos As System.Drawing.Rectangle

        DATAlinkFormChk = True
        SaisyoChk = False
        MdoruSetteiChk = False
        DBidoChk = False
        ' Empty slots 120–123 mean no geometry has been saved yet, so a fixed 520 by 427 layout is
        ' used, centred horizontally at the top of the working area.
        If KankyoSettei(120) = "" And KankyoSettei(121) = "" And KankyoSettei(122) = "" And KankyoSettei(123) = "" Then
            screen_pos = System.Windows.Forms.SystemInformation.WorkingArea
            Me.Left = CInt((screen_pos.Width - Me.Width) / 2)
            Me.Top = screen_pos.Top
            Me.Height = 427
            Me.Width = 520
            DriveListBox1.Top = 8
            DriveListBox1.Width = 177
            DirListBox1.Top = 34
            DirListBox1.Width = 177
            DirListBox1.Height = 200
            Panel1.Top = 240
            ComboBox1.Left = 191
            ListView1.Left = 191
            ComboBox1.Width = 262
            ListView1.Width = 305
            ListView1.Height = 347
            FraWidth3 = 177
            FraHeight4 = 180
        Else
            ' Val turns the saved text back into numbers; text that is not a number gives 0.
            Me.Top = Val(KankyoSettei(120))
            Me.Left = Val(KankyoSettei(121))
            Me.Height = Val(KankyoSettei(122))
            Me.Width = Val(KankyoSettei(123))
            DriveListBox1.Width = Val(KankyoSettei(124))
            DirListBox1.Width = Val(KankyoSettei(124))
            ComboBox1.Left = Val(KankyoSettei(125))
            ListView1.Left = Val(KankyoSettei(125))
            ' The combo box is kept 43 pixels narrower than the list, the same gap Resize keeps
            ' (81 − 38).
            ComboBox1.Width = Val(KankyoSettei(126)) - 43
            ListView1.Width = Val(KankyoSettei(126))
            DriveListBox2.Width = Val(KankyoSettei(124))
            DirListBox2.Width = Val(KankyoSettei(124))
            ListView2.Left = Val(KankyoSettei(125))
            ListView2.Width = Val(KankyoSettei(126))
            FraWidth3 = Val(KankyoSettei(124))
        End If

        ' The group box is centred on the form width; Resize repeats this.
        GroupBox物件削除.Left = CInt((Me.Width - GroupBox物件削除.Width) / 2)
        GroupBox物件削除.Top = 35

        If KankyoSettei(140) = "" Then
            FraHeight4 = 180
        Else
            FraHeight4 = Val(KankyoSettei(140))
        End If

        If KankyoSettei(141) = "False" Or KankyoSettei(141) = "" Then
            DATAformChk = False
        ElseIf Tuika_chk Or (MODORUTOKI And DataLinkName = "") Then
            DATAformChk = False
        Else
            DATAformChk = True
        End If

        WORKdrive2 = KankyoSettei(145)

        If KankyoSettei(127) = "" And KankyoSettei(128) = "" Then
            ' With no saved column widths, the list width is split evenly; for a width of 305,
            ' CInt(152.5) rounds to even, giving 152 for each column.
            ListViewW(0) = CInt((ListView1.Width) / 2)
            ListViewW(1) = CInt((ListView1.Width) / 2)
        Else
            ListViewW(0) = Val(KankyoSettei(127))
            ListViewW(1) = Val(KankyoSettei(128))
        End If

        ListView1.Columns.Add("   File Name", ListViewW(0), HorizontalAlignment.Left)
        ListView1.Columns.Add("   Date & Time", ListViewW(1), HorizontalAlignment.Left)
        ListView2.Columns.Add("   File Name", ListViewW(0), HorizontalAlignment.Left)
        ListView2.Columns.Add("   Date & Time", ListViewW(1), HorizontalAlignment.Left)

        If DATAformChk = False Then
            Button表示追加.Image = PictureBox11.Image
            ToolTip1.SetToolTip(Me.Button表示追加, "DATA表示の追加")
        Else
            Button表示追加.Image = PictureBox12.Image
            ToolTip1.SetToolTip(Me.Button表示追加, "DATA表示の減少")
            DriveListBox2.Visible = True
            DirListBox2.Visible = True
            ListView2.Visible = True
            Panel2.Visible = True
            ' In two-pane mode ListView2 keeps FraHeight4 at the bottom and ListView1 takes the
            ' rest; for a height of 600 and FraHeight4 of 180, ListView1 is 327 high and
            ' ListView2.Top is 375.
            ListView1.Height = Me.Height - FraHeight4 - 93
            Panel1.Top = ListView1.Top + ListView1.Height - Panel1.Height
            DirListBox1.Height = Panel1.Top - DirListBox1.Top - 6
            ListView2.Height = FraHeight4
            ListView2.Top = Me.Height - FraHeight4 - 45
            Panel2.Top = ListView2.Top + ListView2.Height - Panel2.Height
            DriveListBox2.Top = ListView2.Top
            DirListBox2.Top = DriveListBox2.Top + 25
            DirListBox2.Height = Panel2.Top - DirListBox2.Top - 6
        End If

        If KankyoSettei(130) = "1" Then
            Radio名前.Checked = True
        Else
            Radio日付.Checked = True
        End If

        If KankyoSettei(131) = "1" Then
            Radio昇順.Checked = True
        Else
            Radio降順.Checked = True
        End If

        ' When slots 132 and 133 are empty, the second pane takes its sort field and order from
        ' the first pane's slots 130 and 131.
        If KankyoSettei(132) = "" Then
            If KankyoSettei(130) = "1" Then
                Radio名前2.Checked = True
            Else
                Radio日付2.Checked = True
            End If
        Else
            If KankyoSettei(132) = "1" Then
                Radio名前2.Checked = True
            Else
                Radio日付2.Checked = True
            End If
        End If

        If KankyoSettei(133) = "" Then
            If KankyoSettei(131) = "1" Then
                Radio昇順2.Checked = True
            Else
                Radio降順2.Checked = True
            End If
        Else
            If KankyoSettei(133) = "1" Then
                Radio昇順2.Checked = True
            Else
                Radio降順2.Checked = True
            End If
        End If

        Check表示前後.Image = PictureBox2.Image
        Check表示前後.FlatStyle = Windows.Forms.FlatStyle.Popup
        ToolTip1.SetToolTip(Check表示前後, "後表示")

        Me.TopMost = False

        ' Slot 135 holds 2 for checked and 1 for unchecked, matching what FormClosing stores.
        If KankyoSettei(135) = 2 Then
            Check画像.Checked = True
        Else
            Check画像.Checked = False
        End If

        ' In this mode almost every button is disabled and the second pane flag is forced off,
        ' leaving Button設定 usable; in every other case Button設定 is the one disabled.
        If Tuika_chk = True Or (MODORUTOKI = True And DataLinkName = "") Then
            Me.ButtonＤＡＴＡ.Enabled = False
            Me.Button検索.Enabled = False
            Me.Button終了.Enabled = False
            Me.ButtonＳＬＭ.Enabled = False
            Me.Button削除.Enabled = False
            Me.Buttonリフレッシュ.Enabled = False
            Me.Buttonリネーム.Enabled = False
            Me.Check表示前後.Enabled = False
            Me.Buttonフォーム.Enabled = False
            Me.Button選択.Enabled = False
            Me.Button表示追加.Enabled = False
            DATAformChk = False
            Me.Button物件編集.Enabled = False
            Me.ComboBox1.Enabled = False
        Else
            Me.Button設定.Enabled = False
        End If

        ' Both the 20-line read buffer and the 20-row KOJIFOLDA table are blanked before the
        ' history file is read.
        ReDim temp_array(19)

        For ii = 0 To 19
            For jj = 0 To 1
                KOJIFOLDA(ii, jj) = ""
            Next
            temp_array(ii) = ""
        Next

        ' Dir returns an empty string when the file is missing, and every later use of the history
        ' is skipped on that value.
        temp_file = Dir(KihonFolder + "\仕事記録.dat", FileAttribute.Normal)
        If temp_file <> "" Then
            jj = 0
            FileOpen(1, KihonFolder + "\仕事記録.dat", OpenMode.Input)
            Do Until EOF(1)
                temp_array(jj) = LineInput(1)
                ' Surrounding quotes are removed; the second test keeps only the text before the
                ' first quote that remains, so "A;C:\x" becomes A;C:\x.
                If Strings.Left(temp_array(jj), 1) = Chr(34) Then
                    temp_array(jj) = Mid(temp_array(jj), InStr(temp_array(jj), Chr(34)) + 1)
                End If
                If Strings.Right(temp_array(jj), 1) = Chr(34) Then
                    temp_array(jj) = Strings.Left(temp_array(jj), InStr(temp_array(jj), Chr(34)) - 1)
                End If
                jj = jj + 1
            Loop
            FileClose(1)
        End If

        ' True whenever MODORUTOKI is true; row 0 then holds the current KOJIMEI, and the file
        ' rows shift down one place, so only the first 19 are used.
        If MODORUTOKI Or (MODORUTOKI And DataLinkName = "") Then
            KOJIFOLDA(0, 0) = KOJIMEI

            If DataLinkName = "" Then
                KOJIFOLDA(0, 1) = DirListBox1.Path
            Else
                KOJIFOLDA(0, 1) = DataLinkName
            End If

            ComboBox1.Items.Add(KOJIFOLDA(0, 0))

            If temp_file <> "" Then
                For jj = 0 To 18
                    ' FormClosing writes an empty row as a lone ";", so the first such line ends
                    ' the history.
                    If temp_array(jj) = ";" Then
                        Exit For
                    End If
                    ' Each row is split at its first ";", with the name before it and the path
                    ' after it.
                    KOJIFOLDA(jj + 1, 0) = Strings.Left(temp_array(jj), InStr(temp_array(jj), ";") - 1)
                    KOJIFOLDA(jj + 1, 1) = Mid(temp_array(jj), InStr(temp_array(jj), ";") + 1)

                    ComboBox1.Items.Add(KOJIFOLDA(jj + 1, 0))
                Next jj
            End If
            ComboBox1.Text = KOJIFOLDA(0, 0)

            'デフォルトのドライブとする
            If DATAformChk = True Then
                If WORKdrive2 = "" Then
                    DIRsaisyoChk = True
                    ' The drive is taken from the first two characters and the folder list gets the
                    ' whole path. DIRsaisyoChk is True only around the drive change.
                    DriveListBox2.Drive = Strings.Left(KOJIFOLDA(0, 1), 2)
                    DIRsaisyoChk = False
                    DirListBox2.Path = KOJIFOLDA(0, 1)
                Else
                    DIRsaisyoChk = True
                    DriveListBox2.Drive = Strings.Left(WORKdrive2, 2)
                    DIRsaisyoChk = False
                    DirListBox2.Path = WORKdrive2
                End If
            End If
        Else
            ' On a normal open the file rows fill slots 0–19 directly, and the first entry becomes
            ' the combo box text.
            Me.Button設定.Enabled = False
            If temp_file <> "" Then
                For jj = 0 To 19
                    If temp_array(jj) = ";" Then
                        Exit For
                    End If
                    KOJIFOLDA(jj, 0) = Strings.Left(temp_array(jj), InStr(temp_array(jj), ";") - 1)
                    KOJIFOLDA(jj, 1) = Mid(temp_array(jj), InStr(temp_array(jj), ";") + 1)
                    ComboBox1.Items.Add(KOJIFOLDA(jj, 0))
                Next jj
                ComboBox1.Text = KOJIFOLDA(0, 0)

                'デフォルトのドライブとする
                If DATAformChk = True Then
                    If WORKdrive2 = "" Then
                        DIRsaisyoChk = True
                        DriveListBox2.Drive = Strings.Left(KOJIFOLDA(0, 1), 2)
                        DIRsaisyoChk = False
                        DirListBox2.Path = KOJIFOLDA(0, 1)
                    Else
                        DIRsaisyoChk = True
                        DriveListBox2.Drive = Strings.Left(WORKdrive2, 2)
                        DIRsaisyoChk = False
                        DirListBox2.Path = WORKdrive2
                    End If
                End If
            End If
        End If

        ' SaisyoChk turns True only after every control has been filled; defolt_drive records the
        ' folder that DirListBox1 shows at that point.
        SaisyoChk = True
        defolt_drive = DirListBox1.Path

        If HAYAIMONOGATI = False Then Me.Button設定.Enabled = False

    End Sub

    '終了するときの処理
    Private Sub DATAlink_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ii, jj, kk As Integer
        Dim kojifolda_kari(19, 1) As String
        Dim screen_pos As System.Drawing.Rectangle

        ' The form cannot close while the delete group box is showing.
        If GroupBox物件削除.Visible = True Then
            e.Cancel = True
            Exit Sub
        End If

        ' Cleared before the confirmation below, and set back to True if the close is then
        ' cancelled.
        DATAlinkFormChk = False

        ' The picture setting is stored on every close path, before any branch is taken.
        If Check画像.Checked = True Then
            KankyoSettei(135) = 2
        Else
            KankyoSettei(135) = 1
        End If

        ' Only the final Else branch saves layout and history; the branches above only hand
        ' control back to DBnomoto.
        If Tuika_chk Or (MODORUTOKI And DATAUMU_chk) Then
            DBnomoto.Enabled = True
            DBnomoto.ShowInTaskbar = True
            DBnomoto.Activate()
            DATAUMU_chk = False
        ElseIf MODORUTOKI And MdoruSetteiChk = True Then
            DBnomoto.Show()
        ElseIf MODORUTOKI And MdoruSetteiChk = True Then
        ElseIf DBidoChk Then
        Else
            ' Geometry is stored only in the Normal window state, so a maximized or minimized size
            ' is never saved as the restore size.
            If Me.WindowState = FormWindowState.Normal Then
                KankyoSettei(120) = Me.Top
                KankyoSettei(121) = Me.Left
                KankyoSettei(122) = Me.Height
                KankyoSettei(123) = Me.Width
                KankyoSettei(124) = DriveListBox1.Width
                KankyoSettei(125) = ListView1.Left
                KankyoSettei(126) = ListView1.Width
                KankyoSettei(127) = ListView1.Columns(0).Width
                KankyoSettei(128) = ListView1.Columns(1).Width
            End If

            If Radio名前.Checked = True Then
                KankyoSettei(130) = 1
            Else
                KankyoSettei(130) = 2
            End If

            If Radio昇順.Checked = True Then
                KankyoSettei(131) = 1
            Else
                KankyoSettei(131) = 2
            End If

            If Radio名前2.Checked = True Then
                KankyoSettei(132) = 1
            Else
                KankyoSettei(132) = 2
            End If

            If Radio昇順2.Checked = True Then
                KankyoSettei(133) = 1
            Else
                KankyoSettei(133) = 2
            End If

            KankyoSettei(140) = ListView2.Height
            KankyoSettei(141) = DATAformChk
            KankyoSettei(145) = DirListBox2.Path
            ' The default button is Cancel, so pressing Enter keeps the form open.
            Select Case MessageBox.Show("今の設定を保持します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
                Case DialogResult.Yes
                    screen_pos = System.Windows.Forms.SystemInformation.WorkingArea
                    M_Menu.Top = CInt((screen_pos.Height - M_Menu.Height) / 2)
                    M_Menu.ShowInTaskbar = True
                    M_Menu.Enabled = True
                    M_Menu.Activate()

                    For ii = 0 To 19
                        For jj = 0 To 1
                            kojifolda_kari(ii, jj) = ""
                        Next
                    Next

                    ' Entries whose name differs from ComboBox1.Text are packed into
                    ' kojifolda_kari; the current name then goes first and the rest follow. For
                    ' example, with rows A, B, C and B selected, the result is B, A, C, and
                    ' anything past row 19 is dropped.
                    kk = 0
                    For ii = 0 To 19
                        If ComboBox1.Text <> KOJIFOLDA(ii, 0) Then
                            For jj = 0 To 1
                                kojifolda_kari(kk, jj) = KOJIFOLDA(ii, jj)
                            Next
                            kk = kk + 1
                        End If
                    Next
                    KOJIFOLDA(0, 0) = ComboBox1.Text
                    KOJIFOLDA(0, 1) = DRIVE_PATH
                    For ii = 1 To 19
                        For jj = 0 To 1
                            KOJIFOLDA(ii, jj) = kojifolda_kari(ii - 1, jj)
                        Next
                    Next

                    ' All 20 rows are always written as name;path, and empty rows come out as ";",
                    ' which Load treats as the end.
                    FileOpen(1, KihonFolder + "\仕事記録.dat", OpenMode.Output)

                    For jj = 0 To 19
                        PrintLine(1, KOJIFOLDA(jj, 0) + ";" + KOJIFOLDA(jj, 1))
                    Next jj
                    FileClose(1)

                Case DialogResult.No
                    ' No skips the history write and the MODORUTOKI reset, but the KankyoSettei
                    ' slots above have already been changed in memory.
                    screen_pos = System.Windows.Forms.SystemInformation.WorkingArea
                    M_Menu.Top = CInt((screen_pos.Height - M_Menu.Height) / 2)
                    M_Menu.ShowInTaskbar = True
                    M_Menu.Enabled = True
                    M_Menu.Activate()
                    Exit Sub

                Case Else
                    ' Cancel keeps the form open and sets back the open flag that was cleared
                    ' earlier.
                    e.Cancel = True
                    DATAlinkFormChk = True
                    Exit Sub
            End Select
        End If

        ' Reached on the branches that return control to DBnomoto and after Yes.
        MODORUTOKI = False

    End Sub

    '可変式の場合はサイズ変更したときの処理
    Private Sub DATAlink_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize enforces a minimum height of 427 with one pane and 520 with two; below the
        ' minimum, controls snap to fixed positions.
        If DATAformChk = False Then
            If Me.Height < 427 Then
                Me.Height = 427
                DirListBox1.Height = 200
                ListView1.Height = 347
                Panel1.Top = 240
            Else
                ' For a height of 500, Panel1.Top is 313 and ListView1 is 420 high.
                Panel1.Top = Me.Height - 187
                DirListBox1.Height = Me.Height - Panel1.Height - DriveListBox1.Height - 66
                ListView1.Height = Me.Height - 80
            End If
        Else
            If Me.Height < 520 Then
                Me.Height = 520
                DirListBox1.Height = 100
                ListView1.Height = 247
                Panel1.Top = 140
                DriveListBox2.Top = 295
                DirListBox2.Top = 320
                DirListBox2.Height = 89
                ListView2.Top = 295
                ListView2.Height = 180
                Panel2.Top = 415
                ' At the two-pane minimum the bottom pane height is reset to 180, and later
                ' resizes keep that value.
                FraHeight4 = ListView2.Height
            Else
                ' Above the minimum, only ListView1 and DirListBox1 grow; the bottom pane keeps
                ' FraHeight4 and moves down with the form edge.
                ListView1.Height = Me.Height - FraHeight4 - 93
                Panel1.Top = ListView1.Top + ListView1.Height - Panel1.Height
                DirListBox1.Height = Panel1.Top - DirListBox1.Top - 6
                ListView2.Top = Me.Height - FraHeight4 - 45
                ListView2.Height = FraHeight4
                DriveListBox2.Top = ListView2.Top
                Panel2.Top = ListView2.Top + ListView2.Height - Panel2.Height
                DirListBox2.Top = DriveListBox2.Top + 25
                DirListBox2.Height = Panel2.Top - DirListBox2.Top - 6
            End If
        End If

        If Me.Width < 520 Then
            Me.Width = 520
            DriveListBox1.Width = 177
            DirListBox1.Width = 177
            ComboBox1.Left = 191
            ListView1.Left = 191
            ComboBox1.Width = 262
            ListView1.Width = 305
            DriveListBox2.Width = 177
            DirListBox2.Width = 177
            ListView2.Top = DriveListBox2.Top
            ListView2.Left = 191
            ListView2.Width = 305
        Else
            ' Widths follow the form, with the left column fixed at FraWidth3; for a width of 700
            ' and a FraWidth3 of 177, the lists are 485 wide and the combo box is 442.
            ComboBox1.Width = Me.Width - FraWidth3 - 81
            ListView1.Width = Me.Width - FraWidth3 - 38
            ListView2.Width = Me.Width - FraWidth3 - 38
        End If

        GroupBox物件削除.Left = CInt((Me.Width - GroupBox物件削除.Width) / 2)

    End Sub

    ''' <summary>
    ''' Both file lists are refreshed each time the form regains focus.
    ''' </summary>
    Private Sub DATAlink_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FileListBox1.Refresh()
        FileListBox2.Refresh()

    End Sub
End Class
