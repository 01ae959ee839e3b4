' Code-behind for a form that normalizes typed text, wraps long text into print lines, tracks
' unsaved edits, and lets the user rewrite the item lists of four combo boxes. 年月日Henkan, 数字Henkan
' and TextHenkan each read one form field, rewrite it or fill another, and leave the result in
' fields for the caller to read. List editing takes two clicks. The first edit click sets HensyuNO
' and opens Panel編集欄 with the other controls locked. Button編集保存 or Button編集戻る then uses HensyuNO
' and unlocks the form. The two output checkboxes at the end each disable the other while checked,
' so at most one of them is on.
Imports System.IO

Partial Public Class HoEtuHen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites 年月日HenkanMoji from a date such as "令和５年４月１２日" into a digit string. It drops
    ''' everything up to the first "和", then cuts the era year, month and day at "年", "月" and "日".
    ''' When "和" is absent, InStr gives 0, so the whole string is used. For that example the parts
    ''' are "５", "４" and "１２", and the field ends as "50412".
    ''' </summary>
    Private Sub 年月日Henkan()
        Dim iti_moji_A As Integer = 0
        Dim nengappin As Integer = 0
        Dim Syori_Moji As String = ""
        Dim 年月日_moji As String = ""
        Dim Henkan_moji As String = ""
        Dim 和年_moji As String = ""
        Dim 月_moji As String = ""
        Dim 日_moji As String = ""

        年月日HenkanMoji = Trim(年月日HenkanMoji)

        ' An empty or all-blank input exits here, leaving the field as the trimmed empty string.
        If 年月日HenkanMoji = "" Then
            Exit Sub
        End If
        年月日_moji = 年月日HenkanMoji
        年月日_moji = Mid(年月日_moji, InStr(年月日_moji, "和") + 1)
        和年_moji = Strings.Left(年月日_moji, InStr(年月日_moji, "年") - 1)
        年月日_moji = Mid(年月日_moji, InStr(年月日_moji, "年") + 1)
        月_moji = Strings.Left(年月日_moji, InStr(年月日_moji, "月") - 1)
        年月日_moji = Mid(年月日_moji, InStr(年月日_moji, "月") + 1)
        日_moji = Strings.Left(年月日_moji, InStr(年月日_moji, "日") - 1)

        ' Only month and day are padded to two characters, so the month "４" becomes "0４" before
        ' digit conversion. The year keeps its length, so era years 1–9 give five-digit results
        ' and years 10 and up give six.
        If Len(月_moji) = 1 Then
            月_moji = "0" & 月_moji
        End If
        If Len(日_moji) = 1 Then
            日_moji = "0" & 日_moji
        End If

        ' Runs the same character conversion over year, month and day in turn. Syori_Moji holds
        ' the current part, and the result is written back to the matching variable after the
        ' inner loop.
        For nengappin = 1 To 3
            Henkan_moji = ""
            If nengappin = 1 Then
                Syori_Moji = 和年_moji
            End If
            If nengappin = 2 Then
                Syori_Moji = 月_moji
            End If
            If nengappin = 3 Then
                Syori_Moji = 日_moji
            End If

            For iti_moji_A = 1 To Len(Syori_Moji)
                年月日_moji = Mid(Syori_Moji, iti_moji_A, 1)
                ' Full-width digits become ASCII and ASCII digits stay as they are. Any other
                ' character, such as a stray space or letter, is copied unchanged into the result.
                If 年月日_moji = "０" Or 年月日_moji = "0" Then
                    年月日_moji = "0"
                ElseIf 年月日_moji = "１" Or 年月日_moji = "1" Then
                    年月日_moji = "1"
                ElseIf 年月日_moji = "２" Or 年月日_moji = "2" Then
                    年月日_moji = "2"
                ElseIf 年月日_moji = "３" Or 年月日_moji = "3" Then
                    年月日_moji = "3"
                ElseIf 年月日_moji = "４" Or 年月日_moji = "4" Then
                    年月日_moji = "4"
                ElseIf 年月日_moji = "５" Or 年月日_moji = "5" Then
                    年月日_moji = "5"
                ElseIf 年月日_moji = "６" Or 年月日_moji = "6" Then
                    年月日_moji = "6"
                ElseIf 年月日_moji = "７" Or 年月日_moji = "7" Then
                    年月日_moji = "7"
                ElseIf 年月日_moji = "８" Or 年月日_moji = "8" Then
                    年月日_moji = "8"
                ElseIf 年月日_moji = "９" Or 年月日_moji = "9" Then
                    年月日_moji = "9"
                End If
                Henkan_moji = Henkan_moji + 年月日_moji
            Next iti_moji_A

            If nengappin = 1 Then
                和年_moji = Henkan_moji
            End If
            If nengappin = 2 Then
                月_moji = Henkan_moji
            End If
            If nengappin = 3 Then
                日_moji = Henkan_moji
            End If
        Next nengappin
        年月日HenkanMoji = ""
        年月日HenkanMoji = 和年_moji & 月_moji & 日_moji

    End Sub
    ''' <summary>
    ''' Converts 数字HenkanMoji in place, one character at a time, turning full-width digits and a few
    ''' punctuation marks into their half-width forms. All other characters pass through untouched,
    ''' and an empty field is left as is.
    ''' </summary>
    Private Sub 数字Henkan()
        Dim iti_moji_A As Integer = 0
        Dim nengappin As Integer = 0

        Dim 年月日_moji As String = ""
        Dim Henkan_moji As String = ""

        If 数字HenkanMoji = "" Then
            Exit Sub
        End If
        For iti_moji_A = 1 To Len(数字HenkanMoji)
            年月日_moji = Mid(数字HenkanMoji, iti_moji_A, 1)
            If 年月日_moji = "０" Then
                年月日_moji = "0"
            End If
            If 年月日_moji = "１" Then
                年月日_moji = "1"
            End If
            If 年月日_moji = "２" Then
                年月日_moji = "2"
            End If
            If 年月日_moji = "３" Then
                年月日_moji = "3"
            End If
            If 年月日_moji = "４" Then
                年月日_moji = "4"
            End If
            If 年月日_moji = "５" Then
                年月日_moji = "5"
            End If
            If 年月日_moji = "６" Then
                年月日_moji = "6"
            End If
            If 年月日_moji = "７" Then
                年月日_moji = "7"
            End If
            If 年月日_moji = "８" Then
                年月日_moji = "8"
            End If
            If 年月日_moji = "９" Then
                年月日_moji = "9"
            End If
            ' Both the full-width minus "－" and the long-vowel mark "ー" map to the ASCII hyphen,
            ' so "１２ー３" becomes "12-3".
            If 年月日_moji = "－" Then
                年月日_moji = "-"
            End If
            If 年月日_moji = "ー" Then
                年月日_moji = "-"
            End If
            ' The full-width middle dot becomes the half-width katakana middle dot, not an ASCII
            ' character.
            If 年月日_moji = "・" Then
                年月日_moji = "･"
            End If
            Henkan_moji = Henkan_moji + 年月日_moji
        Next iti_moji_A
        数字HenkanMoji = Henkan_moji
    End Sub
    ''' <summary>
    ''' Splits TextHenkanMoji into lines and wraps each line so its byte count under
    ''' Encoding.Default stays within text_moji. The pieces go into SyokenPrint(0..9), with the
    ''' number used in SyokenPrintCount. Lines are filled in order, and anything past the tenth
    ''' output line is dropped.
    ''' </summary>
    Private Sub TextHenkan()
        Dim KugiriMoji(30) As String
        Dim KugiriM As Integer
        Dim iti_moji_R0 As Integer
        Dim iti_moji_A As Integer
        Dim moji_suu As Object
        Dim iti_moji_R As Object
        Dim moji_suu2 As Object
        Dim KeiZen As String = ""

        ' Results from an earlier call are cleared first, so an empty input leaves SyokenPrint
        ' blank and the count at zero.
        For iti_moji_A = 0 To 10
            SyokenPrint(iti_moji_A) = ""
        Next iti_moji_A
        SyokenPrintCount = 0

        If TextHenkanMoji = "" Then
            Exit Sub
        End If
        ' The text is written to a temp file under TempPath and read back with LineInput. The only
        ' purpose is to break it into lines at its line breaks, and the file is deleted once read.
        KeiZen = TempPath & "TextHoRtuHenkan.txt"
        FileOpen(1, KeiZen, OpenMode.Output)
        Print(1, TextHenkanMoji)
        FileClose(1)

        KugiriM = 0
        FileOpen(1, KeiZen, OpenMode.Input)
        Try
            Do Until EOF(1)
                ' KugiriMoji has 31 slots (0 to 30), so any input lines beyond the 31st are
                ' ignored.
                If KugiriM > UBound(KugiriMoji) Then
                    Exit Do
                End If
                KugiriMoji(KugiriM) = LineInput(1)
                KugiriM = KugiriM + 1
            Loop
        Finally
            FileClose(1)
        End Try
        Kill(TempPath & "TextHoRtuHenkan.txt")

        iti_moji_R0 = 0
        For iti_moji_A = 0 To KugiriM - 1
TextHenkanSaisyori:
            ' The GoTo below jumps back here to re-measure the same source line after a piece has
            ' been cut off its front.
            moji_suu2 = System.Text.Encoding.Default.GetByteCount(KugiriMoji(iti_moji_A))

            ' If a line fits in text_moji bytes it is stored whole in the Else branch. Otherwise,
            ' characters are added up until the running byte total reaches or passes the limit.
            If moji_suu2 > text_moji Then
                moji_suu = 0
                ' Example with text_moji = 10 and characters of 1 or 2 bytes. Totals of 9 and then
                ' 11 mean the last character overflows, so R − 1 characters are taken. A total
                ' that lands exactly on 10 keeps R characters.
                For iti_moji_R = 1 To Len(KugiriMoji(iti_moji_A))
                    moji_suu = moji_suu + System.Text.Encoding.Default.GetByteCount(Mid(KugiriMoji(iti_moji_A), iti_moji_R, 1))

                    If moji_suu = text_moji Then
                        SyokenPrint(iti_moji_R0) = Strings.Left(KugiriMoji(iti_moji_A), iti_moji_R)
                        Exit For
                    ElseIf moji_suu > text_moji Then
                        SyokenPrint(iti_moji_R0) = Strings.Left(KugiriMoji(iti_moji_A), iti_moji_R - 1)
                        Exit For
                    End If
                Next iti_moji_R
                ' The remainder, with leading spaces removed, replaces the source line. The next
                ' pass therefore starts a new output line at the first non-blank character.
                KugiriMoji(iti_moji_A) = LTrim(Mid(KugiriMoji(iti_moji_A), Len(SyokenPrint(iti_moji_R0)) + 1))
                iti_moji_R0 = iti_moji_R0 + 1
                SyokenPrintCount = iti_moji_R0
                ' Ten output lines is the cap. Reaching it while splitting ends all processing,
                ' and the rest of this line and any later lines are lost.
                If iti_moji_R0 = 10 Then
                    Exit For
                End If
                GoTo TextHenkanSaisyori
            Else
                ' The cap is checked before storing, so SyokenPrint(10) is never written and only
                ' indices 0 to 9 hold text.
                If iti_moji_R0 = 10 Then
                    Exit For
                End If
                SyokenPrint(iti_moji_R0) = KugiriMoji(iti_moji_A)
                iti_moji_R0 = iti_moji_R0 + 1
                SyokenPrintCount = iti_moji_R0
            End If
        Next iti_moji_A
        ' The loops above already stop at ten, so this clamp only restates that bound.
        If SyokenPrintCount > 10 Then
            SyokenPrintCount = 10
        End If

    End Sub
    Private Sub Text受付年月日_TextChanged(sender As System.Object, e As System.EventArgs) Handles Text建築物所在県.TextChanged, Text建築物名称.TextChanged, Text完了年月日.TextChanged, Text受付年月日.TextChanged, Combo工事種別.TextChanged, Combo業務の種類.TextChanged, Text建築物用途.TextChanged, Text建築物構造.TextChanged, Text建築物規模.TextChanged, Text建築物所在地.TextChanged, Combo契約者名称.TextChanged, Combo業務従事者.TextChanged, Combo業務委託先.TextChanged, Text建築士意見.TextChanged, Text備考.TextChanged, Text報酬金額.TextChanged


        ' Every listed input shares this handler. While KosinYomiChk is True, text changes are not
        ' recorded in HenkoChk.
        If KosinYomiChk = False Then
            HenkoChk = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by the four list-edit buttons, which are told apart by their Tag values 1 to 4. The
    ''' chosen combo box's items are copied into Text編集欄, one per line, and a matching caption and
    ''' hint are shown.
    ''' </summary>
    Private Sub Button契約名称編集_Click(sender As System.Object, e As System.EventArgs) Handles Button業務従事編集.Click, Button契約名称編集.Click, Button業務種類編集.Click, Button業務委託先編集.Click
        Dim シュウとく As Integer
        Text編集欄.Text = ""
        If sender.tag = 1 Then
            Label14.Text = "契約者名称"
            Labelメッセージ.Text = "下請けの場合、元請けを記入"
            If Combo契約者名称.Items.Count > 0 Then
                For シュウとく = 0 To Combo契約者名称.Items.Count - 1
                    ' The last item gets no trailing CRLF, so saving the text unchanged reads back
                    ' the same number of items.
                    If シュウとく = Combo契約者名称.Items.Count - 1 Then
                        Text編集欄.Text = Text編集欄.Text & Combo契約者名称.Items(シュウとく).ToString
                    Else
                        Text編集欄.Text = Text編集欄.Text & Combo契約者名称.Items(シュウとく).ToString & vbCrLf
                    End If
                Next シュウとく
            End If
        ElseIf sender.tag = 2 Then
            Label14.Text = "業務の種類"
            Labelメッセージ.Text = "区切りにスペースを入れる事により２行まで対応"
            If Combo業務の種類.Items.Count > 0 Then
                For シュウとく = 0 To Combo業務の種類.Items.Count - 1
                    If シュウとく = Combo業務の種類.Items.Count - 1 Then
                        Text編集欄.Text = Text編集欄.Text & Combo業務の種類.Items(シュウとく).ToString
                    Else
                        Text編集欄.Text = Text編集欄.Text & Combo業務の種類.Items(シュウとく).ToString & vbCrLf
                    End If
                Next シュウとく
            End If
        ElseIf sender.tag = 3 Then
            Label14.Text = "業務従事者"
            Labelメッセージ.Text = "区切りにスペースを入れる事により４行まで対応"
            If Combo業務従事者.Items.Count > 0 Then
                For シュウとく = 0 To Combo業務従事者.Items.Count - 1
                    If シュウとく = Combo業務従事者.Items.Count - 1 Then
                        Text編集欄.Text = Text編集欄.Text & Combo業務従事者.Items(シュウとく).ToString
                    Else
                        Text編集欄.Text = Text編集欄.Text & Combo業務従事者.Items(シュウとく).ToString & vbCrLf
                    End If
                Next シュウとく
            End If
        ElseIf sender.tag = 4 Then
            Label14.Text = "業務委託先"
            Labelメッセージ.Text = "区切りにスペースを入れる事により４行まで対応"
            If Combo業務委託先.Items.Count > 0 Then
                For シュウとく = 0 To Combo業務委託先.Items.Count - 1
                    If シュウとく = Combo業務委託先.Items.Count - 1 Then
                        Text編集欄.Text = Text編集欄.Text & Combo業務委託先.Items(シュウとく).ToString
                    Else
                        Text編集欄.Text = Text編集欄.Text & Combo業務委託先.Items(シュウとく).ToString & vbCrLf
                    End If
                Next シュウとく
            End If
        End If

        ' HensyuNO tells Button編集保存 which list to rebuild. The menu, grid and GroupBox1 stay
        ' disabled until save or return resets it to 0.
        HensyuNO = sender.tag
        MenuStrip1.Enabled = False
        DataGrid報告閲覧.Enabled = False
        GroupBox1.Enabled = False
        Panel編集欄.Visible = True

    End Sub

    ''' <summary>
    ''' Closes the edit panel without touching any list. Setting HensyuNO to 0 makes a later save do
    ''' nothing but restore the controls.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button編集戻る.Click
        HensyuNO = 0
        MenuStrip1.Enabled = True
        DataGrid報告閲覧.Enabled = True
        GroupBox1.Enabled = True
        Panel編集欄.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the list chosen by HensyuNO from Text編集欄. The backing array (slots 0 to 20) and the
    ''' combo box are cleared first, and then the same text drives both.
    ''' </summary>
    Private Sub Button編集保存_Click(sender As System.Object, e As System.EventArgs) Handles Button編集保存.Click
        Dim シュウトク As Integer
        Dim UserFolder As String = ""
        Dim KihonFile As String = ""

        ' The edited text is written to "編集.DAT" and read back line by line, which splits it into
        ' items. Each line goes into the array and the combo box, and the file is then deleted.
        If HensyuNO = 1 Then
            For シュウトク = 0 To 20
                MeisyoData(シュウトク) = ""
            Next シュウトク

            Combo契約者名称.Items.Clear()
            ' The file goes in the user's Templates folder when that folder exists, otherwise in
            ' KihonFolder.
            UserFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\編集.DAT"
            If Directory.Exists(Path.GetDirectoryName(UserFolder)) Then
                FileOpen(1, UserFolder, OpenMode.Output)
                Print(1, Text編集欄.Text)
                FileClose(1)
                FileOpen(1, UserFolder, OpenMode.Input)
                シュウトク = 0
                ' Blank lines in the edit box come back as empty strings and are added as empty
                ' items. An empty edit box hits EOF at once and leaves the list empty.
                Do Until EOF(1)
                    MeisyoData(シュウトク) = LineInput(1)
                    Combo契約者名称.Items.Add(MeisyoData(シュウトク))
                    シュウトク = シュウトク + 1
                    ' Twenty-one items is the most the array holds, so lines after the 21st are
                    ' dropped without notice.
                    If シュウトク = 21 Then
                        Exit Do
                    End If
                Loop
                FileClose(1)
                Kill(UserFolder)
            Else
                KihonFile = KihonFolder & "\編集.DAT"

                FileOpen(1, KihonFile, OpenMode.Output)
                Print(1, Text編集欄.Text)
                FileClose(1)
                FileOpen(1, KihonFile, OpenMode.Input)
                シュウトク = 0
                Do Until EOF(1)
                    MeisyoData(シュウトク) = LineInput(1)
                    Combo契約者名称.Items.Add(MeisyoData(シュウトク))
                    シュウトク = シュウトク + 1
                    If シュウトク = 21 Then
                        Exit Do
                    End If
                Loop
                FileClose(1)
                Kill(KihonFile)
            End If
        ElseIf HensyuNO = 2 Then
            ' Same write, read and delete sequence as above, filling GyomuData and Combo業務の種類.
            For シュウトク = 0 To 20
                GyomuData(シュウトク) = ""
            Next シュウトク

            Combo業務の種類.Items.Clear()
            UserFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\編集.DAT"
            If Directory.Exists(Path.GetDirectoryName(UserFolder)) Then
                FileOpen(1, UserFolder, OpenMode.Output)
                Print(1, Text編集欄.Text)
                FileClose(1)
                FileOpen(1, UserFolder, OpenMode.Input)
                シュウトク = 0
                Do Until EOF(1)
                    GyomuData(シュウトク) = LineInput(1)
                    Combo業務の種類.Items.Add(GyomuData(シュウトク))
                    シュウトク = シュウトク + 1
                    If シュウトク = 21 Then
                        Exit Do
                    End If
                Loop
                FileClose(1)
                Kill(UserFolder)
            Else
                KihonFile = KihonFolder & "\編集.DAT"

                FileOpen(1, KihonFile, OpenMode.Output)
                Print(1, Text編集欄.Text)
                FileClose(1)
                FileOpen(1, KihonFile, OpenMode.Input)
                シュウトク = 0
                Do Until EOF(1)
                    GyomuData(シュウトク) = LineInput(1)
                    Combo業務の種類.Items.Add(GyomuData(シュウトク))
                    シュウトク = シュウトク + 1
                    If シュウトク = 21 Then
                        Exit Do
                    End If
                Loop
                FileClose(1)
                Kill(KihonFile)
            End If
        ElseIf HensyuNO = 3 Then
            ' Same sequence again, filling JujiData and Combo業務従事者.
            For シュウトク = 0 To 20
                JujiData(シュウトク) = ""
            Next シュウトク

            Combo業務従事者.Items.Clear()
            UserFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\編集.DAT"
            If Directory.Exists(Path.GetDirectoryName(UserFolder)) Then
                FileOpen(1, UserFolder, OpenMode.Output)
                Print(1, Text編集欄.Text)
                FileClose(1)
                FileOpen(1, UserFolder, OpenMode.Input)
                シュウトク = 0
                Do Until EOF(1)
                    JujiData(シュウトク) = LineInput(1)
                    Combo業務従事者.Items.Add(JujiData(シュウトク))
                    シュウトク = シュウトク + 1
                    If シュウトク = 21 Then
                        Exit Do
                    End If
                Loop
                FileClose(1)
                Kill(UserFolder)
            Else
                KihonFile = KihonFolder & "\編集.DAT"

                FileOpen(1, KihonFile, OpenMode.Output)
                Print(1, Text編集欄.Text)
                FileClose(1)
                FileOpen(1, KihonFile, OpenMode.Input)
                シュウトク = 0
                Do Until EOF(1)
                    JujiData(シュウトク) = LineInput(1)
                    Combo業務従事者.Items.Add(JujiData(シュウトク))
                    シュウトク = シュウトク + 1
                    If シュウトク = 21 Then
                        Exit Do
                    End If
                Loop
                FileClose(1)
                Kill(KihonFile)
            End If
        ElseIf HensyuNO = 4 Then
            ' Same sequence again, filling GyomuItakuData and Combo業務委託先.
            For シュウトク = 0 To 20
                GyomuItakuData(シュウトク) = ""
            Next シュウトク

            Combo業務委託先.Items.Clear()
            UserFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\編集.DAT"
            If Directory.Exists(Path.GetDirectoryName(UserFolder)) Then
                FileOpen(1, UserFolder, OpenMode.Output)
                Print(1, Text編集欄.Text)
                FileClose(1)
                FileOpen(1, UserFolder, OpenMode.Input)
                シュウトク = 0
                Do Until EOF(1)
                    GyomuItakuData(シュウトク) = LineInput(1)
                    Combo業務委託先.Items.Add(GyomuItakuData(シュウトク))
                    シュウトク = シュウトク + 1
                    If シュウトク = 21 Then
                        Exit Do
                    End If
                Loop
                FileClose(1)
                Kill(UserFolder)
            Else
                KihonFile = KihonFolder & "\編集.DAT"

                FileOpen(1, KihonFile, OpenMode.Output)
                Print(1, Text編集欄.Text)
                FileClose(1)
                FileOpen(1, KihonFile, OpenMode.Input)
                シュウトク = 0
                Do Until EOF(1)
                    GyomuItakuData(シュウトク) = LineInput(1)
                    Combo業務委託先.Items.Add(GyomuItakuData(シュウトク))
                    シュウトク = シュウトク + 1
                    If シュウトク = 21 Then
                        Exit Do
                    End If
                Loop
                FileClose(1)
                Kill(KihonFile)
            End If
        End If


        ' Runs for every HensyuNO value, including 0, and returns the form to its normal state.
        HensyuNO = 0
        MenuStrip1.Enabled = True
        DataGrid報告閲覧.Enabled = True
        GroupBox1.Enabled = True
        Panel編集欄.Visible = False
    End Sub

    ''' <summary>
    ''' The caption follows the check state. The state is also stored as the string "True" or
    ''' "False" in KankyoSettei(165).
    ''' </summary>
    Private Sub Check委託注文_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check委託注文.CheckedChanged
        If Check委託注文.Checked = True Then
            Check委託注文.Text = "注文者"
            KankyoSettei(165) = "True"
        Else
            Check委託注文.Text = "委託者"
            KankyoSettei(165) = "False"
        End If
    End Sub
    ''' <summary>
    ''' Checking this box clears and disables the four report and view boxes and Check業務概要書, so it
    ''' is the only output selected.
    ''' </summary>
    Private Sub Check業務記録台帳_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check業務記録台帳.CheckedChanged
        If Check業務記録台帳.Checked = True Then
            Check報告書2面.Checked = False
            Check報告書4面.Checked = False
            Check閲覧書2面.Checked = False
            Check閲覧書4面.Checked = False
            Check業務概要書.Checked = False
            Check報告書2面.Enabled = False
            Check報告書4面.Enabled = False
            Check閲覧書2面.Enabled = False
            Check閲覧書4面.Enabled = False
            Check業務概要書.Enabled = False
        Else
            ' Unchecking re-enables all five boxes but re-checks only the four report and view
            ' ones. Their earlier state is not restored, and Check業務概要書 stays unchecked.
            Check報告書2面.Enabled = True
            Check報告書4面.Enabled = True
            Check閲覧書2面.Enabled = True
            Check閲覧書4面.Enabled = True
            Check業務概要書.Enabled = True
            Check報告書2面.Checked = True
            Check報告書4面.Checked = True
            Check閲覧書2面.Checked = True
            Check閲覧書4面.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the handler above: this box excludes the four report and view boxes and
    ''' Check業務記録台帳. Because each box disables the other while checked, the cross-unchecking
    ''' normally finds the other already off.
    ''' </summary>
    Private Sub Check業務概要書_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check業務概要書.CheckedChanged
        If Check業務概要書.Checked = True Then
            Check報告書2面.Checked = False
            Check報告書4面.Checked = False
            Check閲覧書2面.Checked = False
            Check閲覧書4面.Checked = False
            Check業務記録台帳.Checked = False
            Check報告書2面.Enabled = False
            Check報告書4面.Enabled = False
            Check閲覧書2面.Enabled = False
            Check閲覧書4面.Enabled = False
            Check業務記録台帳.Enabled = False
        Else
            ' As above, unchecking turns the four report and view boxes back on and leaves
            ' Check業務記録台帳 enabled but unchecked.
            Check報告書2面.Enabled = True
            Check報告書4面.Enabled = True
            Check閲覧書2面.Enabled = True
            Check閲覧書4面.Enabled = True
            Check業務記録台帳.Enabled = True
            Check報告書2面.Checked = True
            Check報告書4面.Checked = True
            Check閲覧書2面.Checked = True
            Check閲覧書4面.Checked = True
        End If
    End Sub
End Class
