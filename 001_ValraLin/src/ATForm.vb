' Sets up the main form, loads the saved environment settings and writes them back on exit. On
' Load, the form creates the data folder under My Documents and fills twelve font-size combo
' boxes. It then reads a line-based settings file into a 31-slot array, or falls back to DefKankyo
' when the file is absent or cannot be opened, and lists the installed printers. It also checks
' the stored registration string, loads the font list and consumes a one-time work file. On
' closing, after a Yes confirmation, the same slots are rebuilt from the shared module state and
' written back in the same line order, so the read and write layouts must stay in step.
Imports System.Drawing.Printing

Partial Public Class ATForm
    Inherits System.Windows.Forms.Form

    Private Sub ATForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Every runtime error in this handler falls through to the next statement, so failures
        ' show up only through the Err.Number checks further down.
        On Error Resume Next
        ' The current drive and folder are moved to the executable's folder, so any relative file
        ' name resolves there rather than in the launcher's directory.
        ChDrive(Application.StartupPath)
        ChDir(Application.StartupPath)
        ''タイトルの後ろにバージョンを設定する。
        Version = "Ver 1.09a"
        ' The version string is appended to the designer caption, keeping whatever title text is
        ' already set.
        Me.Text &= "   " & Version
        ''改造。データファイルはマイドキュメントに作成する 
        ''  マイドキュメントにＡＴフォルダを作成する
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ZootDB3"
        If System.IO.Directory.Exists(KihonFolder) = True Then
        Else
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If
        ''
        Me.Width = 600 : Me.Height = 439
        Dim rect As Rectangle = Windows.Forms.SystemInformation.WorkingArea
        ' The form is centred horizontally in the working area, for example a 1920-pixel-wide area
        ' gives (1920 - 600) / 2 = 660.
        Me.Left = (rect.Width - Me.Width) / 2
        Me.Top = rect.Top + 30
        ''タブＣ初期設定
        TabControl1.Left = (Me.Width - TabControl1.Width) / 2
        TabControl1.Top = 27
        ' The manager is kept in Module1, so other code that goes through Module1 works on the
        ' same instance bound to TabControl1.
        Module1._tabPageManager = New TabPageManager(TabControl1)
        Module1._tabPageManager.ChangeTabPageVisible(2, False)
        Panel1.Left = (TabControl1.Width - Panel1.Width) / 2
        Panel1.Top = (TabControl1.Height - Panel1.Height) / 2
        ''画面の1ピクセルあたりのmm（プレビューの位置・大きさの換算）
        Dim DpiG As Graphics = Me.CreateGraphics()
        ' Millimetres per screen pixel, used to convert preview positions and sizes. At 96 DPI
        ' this gives 25.4 / 96 ≈ 0.2646 mm per pixel.
        MMPI = 25.4 / DpiG.DpiX
        DpiG.Dispose()

        ''初期値
        InsatuNO = 0
        InsatuCount = 0
        Label19.Text = "1234567890" & vbCrLf & "日本語フォントの種類"
        敬称Combo.Items.Add("様") : 敬称Combo.Items.Add("殿") : 敬称Combo.Items.Add("御中") : 敬称Combo.Items.Add("行") : 敬称Combo.Items.Add("") : 敬称Combo.Text = "様"
        在中Combo.Items.Add("請求書在中") : 在中Combo.Items.Add("領収書在中") : 在中Combo.Items.Add("") : 在中Combo.Text = ""
        ' Each of the twelve size combos gets the same sixteen point sizes from 8 to 72, with its
        ' text left empty.
        ComboBox1.Text = ""
        ComboBox1.Items.Add("8")
        ComboBox1.Items.Add("9")
        ComboBox1.Items.Add("10")
        ComboBox1.Items.Add("11")
        ComboBox1.Items.Add("12")
        ComboBox1.Items.Add("14")
        ComboBox1.Items.Add("16")
        ComboBox1.Items.Add("18")
        ComboBox1.Items.Add("20")
        ComboBox1.Items.Add("22")
        ComboBox1.Items.Add("24")
        ComboBox1.Items.Add("26")
        ComboBox1.Items.Add("28")
        ComboBox1.Items.Add("36")
        ComboBox1.Items.Add("48")
        ComboBox1.Items.Add("72")
        '
        ComboBox2.Text = ""
        ComboBox2.Items.Add("8")
        ComboBox2.Items.Add("9")
        ComboBox2.Items.Add("10")
        ComboBox2.Items.Add("11")
        ComboBox2.Items.Add("12")
        ComboBox2.Items.Add("14")
        ComboBox2.Items.Add("16")
        ComboBox2.Items.Add("18")
        ComboBox2.Items.Add("20")
        ComboBox2.Items.Add("22")
        ComboBox2.Items.Add("24")
        ComboBox2.Items.Add("26")
        ComboBox2.Items.Add("28")
        ComboBox2.Items.Add("36")
        ComboBox2.Items.Add("48")
        ComboBox2.Items.Add("72")
        '
        ComboBox3.Text = ""
        ComboBox3.Items.Add("8")
        ComboBox3.Items.Add("9")
        ComboBox3.Items.Add("10")
        ComboBox3.Items.Add("11")
        ComboBox3.Items.Add("12")
        ComboBox3.Items.Add("14")
        ComboBox3.Items.Add("16")
        ComboBox3.Items.Add("18")
        ComboBox3.Items.Add("20")
        ComboBox3.Items.Add("22")
        ComboBox3.Items.Add("24")
        ComboBox3.Items.Add("26")
        ComboBox3.Items.Add("28")
        ComboBox3.Items.Add("36")
        ComboBox3.Items.Add("48")
        ComboBox3.Items.Add("72")
        '
        ComboBox4.Text = ""
        ComboBox4.Items.Add("8")
        ComboBox4.Items.Add("9")
        ComboBox4.Items.Add("10")
        ComboBox4.Items.Add("11")
        ComboBox4.Items.Add("12")
        ComboBox4.Items.Add("14")
        ComboBox4.Items.Add("16")
        ComboBox4.Items.Add("18")
        ComboBox4.Items.Add("20")
        ComboBox4.Items.Add("22")
        ComboBox4.Items.Add("24")
        ComboBox4.Items.Add("26")
        ComboBox4.Items.Add("28")
        ComboBox4.Items.Add("36")
        ComboBox4.Items.Add("48")
        ComboBox4.Items.Add("72")
        '
        ComboBox5.Text = ""
        ComboBox5.Items.Add("8")
        ComboBox5.Items.Add("9")
        ComboBox5.Items.Add("10")
        ComboBox5.Items.Add("11")
        ComboBox5.Items.Add("12")
        ComboBox5.Items.Add("14")
        ComboBox5.Items.Add("16")
        ComboBox5.Items.Add("18")
        ComboBox5.Items.Add("20")
        ComboBox5.Items.Add("22")
        ComboBox5.Items.Add("24")
        ComboBox5.Items.Add("26")
        ComboBox5.Items.Add("28")
        ComboBox5.Items.Add("36")
        ComboBox5.Items.Add("48")
        ComboBox5.Items.Add("72")
        '
        ComboBox6.Text = ""
        ComboBox6.Items.Add("8")
        ComboBox6.Items.Add("9")
        ComboBox6.Items.Add("10")
        ComboBox6.Items.Add("11")
        ComboBox6.Items.Add("12")
        ComboBox6.Items.Add("14")
        ComboBox6.Items.Add("16")
        ComboBox6.Items.Add("18")
        ComboBox6.Items.Add("20")
        ComboBox6.Items.Add("22")
        ComboBox6.Items.Add("24")
        ComboBox6.Items.Add("26")
        ComboBox6.Items.Add("28")
        ComboBox6.Items.Add("36")
        ComboBox6.Items.Add("48")
        ComboBox6.Items.Add("72")
        '
        ComboBox7.Text = ""
        ComboBox7.Items.Add("8")
        ComboBox7.Items.Add("9")
        ComboBox7.Items.Add("10")
        ComboBox7.Items.Add("11")
        ComboBox7.Items.Add("12")
        ComboBox7.Items.Add("14")
        ComboBox7.Items.Add("16")
        ComboBox7.Items.Add("18")
        ComboBox7.Items.Add("20")
        ComboBox7.Items.Add("22")
        ComboBox7.Items.Add("24")
        ComboBox7.Items.Add("26")
        ComboBox7.Items.Add("28")
        ComboBox7.Items.Add("36")
        ComboBox7.Items.Add("48")
        ComboBox7.Items.Add("72")
        '
        ComboBox8.Text = ""
        ComboBox8.Items.Add("8")
        ComboBox8.Items.Add("9")
        ComboBox8.Items.Add("10")
        ComboBox8.Items.Add("11")
        ComboBox8.Items.Add("12")
        ComboBox8.Items.Add("14")
        ComboBox8.Items.Add("16")
        ComboBox8.Items.Add("18")
        ComboBox8.Items.Add("20")
        ComboBox8.Items.Add("22")
        ComboBox8.Items.Add("24")
        ComboBox8.Items.Add("26")
        ComboBox8.Items.Add("28")
        ComboBox8.Items.Add("36")
        ComboBox8.Items.Add("48")
        ComboBox8.Items.Add("72")
        '
        ComboBox9.Text = ""
        ComboBox9.Items.Add("8")
        ComboBox9.Items.Add("9")
        ComboBox9.Items.Add("10")
        ComboBox9.Items.Add("11")
        ComboBox9.Items.Add("12")
        ComboBox9.Items.Add("14")
        ComboBox9.Items.Add("16")
        ComboBox9.Items.Add("18")
        ComboBox9.Items.Add("20")
        ComboBox9.Items.Add("22")
        ComboBox9.Items.Add("24")
        ComboBox9.Items.Add("26")
        ComboBox9.Items.Add("28")
        ComboBox9.Items.Add("36")
        ComboBox9.Items.Add("48")
        ComboBox9.Items.Add("72")
        '
        ComboBox10.Text = ""
        ComboBox10.Items.Add("8")
        ComboBox10.Items.Add("9")
        ComboBox10.Items.Add("10")
        ComboBox10.Items.Add("11")
        ComboBox10.Items.Add("12")
        ComboBox10.Items.Add("14")
        ComboBox10.Items.Add("16")
        ComboBox10.Items.Add("18")
        ComboBox10.Items.Add("20")
        ComboBox10.Items.Add("22")
        ComboBox10.Items.Add("24")
        ComboBox10.Items.Add("26")
        ComboBox10.Items.Add("28")
        ComboBox10.Items.Add("36")
        ComboBox10.Items.Add("48")
        ComboBox10.Items.Add("72")
        '
        ComboBox11.Text = ""
        ComboBox11.Items.Add("8")
        ComboBox11.Items.Add("9")
        ComboBox11.Items.Add("10")
        ComboBox11.Items.Add("11")
        ComboBox11.Items.Add("12")
        ComboBox11.Items.Add("14")
        ComboBox11.Items.Add("16")
        ComboBox11.Items.Add("18")
        ComboBox11.Items.Add("20")
        ComboBox11.Items.Add("22")
        ComboBox11.Items.Add("24")
        ComboBox11.Items.Add("26")
        ComboBox11.Items.Add("28")
        ComboBox11.Items.Add("36")
        ComboBox11.Items.Add("48")
        ComboBox11.Items.Add("72")
        '
        ComboBox12.Text = ""
        ComboBox12.Items.Add("8")
        ComboBox12.Items.Add("9")
        ComboBox12.Items.Add("10")
        ComboBox12.Items.Add("11")
        ComboBox12.Items.Add("12")
        ComboBox12.Items.Add("14")
        ComboBox12.Items.Add("16")
        ComboBox12.Items.Add("18")
        ComboBox12.Items.Add("20")
        ComboBox12.Items.Add("22")
        ComboBox12.Items.Add("24")
        ComboBox12.Items.Add("26")
        ComboBox12.Items.Add("28")
        ComboBox12.Items.Add("36")
        ComboBox12.Items.Add("48")
        ComboBox12.Items.Add("72")
        LeL = 10 : ToL = 0
        LabelIchi = 1 : LabelInsatuNO = 1
        RadioButton1.Checked = True
        ' The selected radio button is marked with a light cyan background.
        RadioButton1.BackColor = Color.FromArgb(192, 255, 255)
        InsatuCount = 0 : InsatuNO = 0

        TuikaDataChk = False
        '
        Label49.Left = 180 : Label49.Top = 5 : Label49.Text = ""
        ラベル割付Picture.Left = 0 : ラベル割付Picture.Top = 0
        ラベル割付Picture.Controls.Add(Label30)
        ラベル割付Picture.Controls.Add(Label31)
        ラベル割付Picture.Controls.Add(Label32)
        ラベル割付Picture.Controls.Add(Label33)
        ラベル割付Picture.Controls.Add(Label34)
        ラベル割付Picture.Controls.Add(Label35)
        ラベル割付Picture.Controls.Add(Label36)
        ラベル割付Picture.Controls.Add(Label49)
        '
        Picture長形４.Left = 0 : Picture長形４.Top = 0

        ' The array has 31 slots, indices 0 to 30, which matches the 31 lines written back in
        ' FormClosing. Each slot holds one line of the settings file.
        Dim Data(30) As String
        Dim N As Integer
        Dim ss As String

        ' Dir returns an empty string when the file does not exist, so that case drops through to
        ' DEFSET.
        If Dir(KihonFolder & "\ＡＴ環境設定.DAT") = "" Then
        Else   'ディレクトリがある時
            N = 0
            Err.Clear()
            FileOpen(1, KihonFolder & "\ＡＴ環境設定.DAT", OpenMode.Input)
            ' Because of On Error Resume Next, a failed open only sets Err.Number. This check
            ' routes that case to the defaults instead of parsing.
            If Err.Number <> 0 Then GoTo DEFSET
            Do While Not EOF(1)
                Data(N) = LineInput(1)
                N = N + 1
            Loop
            ' FileClose takes a list of file numbers, so a one-element array holding 1 closes the
            ' file opened as number 1.
            Dim HH(0) As Integer
            HH(0) = 1
            FileClose(HH)
            ' Jumping over DEFSET means DefKankyo is not called once the file has been read.
            GoTo SYOKI
        End If

        ' DefKankyo runs only when the settings file is absent or cannot be opened. The GoTo skips
        ' it when the file was read.
