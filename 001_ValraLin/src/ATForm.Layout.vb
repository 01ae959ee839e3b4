' Holds label-printing settings and their preview on a Windows Forms form. The settings are two
' six-row tables of font name, size, X and Y (SyuturyokuSettei and HSyuturyokuSettei), each with
' its own top and left print offset. DefKankyo fills the tables with defaults, and DefKankyo2 then
' copies them into the combo boxes, text boxes and scaled preview labels, so DefKankyo must run
' before it. The font button saves installed font names to FONTDATA.DAT, and the per-field buttons
' copy a name chosen from that list into a display label. Choosing a printer reloads its paper
' sources, and clicking the layout picture picks one of twelve label slots.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Partial Public Class ATForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Folder where Font読込_Click writes FONTDATA.DAT.
    ''' </summary>
    Private KihonFolder As String
    ''' <summary>
    ''' When True, the printer name comes from the trimmed combo text; otherwise it comes from the
    ''' combo's SelectedItem.
    ''' </summary>
    Private PrnSentaku As Boolean

    ''' <summary>
    ''' Set together with LabelInsatuNO to a slot from 1 to 12 by the layout picture's MouseUp
    ''' handler: odd numbers are the left column, even numbers the right.
    ''' </summary>
    Private LabelIchi As Integer
    Private LabelInsatuNO As Integer
    ''' <summary>
    ''' Horizontal pixel shift added to every column boundary in the MouseUp hit test; ToL does the
    ''' same for row boundaries.
    ''' </summary>
    Private LeL As Integer
    Private ToL As Integer
    ''' <summary>
    ''' Five lengths, filled by DefKankyo.
    ''' </summary>
    Private LabelNagasa(4) As Double

    ''' <summary>
    ''' Row = output field (0 to 5); column 0 = font name, 1 = size, 2 = X, 3 = Y. Everything is
    ''' stored as text and parsed with Val when used.
    ''' </summary>
    Private SyuturyokuSettei(5, 3) As String
    ''' <summary>
    ''' Top and left print offsets for the first table, zero by default, shown in TextBox19 and
    ''' TextBox20.
    ''' </summary>
    Private TopPrnHosei As Single
    Private LeftPrnHosei As Single
    ''' <summary>
    ''' Second table with the same row and column layout as SyuturyokuSettei, plus its own two
    ''' offsets below.
    ''' </summary>
    Private HSyuturyokuSettei(5, 3) As String
    Private HTopPrnHosei As Single
    Private HLeftPrnHosei As Single
    ''' <summary>
    ''' Divisor that turns scaled table coordinates into preview pixel positions in DefKankyo2. It
    ''' must be nonzero there: dividing by zero gives infinity, which cannot convert to the Integer
    ''' Left and Top.
    ''' </summary>
    Private MMPI As Single

    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label

    ''' <summary>
    ''' Default values: every first-table row uses ＭＳ ゴシック at size 11 with X 10, and Y steps by 5
    ''' from 5 to 30, so the six fields stack vertically.
    ''' </summary>
    Private Sub DefKankyo()

        SyuturyokuSettei(0, 0) = "ＭＳ ゴシック"
        SyuturyokuSettei(0, 1) = "11"
        SyuturyokuSettei(0, 2) = "10"
        SyuturyokuSettei(0, 3) = "5"
        SyuturyokuSettei(1, 0) = "ＭＳ ゴシック"
        SyuturyokuSettei(1, 1) = "11"
        SyuturyokuSettei(1, 2) = "10"
        SyuturyokuSettei(1, 3) = "10"
        SyuturyokuSettei(2, 0) = "ＭＳ ゴシック"
        SyuturyokuSettei(2, 1) = "11"
        SyuturyokuSettei(2, 2) = "10"
        SyuturyokuSettei(2, 3) = "15"
        SyuturyokuSettei(3, 0) = "ＭＳ ゴシック"
        SyuturyokuSettei(3, 1) = "11"
        SyuturyokuSettei(3, 2) = "10"
        SyuturyokuSettei(3, 3) = "20"
        SyuturyokuSettei(4, 0) = "ＭＳ ゴシック"
        SyuturyokuSettei(4, 1) = "11"
        SyuturyokuSettei(4, 2) = "10"
        SyuturyokuSettei(4, 3) = "25"
        SyuturyokuSettei(5, 0) = "ＭＳ ゴシック"
        SyuturyokuSettei(5, 1) = "11"
        SyuturyokuSettei(5, 2) = "10"
        SyuturyokuSettei(5, 3) = "30"

        ' Print offsets start at zero, so nothing is shifted until the user enters a value.
        TopPrnHosei = 0
        LeftPrnHosei = 0

        プリンター選択Combo.Text = ""
        給紙選択Combo.Text = ""

        ' Default lengths for LabelNagasa(0) through (4).
        LabelNagasa(0) = 20.5
        LabelNagasa(1) = 20
        LabelNagasa(2) = 83.8
        LabelNagasa(3) = 42.3
        LabelNagasa(4) = 3.8

        ' The second table uses size 14 and X 60, with Y stepping by 7 from 30 to 65.
        HSyuturyokuSettei(0, 0) = "ＭＳ ゴシック"
        HSyuturyokuSettei(0, 1) = "14"
        HSyuturyokuSettei(0, 2) = "60"
        HSyuturyokuSettei(0, 3) = "30"
        HSyuturyokuSettei(1, 0) = "ＭＳ ゴシック"
        HSyuturyokuSettei(1, 1) = "14"
        HSyuturyokuSettei(1, 2) = "60"
        HSyuturyokuSettei(1, 3) = "37"
        HSyuturyokuSettei(2, 0) = "ＭＳ ゴシック"
        HSyuturyokuSettei(2, 1) = "14"
        HSyuturyokuSettei(2, 2) = "60"
        HSyuturyokuSettei(2, 3) = "44"
        HSyuturyokuSettei(3, 0) = "ＭＳ ゴシック"
        HSyuturyokuSettei(3, 1) = "14"
        HSyuturyokuSettei(3, 2) = "60"
        HSyuturyokuSettei(3, 3) = "51"
        HSyuturyokuSettei(4, 0) = "ＭＳ ゴシック"
        HSyuturyokuSettei(4, 1) = "14"
        HSyuturyokuSettei(4, 2) = "60"
        HSyuturyokuSettei(4, 3) = "58"
        HSyuturyokuSettei(5, 0) = "ＭＳ ゴシック"
        HSyuturyokuSettei(5, 1) = "14"
        HSyuturyokuSettei(5, 2) = "60"
        HSyuturyokuSettei(5, 3) = "65"

        HTopPrnHosei = 0
        HLeftPrnHosei = 0

    End Sub

    ''' <summary>
    ''' Copies both tables into the editing controls and the preview labels. It reads whatever the
    ''' arrays hold, so DefKankyo or some other loader must have filled them first.
    ''' </summary>
    Private Sub DefKankyo2()

        ' Label14 to Label18 show the font names of rows 0, 1, 3, 4 and 5; these are the labels
        ' the per-field font buttons below write to.
        Label14.Text = SyuturyokuSettei(0, 0)
        Label15.Text = SyuturyokuSettei(1, 0)
        Label16.Text = SyuturyokuSettei(3, 0)
        Label17.Text = SyuturyokuSettei(4, 0)
        Label18.Text = SyuturyokuSettei(5, 0)

        ComboBox1.Text = SyuturyokuSettei(0, 1)
        ComboBox2.Text = SyuturyokuSettei(1, 1)
        ComboBox3.Text = SyuturyokuSettei(2, 1)
        ComboBox4.Text = SyuturyokuSettei(3, 1)
        ComboBox5.Text = SyuturyokuSettei(4, 1)
        ComboBox6.Text = SyuturyokuSettei(5, 1)

        TextBox7.Text = SyuturyokuSettei(0, 2)
        TextBox8.Text = SyuturyokuSettei(0, 3)
        TextBox9.Text = SyuturyokuSettei(1, 2)
        TextBox10.Text = SyuturyokuSettei(1, 3)
        TextBox11.Text = SyuturyokuSettei(2, 2)
        TextBox12.Text = SyuturyokuSettei(2, 3)
        TextBox13.Text = SyuturyokuSettei(3, 2)
        TextBox14.Text = SyuturyokuSettei(3, 3)
        TextBox15.Text = SyuturyokuSettei(4, 2)
        TextBox16.Text = SyuturyokuSettei(4, 3)
        TextBox17.Text = SyuturyokuSettei(5, 2)
        TextBox18.Text = SyuturyokuSettei(5, 3)

        ' The Single offsets are implicitly converted to text for the text boxes.
        TextBox19.Text = TopPrnHosei
        TextBox20.Text = LeftPrnHosei

        ' First-table preview position = (value × 0.7 + 5) / MMPI. Example: row 0 with X 10 and Y
        ' 5 gives 12/MMPI and 8.5/MMPI, which are rounded to Integer on assignment.
        Label30.Left = ((Val(SyuturyokuSettei(0, 2)) * 0.7) + 5) / MMPI
        Label30.Top = ((Val(SyuturyokuSettei(0, 3)) * 0.7) + 5) / MMPI
        Label31.Left = ((Val(SyuturyokuSettei(1, 2)) * 0.7) + 5) / MMPI
        Label31.Top = ((Val(SyuturyokuSettei(1, 3)) * 0.7) + 5) / MMPI
        Label32.Left = ((Val(SyuturyokuSettei(2, 2)) * 0.7) + 5) / MMPI
        Label32.Top = ((Val(SyuturyokuSettei(2, 3)) * 0.7) + 5) / MMPI
        Label33.Left = ((Val(SyuturyokuSettei(3, 2)) * 0.7) + 5) / MMPI
        Label33.Top = ((Val(SyuturyokuSettei(3, 3)) * 0.7) + 5) / MMPI
        Label34.Left = ((Val(SyuturyokuSettei(4, 2)) * 0.7) + 5) / MMPI
        Label34.Top = ((Val(SyuturyokuSettei(4, 3)) * 0.7) + 5) / MMPI
        Label35.Left = ((Val(SyuturyokuSettei(5, 2)) * 0.7) + 5) / MMPI
        Label35.Top = ((Val(SyuturyokuSettei(5, 3)) * 0.7) + 5) / MMPI

        ' Preview font size is 0.7 of the stored size, so 11 becomes 7.7. Val returns 0 for
        ' non-numeric text, and the Font constructor then throws because a font size must be
        ' positive.
        Label30.Font = New Font(SyuturyokuSettei(0, 0), Val(SyuturyokuSettei(0, 1)) * 0.7)
        Label31.Font = New Font(SyuturyokuSettei(1, 0), Val(SyuturyokuSettei(1, 1)) * 0.7)
        Label32.Font = New Font(SyuturyokuSettei(2, 0), Val(SyuturyokuSettei(2, 1)) * 0.7)
        Label33.Font = New Font(SyuturyokuSettei(3, 0), Val(SyuturyokuSettei(3, 1)) * 0.7)
        Label34.Font = New Font(SyuturyokuSettei(4, 0), Val(SyuturyokuSettei(4, 1)) * 0.7)
        Label35.Font = New Font(SyuturyokuSettei(5, 0), Val(SyuturyokuSettei(5, 1)) * 0.7)

        ComboBox7.Text = HSyuturyokuSettei(0, 1)
        ComboBox8.Text = HSyuturyokuSettei(1, 1)
        ComboBox9.Text = HSyuturyokuSettei(2, 1)
        ComboBox10.Text = HSyuturyokuSettei(3, 1)
        ComboBox11.Text = HSyuturyokuSettei(4, 1)
        ComboBox12.Text = HSyuturyokuSettei(5, 1)

        TextBox26.Text = HSyuturyokuSettei(0, 2)
        TextBox27.Text = HSyuturyokuSettei(0, 3)
        TextBox28.Text = HSyuturyokuSettei(1, 2)
        TextBox29.Text = HSyuturyokuSettei(1, 3)
        TextBox30.Text = HSyuturyokuSettei(2, 2)
        TextBox31.Text = HSyuturyokuSettei(2, 3)
        TextBox32.Text = HSyuturyokuSettei(3, 2)
        TextBox33.Text = HSyuturyokuSettei(3, 3)
        TextBox34.Text = HSyuturyokuSettei(4, 2)
        TextBox35.Text = HSyuturyokuSettei(4, 3)
        TextBox36.Text = HSyuturyokuSettei(5, 2)
        TextBox37.Text = HSyuturyokuSettei(5, 3)

        TextBox38.Text = HTopPrnHosei
        TextBox39.Text = HLeftPrnHosei

        ' Second-table preview uses a 0.5 scale and a 1 offset. Example: row 0 with X 60 and Y 30
        ' gives 31/MMPI and 16/MMPI.
        Label62.Left = ((Val(HSyuturyokuSettei(0, 2)) * 0.5) + 1) / MMPI
        Label62.Top = ((Val(HSyuturyokuSettei(0, 3)) * 0.5) + 1) / MMPI
        Label63.Left = ((Val(HSyuturyokuSettei(1, 2)) * 0.5) + 1) / MMPI
        Label63.Top = ((Val(HSyuturyokuSettei(1, 3)) * 0.5) + 1) / MMPI
        Label64.Left = ((Val(HSyuturyokuSettei(2, 2)) * 0.5) + 1) / MMPI
        Label64.Top = ((Val(HSyuturyokuSettei(2, 3)) * 0.5) + 1) / MMPI
        Label65.Left = ((Val(HSyuturyokuSettei(3, 2)) * 0.5) + 1) / MMPI
        Label65.Top = ((Val(HSyuturyokuSettei(3, 3)) * 0.5) + 1) / MMPI
        Label66.Left = ((Val(HSyuturyokuSettei(4, 2)) * 0.5) + 1) / MMPI
        Label66.Top = ((Val(HSyuturyokuSettei(4, 3)) * 0.5) + 1) / MMPI
        Label67.Left = ((Val(HSyuturyokuSettei(5, 2)) * 0.5) + 1) / MMPI
        Label67.Top = ((Val(HSyuturyokuSettei(5, 3)) * 0.5) + 1) / MMPI

        ' Size 14 is previewed at 7 points, half of the stored size.
        Label62.Font = New Font(HSyuturyokuSettei(0, 0), Val(HSyuturyokuSettei(0, 1)) * 0.5)
        Label63.Font = New Font(HSyuturyokuSettei(1, 0), Val(HSyuturyokuSettei(1, 1)) * 0.5)
        Label64.Font = New Font(HSyuturyokuSettei(2, 0), Val(HSyuturyokuSettei(2, 1)) * 0.5)
        Label65.Font = New Font(HSyuturyokuSettei(3, 0), Val(HSyuturyokuSettei(3, 1)) * 0.5)
        Label66.Font = New Font(HSyuturyokuSettei(4, 0), Val(HSyuturyokuSettei(4, 1)) * 0.5)
        Label67.Font = New Font(HSyuturyokuSettei(5, 0), Val(HSyuturyokuSettei(5, 1)) * 0.5)
        
    End Sub

    ''' <summary>
    ''' Builds the font list from the installed font families and writes it to FONTDATA.DAT after
    ''' the user confirms. The default button is No, so pressing Enter cancels.
    ''' </summary>
    Private Sub Font読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Font読込.Click

        If MessageBox.Show("PCで使用されているフォント名を読み込みます。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' From here on, any failure, such as an unwritable file, skips the failing line and the
        ' method goes on, so the cursor is still restored at the end.
        On Error Resume Next

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'テスト用のフォント表示用文字列
        Dim TestStr As String
        ' Receives the hex string of one character's code, so Len gives the number of hex digits.
        Dim TestBuf As Object
        'フォント操作用変数
        Dim TestFont_F As System.Drawing.FontFamily
        ' J is reused: first as a 1-based character index, then as a 0-based list index when
        ' writing the file.
        Dim J, I As Integer

        Dim font_Arr As System.Drawing.FontFamily()

        ' ListBox2 is cleared along with FontList, so both start empty on every reload.
        FontList.Items.Clear()
        ListBox2.Items.Clear()

        'フォント一覧配列を取得
        font_Arr = System.Drawing.FontFamily.Families()

        ' Families are visited in the order FontFamily.Families returns them, and that order
        ' carries through to the list and the file.
        For I = 0 To font_Arr.Length - 1
            '1つのフォントを取り出す
            TestFont_F = font_Arr(I)
            'フォント表示用文字列を、フォント名にする
            TestStr = TestFont_F.Name

            '@ &などの記号付きを無視
            If Microsoft.VisualBasic.Left(TestStr, 1) <> "@" And _
                Microsoft.VisualBasic.Left(TestStr, 1) <> "$" And _
                Microsoft.VisualBasic.Left(TestStr, 1) <> "%" And _
                Microsoft.VisualBasic.Left(TestStr, 1) <> "&" Then
                ' A family is kept only if at least one character's code needs four hex digits,
                ' which means code &H1000 or above. Example: "ＭＳ ゴシック" starts with U+FF2D ("FF2D")
                ' and is kept; "Arial" has only two-digit codes and is dropped.
                For J = 1 To Len(TestStr)
                    TestBuf = Hex(AscW(Mid(TestStr, J, 1)))
                    If Len(TestBuf) = 4 Then
                        FontList.Items.Add(TestStr)
                        ' Leaving the loop at the first match adds each family once, however many
                        ' qualifying characters it has.
                        Exit For
                    End If
                Next J
            End If
        Next I

        ' Output mode replaces any existing file, so the file always mirrors the current list. The
        ' fixed file number 1 must not be open elsewhere at this moment.
        FileOpen(1, KihonFolder & "\FONTDATA.DAT", OpenMode.Output)

        ' Writes one font name per line, in list order.
        For J = 0 To FontList.Items.Count - 1
            PrintLine(1, FontList.Items(J).ToString())
        Next

        FileClose(1)

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Points PrintDocument1 at the chosen printer, then rebuilds the paper-source lists for it and
    ''' clears any previous paper choice.
    ''' </summary>
    Private Sub プリンター選択Combo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles プリンター選択Combo.TextChanged

        If PrnSentaku = True Then
            PrintDocument1.PrinterSettings.PrinterName = Trim(プリンター選択Combo.Text)
        Else
            ' SelectedItem is Nothing when no list entry is selected, so this branch depends on
            ' the user having picked a printer from the list.
            PrintDocument1.PrinterSettings.PrinterName = プリンター選択Combo.SelectedItem.ToString
        End If

        給紙SUBList.Items.Clear()
        給紙選択Combo.Items.Clear()
        給紙選択Combo.Text = ""

        'プリンタに設定されている給紙バインの一覧を取得
        For Each PS As System.Drawing.Printing.PaperSource In Me.PrintDocument1.PrinterSettings.PaperSources
            '取得した給紙バインの一覧を給紙SUBListに登録する
            給紙SUBList.Items.Add(PS)
        Next

        ' 給紙SUBList keeps the PaperSource objects and 給紙選択Combo the display names, added in the
        ' same order, so an index in the combo matches the same index in the list.
        If 給紙SUBList.Items.Count > 0 Then
            Dim I As Integer
            Dim SIZEO As String

            '給紙バイン一覧からカートリッジの名前だけ表示する
            For I = 0 To 給紙SUBList.Items.Count - 1
                ' PaperSource.ToString has the form "[PaperSource <name> Kind=<kind>]". Cutting
                ' after the first space and before "Kind=" and then trimming leaves the source
                ' name; for example "[PaperSource Auto Kind=FormSource]" becomes "Auto".
                SIZEO = 給紙SUBList.Items(I).ToString()
                SIZEO = Mid(SIZEO, InStr(SIZEO, " ") + 1)
                SIZEO = Microsoft.VisualBasic.Left(SIZEO, InStr(SIZEO, "Kind=") - 1)
                SIZEO = Trim(SIZEO)
                給紙選択Combo.Items.Add(SIZEO)
            Next

        End If

    End Sub


    ''' <summary>
    ''' Keeps the form above other windows while checked, and shows the state as "Front" on a light
    ''' cyan background or "Back" on the normal control color.
    ''' </summary>
    Private Sub 画面状態Check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 画面状態Check.Click

        Me.TopMost = 画面状態Check.Checked

        If 画面状態Check.Checked = True Then
            画面状態Check.Text = "Front"
            画面状態Check.BackColor = Color.FromArgb(192, 255, 255)
        Else
            画面状態Check.Text = "Back"
            画面状態Check.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

    End Sub

    ''' <summary>
    ''' Previews the clicked font in Label19 at Label19's current size. A click with nothing
    ''' selected or a font that cannot be created goes to the message instead.
    ''' </summary>
    Private Sub FontList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontList.Click
        On Error GoTo ERR_HANDLER

        ' The size is taken from the existing font, so only the family changes.
        Label19.Font = New Font(FontList.SelectedItem.ToString, Label19.Font.Size)

        Exit Sub

ERR_HANDLER:
        MessageBox.Show("指定したフォントで表示できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Records the selected font name for the field shown in Label14 (row 0 in DefKankyo2). The
    ''' chosen font is applied only as a check and is then replaced by ＭＳ ゴシック, so the name always
    ''' displays in that font.
    ''' </summary>
    Private Sub 郵番Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 郵番Button.Click
        On Error GoTo ERR_HANDLER

        Label14.Text = FontList.SelectedItem.ToString
        Label14.Font = New Font(FontList.SelectedItem.ToString, Label14.Font.Size)
        Label14.Font = New Font("ＭＳ ゴシック", Label14.Font.Size)
        Exit Sub