DEFSET:
        Call DefKankyo()    ' AT環境設定ファイルがない時のみ実行
        ' Skipping the parsing block still reaches L1, so DefKankyo2 runs on both the default and
        ' the loaded path.
        GoTo L1
SYOKI:
        ''標準荷札8種を全てカーソルバーの該当場所へ設定する。
        For N = 0 To 5
            SyuturyokuSettei(N, 0) = Microsoft.VisualBasic.Strings.Left(Data(N), InStr(Data(N), "◆") - 1)
            Data(N) = Microsoft.VisualBasic.Strings.Mid(Data(N), InStr(Data(N), "◆") + 1)
            SyuturyokuSettei(N, 1) = Microsoft.VisualBasic.Strings.Left(Data(N), InStr(Data(N), "◆") - 1)
            Data(N) = Microsoft.VisualBasic.Strings.Mid(Data(N), InStr(Data(N), "◆") + 1)
            SyuturyokuSettei(N, 2) = Microsoft.VisualBasic.Strings.Left(Data(N), InStr(Data(N), "◆") - 1)
            SyuturyokuSettei(N, 3) = Microsoft.VisualBasic.Strings.Mid(Data(N), InStr(Data(N), "◆") + 1)
        Next
        TopPrnHosei = Val(Microsoft.VisualBasic.Strings.Left(Data(6), InStr(Data(6), "◆") - 1))
        LeftPrnHosei = Val(Microsoft.VisualBasic.Strings.Mid(Data(6), InStr(Data(6), "◆") + 1))

        For N = 0 To 5
            HSyuturyokuSettei(N, 0) = Microsoft.VisualBasic.Strings.Left(Data(N + 7), InStr(Data(N + 7), "◆") - 1)
            Data(N + 7) = Microsoft.VisualBasic.Strings.Mid(Data(N + 7), InStr(Data(N + 7), "◆") + 1)
            HSyuturyokuSettei(N, 1) = Microsoft.VisualBasic.Strings.Left(Data(N + 7), InStr(Data(N + 7), "◆") - 1)
            Data(N + 7) = Microsoft.VisualBasic.Strings.Mid(Data(N + 7), InStr(Data(N + 7), "◆") + 1)
            HSyuturyokuSettei(N, 2) = Microsoft.VisualBasic.Strings.Left(Data(N + 7), InStr(Data(N + 7), "◆") - 1)
            HSyuturyokuSettei(N, 3) = Microsoft.VisualBasic.Strings.Mid(Data(N + 7), InStr(Data(N + 7), "◆") + 1)
        Next

        HTopPrnHosei = Val(Microsoft.VisualBasic.Strings.Left(Data(13), InStr(Data(13), "◆") - 1))
        HLeftPrnHosei = Val(Microsoft.VisualBasic.Strings.Mid(Data(13), InStr(Data(13), "◆") + 1))

        LabelNagasa(0) = Val(Microsoft.VisualBasic.Strings.Left(Data(21), InStr(Data(21), "◆") - 1))
        Data(21) = Microsoft.VisualBasic.Strings.Mid(Data(21), InStr(Data(21), "◆") + 1)
        LabelNagasa(1) = Val(Microsoft.VisualBasic.Strings.Left(Data(21), InStr(Data(21), "◆") - 1))
        Data(21) = Microsoft.VisualBasic.Strings.Mid(Data(21), InStr(Data(21), "◆") + 1)
        LabelNagasa(2) = Val(Microsoft.VisualBasic.Strings.Left(Data(21), InStr(Data(21), "◆") - 1))
        Data(21) = Microsoft.VisualBasic.Strings.Mid(Data(21), InStr(Data(21), "◆") + 1)
        LabelNagasa(3) = Val(Microsoft.VisualBasic.Strings.Left(Data(21), InStr(Data(21), "◆") - 1))
        Data(21) = Microsoft.VisualBasic.Strings.Mid(Data(21), InStr(Data(21), "◆") + 1)
        LabelNagasa(4) = Val(Data(21))
        DATADRIVE = Data(22)
        DATADRIVEIN = Data(23)
        If Data(24) <> "" Then
            Me.Left = Val(Microsoft.VisualBasic.Strings.Left(Data(24), InStr(Data(24), "◆") - 1))
            Me.Top = Val(Microsoft.VisualBasic.Strings.Mid(Data(24), InStr(Data(24), "◆") + 1))
        End If