ERR_HANDLER:
        ' On failure, including when no font is selected, the name is cleared so no unusable font
        ' stays recorded.
        Label14.Text = ""
        MessageBox.Show("指定したフォントで表示できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Same pattern as 郵番Button_Click, for Label15 (row 1).
    ''' </summary>
    Private Sub 住所Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 住所Button.Click
        On Error GoTo ERR_HANDLER

        Label15.Text = FontList.SelectedItem.ToString
        Label15.Font = New Font(FontList.SelectedItem.ToString, Label15.Font.Size)
        Label15.Font = New Font("ＭＳ ゴシック", Label15.Font.Size)
        Exit Sub

ERR_HANDLER:
        Label15.Text = ""
        MessageBox.Show("指定したフォントで表示できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Same pattern, for Label16 (row 3).
    ''' </summary>
    Private Sub 名前１Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前１Button.Click
        On Error GoTo ERR_HANDLER

        Label16.Text = FontList.SelectedItem.ToString
        Label16.Font = New Font(FontList.SelectedItem.ToString, Label16.Font.Size)
        Label16.Font = New Font("ＭＳ ゴシック", Label16.Font.Size)
        Exit Sub

ERR_HANDLER:
        Label16.Text = ""
        MessageBox.Show("指定したフォントで表示できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Same pattern, for Label17 (row 4).
    ''' </summary>
    Private Sub 名前２Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前２Button.Click
        On Error GoTo ERR_HANDLER

        Label17.Text = FontList.SelectedItem.ToString
        Label17.Font = New Font(FontList.SelectedItem.ToString, Label17.Font.Size)
        Label17.Font = New Font("ＭＳ ゴシック", Label17.Font.Size)
        Exit Sub

ERR_HANDLER:
        Label17.Text = ""
        MessageBox.Show("指定したフォントで表示できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Same pattern, for Label18 (row 5).
    ''' </summary>
    Private Sub 在中Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 在中Button.Click
        On Error GoTo ERR_HANDLER

        Label18.Text = FontList.SelectedItem.ToString
        Label18.Font = New Font(FontList.SelectedItem.ToString, Label18.Font.Size)
        Label18.Font = New Font("ＭＳ ゴシック", Label18.Font.Size)
        Exit Sub

ERR_HANDLER:
        Label18.Text = ""
        MessageBox.Show("指定したフォントで表示できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Maps a left click to a slot in a two-column, six-row grid. The columns span X 315 to 405 and
    ''' 405 to 495, the rows are 40 px bands from Y 35 to 275, and every bound is shifted by LeL and
    ''' ToL. Example: with both shifts at zero, a click at (420, 130) falls in the right column and
    ''' the 115 to 155 band, giving slot 6.
    ''' </summary>
    Private Sub ラベル割付Picture_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ラベル割付Picture.MouseUp
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left

                ' All comparisons are strict, so a click exactly on a boundary, such as X = 405 +
                ' LeL, matches no cell.
                If e.X > 315 + LeL And e.X < 405 + LeL Then
                    If e.Y > 35 + ToL And e.Y < 75 + ToL Then
                        LabelIchi = 1
                        LabelInsatuNO = 1
                    ElseIf e.Y > 75 + ToL And e.Y < 115 + ToL Then
                        LabelIchi = 3
                        LabelInsatuNO = 3
                    ElseIf e.Y > 115 + ToL And e.Y < 155 + ToL Then
                        LabelIchi = 5
                        LabelInsatuNO = 5
                    ElseIf e.Y > 155 + ToL And e.Y < 195 + ToL Then
                        LabelIchi = 7
                        LabelInsatuNO = 7
                    ElseIf e.Y > 195 + ToL And e.Y < 235 + ToL Then
                        LabelIchi = 9
                        LabelInsatuNO = 9
                    ElseIf e.Y > 235 + ToL And e.Y < 275 + ToL Then
                        LabelIchi = 11
                        LabelInsatuNO = 11
                    End If
                ElseIf e.X > 405 + LeL And e.X < 495 + LeL Then
                    If e.Y > 35 + ToL And e.Y < 75 + ToL Then
                        LabelIchi = 2
                        LabelInsatuNO = 2
                    ElseIf e.Y > 75 + ToL And e.Y < 115 + ToL Then
                        LabelIchi = 4
                        LabelInsatuNO = 4
                    ElseIf e.Y > 115 + ToL And e.Y < 155 + ToL Then
                        LabelIchi = 6
                        LabelInsatuNO = 6
                    ElseIf e.Y > 155 + ToL And e.Y < 195 + ToL Then
                        LabelIchi = 8
                        LabelInsatuNO = 8
                    ElseIf e.Y > 195 + ToL And e.Y < 235 + ToL Then
                        LabelIchi = 10
                        LabelInsatuNO = 10
                    ElseIf e.Y > 235 + ToL And e.Y < 275 + ToL Then
                        LabelIchi = 12
                        LabelInsatuNO = 12
                    End If
                Else
                    ' A click outside both columns returns without a repaint. A click inside a
                    ' column but outside every row keeps the previous slot and still repaints.
                    Exit Sub
                End If

                ラベル割付Picture.Refresh()

        End Select

    End Sub

End Class