L1:
        Call DefKankyo2()
        '
        Label36.Visible = False
        ' Label36 is shown only when all five lengths exactly match this one combination. Any
        ' other set of values keeps it hidden.
        If LabelNagasa(0) = 20.5 And LabelNagasa(1) = 20 And LabelNagasa(2) = 83.8 And LabelNagasa(3) = 42.3 And LabelNagasa(4) = 3.8 Then Label36.Visible = True
        'プリンターの設定
        FontList.Items.Clear()
        ListBox2.Items.Clear()
        ' ListBox2 is used only as a temporary list of printer names. It feeds the printer combo
        ' and is cleared again once the saved choice is applied.
        For Each ss In PrinterSettings.InstalledPrinters
            ListBox2.Items.Add(ss)
        Next ss
        'デフォルトプリンター確認Start
        Dim Default_Printer_Obj As Object
        If ListBox2.Items.Count > 0 Then
            For N = 0 To ListBox2.Items.Count - 1
                ' Each installed printer name is copied into the printer-selection combo, so the
                ' saved name can match one of its entries.
                Default_Printer_Obj = ListBox2.Items(N).ToString()
                プリンター選択Combo.Items.Add(Default_Printer_Obj)
            Next
        End If
        '
        'P&Dで選択するとAT環境設定の内容を書き換えないようにする為
        PrnSentaku = True
        プリンター選択Combo.Text = Microsoft.VisualBasic.Strings.Left(Data(20), InStr(Data(20), "◆") - 1)
        給紙選択Combo.Text = Microsoft.VisualBasic.Strings.Mid(Data(20), InStr(Data(20), "◆") + 1)
        ' The flag is reset so that later changes made by the user to the combos are handled
        ' normally.
        PrnSentaku = False
        ListBox2.Items.Clear()
        '*
        MojiA()
        MojiB()
        MojiC()
        '
        PassWord = GetSetting(Reg1Moji, Reg2Moji, Reg3Moji, "")
        Pswhenkan()
        ' The stored value must equal the concatenation of PassS, PassY and PassM, compared after
        ' Pswhenkan runs. On any mismatch the trial message appears and Button4 is disabled.
        If PassWord = PassS & PassY & PassM Then
        Else '体験版
            MessageBox.Show("体験版です。" & vbCr & "各種制限があります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Button4.Enabled = False
        End If
        'Font読込
        If Dir(KihonFolder & "\FONTDATA.DAT") = "" Then
            ' Without FONTDATA.DAT the font list stays empty (it was cleared above), and the user
            ' is told to build it first.
            MessageBox.Show("まず最初に Font DATA を作成します。" & vbCr & vbCr & _
            "「Font読込」ボタンを押してください。", _
           "Font DATA", MessageBoxButtons.OK, _
           MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Else
            Err.Clear()
            FileOpen(1, KihonFolder & "\FONTDATA.DAT", OpenMode.Input)
            ' One font name is read per line. The loop stops at end of file or at the first error,
            ' whichever comes first.
            Do While Err.Number = 0 AndAlso Not EOF(1)
                FontList.Items.Add(LineInput(1))
            Loop
            Dim H(0) As Integer : H(0) = 1
            FileClose(H)
        End If

        ' The work file in TempPath supplies exactly three lines, in the order TextBox1, TextBox2,
        ' TextBox5. It is deleted right after reading, so its contents are applied only once.
        If Dir(TempPath & "ValraLinWork.DAT") <> "" Then
            FileOpen(1, TempPath & "ValraLinWork.DAT", OpenMode.Input)
            TextBox1.Text = LineInput(1)
            TextBox2.Text = LineInput(1)
            TextBox5.Text = LineInput(1)
            Dim H(0) As Integer : H(0) = 1
            FileClose(H)
            Kill(TempPath & "ValraLinWork.DAT")
        End If

    End Sub


    ''' <summary>
    ''' Closing always asks first, with No as the default button. Yes saves the settings file, and
    ''' No cancels the close so the form stays open.
    ''' </summary>
    Private Sub ATForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Sentaku As DialogResult
        Sentaku = MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
         MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ''AT環境設定ファイルへ書き込みをする
        If Sentaku = Windows.Forms.DialogResult.Yes Then
            Dim Data(30) As String
            Dim N As Integer
            For N = 0 To 5
                Data(N) = SyuturyokuSettei(N, 0) & "◆" & SyuturyokuSettei(N, 1) & "◆" & SyuturyokuSettei(N, 2) & "◆" & SyuturyokuSettei(N, 3)
            Next
            Data(6) = TopPrnHosei & "◆" & LeftPrnHosei

            '**** 荷札登録画面　キャラクターピッチ
            For N = 0 To 5
                Data(N + 7) = HSyuturyokuSettei(N, 0) & "◆" & HSyuturyokuSettei(N, 1) & "◆" & HSyuturyokuSettei(N, 2) & "◆" & HSyuturyokuSettei(N, 3)
            Next
            Data(13) = HTopPrnHosei & "◆" & HLeftPrnHosei
            Data(20) = プリンター選択Combo.Text & "◆" & 給紙選択Combo.Text
            'ラベル長さ
            Data(21) = LabelNagasa(0) & "◆" & LabelNagasa(1) & "◆" & LabelNagasa(2) & "◆" & LabelNagasa(3) & "◆" & LabelNagasa(4)
            'その時、代入されているドライブ DATADRIVE
            Data(22) = DATADRIVE
            Data(23) = DATADRIVEIN
            ' When the form is maximized or minimized, RestoreBounds supplies the normal-state
            ' position. That keeps the position reloaded at startup in the normal-window range.
            Data(24) = If(Me.WindowState = Windows.Forms.FormWindowState.Normal, Me.Left & "◆" & Me.Top, Me.RestoreBounds.Left & "◆" & Me.RestoreBounds.Top)
            ''書込み
            FileOpen(1, KihonFolder & "\ＡＴ環境設定.DAT", OpenMode.Output)
            ' All 31 slots are written, including those never assigned, so each value stays on the
            ' fixed line number that Load reads by index.
            For N = 0 To 30
                PrintLine(1, Data(N))
            Next
            Dim H(0) As Integer : H(0) = 1
            FileClose(H)
        Else
            ' Setting Cancel keeps the form open, and nothing is written to the settings file.
            e.Cancel = True
        End If
    End Sub


End Class
