Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ValraLin

''' <summary>
''' Each test drives ATForm through its menu items and reads its boxes, inside a Dialogs that
''' answers the message boxes. The tests share the ZootDB3 folder and its settings file, so they
''' depend on the assembly-wide setting in Dialogs.vb that runs tests one at a time.
''' </summary>
Public Class ValraLinTests

    ' ATForm keeps its settings in My Documents\ZootDB3 ($HOME/ZootDB3 under Mono).
    Private Shared ReadOnly Kihon As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ZootDB3")
    ''' <summary>
    ''' StartForm deletes this file unless told to keep it, so a test sees the form's defaults
    ''' rather than what an earlier test saved.
    ''' </summary>
    Private Shared ReadOnly Settings As String = Path.Combine(Kihon, "ＡＴ環境設定.DAT")

    ' ATForm_Load decodes the shared registration constants in place (the program loads ATForm once a
    ' run), so each form a test starts gets them as a fresh start of the program has them.
    Private Shared ReadOnly Pass As String() = {WellaRa.Module1.PassS, WellaRa.Module1.PassY, WellaRa.Module1.PassM}

    ''' <summary>Starts ATForm as the program does (the Dialogs of the test answer its notices).</summary>
    Private Shared Function StartForm(Optional keepSettings As Boolean = False) As ATForm
        If Not keepSettings AndAlso File.Exists(Settings) Then File.Delete(Settings)
        ' The values must be back before New and Show, because the Load that Show raises reads
        ' them and changes them again.
        WellaRa.Module1.PassS = Pass(0)
        WellaRa.Module1.PassY = Pass(1)
        WellaRa.Module1.PassM = Pass(2)
        Dim f As New ATForm()
        f.Show()
        ' Pumping lets Load run and its notice appear and be answered by the Dialogs timer before
        ' the test reads any box.
        Dialogs.Pump()
        Return f
    End Function

    ''' <summary>宛名追加, then types one entry into the boxes of the 宛先 tab.</summary>
    Private Shared Sub AddEntry(f As ATForm, postal As String, address1 As String, address2 As String, name2 As String)
        ' Nothing stores the boxes after the typing. The tests count on the new entry keeping what
        ' is typed while it is current, as moving back with <最初 later shows.
        f.宛名追加ToolStripMenuItem.PerformClick()
        f.TextBox1.Text = postal
        f.TextBox2.Text = address1
        f.TextBox3.Text = address2
        f.TextBox5.Text = name2
    End Sub

    <Fact>
    Public Sub Start_ShowsTheAddressWellaRaHandsOver_AsTrial()
        ' WellaRa's 宛名印刷 (DBgyosya.vb) writes these three lines to the temp folder, then starts ValraLin.exe.
        Dim work As String = Path.GetTempPath() & "ValraLinWork.DAT"
        ' Each PrintLine writes one line. The order postal code, address, name is the order the
        ' asserts below expect in TextBox1, TextBox2 and TextBox5.
        FileOpen(1, work, OpenMode.Output)
        PrintLine(1, "100-0001")
        PrintLine(1, "東京都千代田区千代田１－１")
        PrintLine(1, "山田建設株式会社")
        FileClose(1)
        ' The Dialogs is made before the form starts, so its timer is already running when Load
        ' shows the trial notice.
        Using d As New Dialogs()
            Dim f = StartForm()
            Assert.True(d.Saw("体験版です"))
            Assert.False(f.Button4.Enabled)
            Assert.Equal("100-0001", f.TextBox1.Text)
            Assert.Equal("東京都千代田区千代田１－１", f.TextBox2.Text)
            Assert.Equal("山田建設株式会社", f.TextBox5.Text)
            ' The form removes the hand-off file once it has read it, so it is read only once.
            Assert.False(File.Exists(work))
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Entries_AreAddedCorrectedDeletedAndMovedThrough()
        Using d As New Dialogs()
            Dim f = StartForm()
            AddEntry(f, "100-0001", "住所A", "", "名前A")
            AddEntry(f, "100-0002", "住所B", "", "名前B")
            AddEntry(f, "100-0003", "住所C", "", "名前C")
            f.ToolStripMenuItem1.PerformClick()         ' <最初
            ' Label13 shows "position / count" of the current entry.
            Assert.Equal("1 / 3", f.Label13.Text)
            Assert.Equal("名前A", f.TextBox5.Text)
            f.ToolStripMenuItem3.PerformClick()         ' 次>
            Assert.Equal("2 / 3", f.Label13.Text)
            Assert.Equal("住所B", f.TextBox2.Text)

            ' 宛名修正 stores the boxes; moving on the label tab does not, so the change comes from it.
            f.TextBox5.Text = "名前B2"
            ' The answer is queued before the click because the confirmation is modal and
            ' PerformClick returns only after the Dialogs timer closes it. With nothing queued it
            ' would get OK instead of Yes.
            d.Answer(DialogResult.Yes)
            f.宛名修正ToolStripMenuItem.PerformClick()
            f.TabControl1.SelectedIndex = 1
            f.ToolStripMenuItem4.PerformClick()         ' 最後>
            Assert.Equal("3 / 3", f.Label13.Text)
            Assert.Equal("名前C", f.TextBox5.Text)
            f.ToolStripMenuItem2.PerformClick()         ' <前
            Assert.Equal("名前B2", f.TextBox5.Text)
            f.TabControl1.SelectedIndex = 0

            ' Deleting entry 2 of 3 leaves a count of 2, and the old third entry becomes current.
            ' That gives "2 / 2" and 名前C.
            d.Answer(DialogResult.Yes)
            f.宛名削除ToolStripMenuItem.PerformClick()
            Assert.Equal("2 / 2", f.Label13.Text)
            Assert.Equal("名前C", f.TextBox5.Text)
            f.ToolStripMenuItem1.PerformClick()
            Assert.Equal("名前A", f.TextBox5.Text)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Entries_AreSavedToAnAtdFileAndReadBack()
        ' The file is deleted first, so File.Exists after the save shows that this save wrote it.
        Dim atd As String = Path.Combine(Kihon, "labels.atd")
        If File.Exists(atd) Then File.Delete(atd)
        Using d As New Dialogs()
            Dim f = StartForm()
            AddEntry(f, "100-0001", "住所A", "ビル1F", "名前A")
            AddEntry(f, "100-0002", "住所B", "", "名前B")
            f.ToolStripMenuItem1.PerformClick()
            ' The FileAnswers timer types the path into the save dialog and presses its button.
            ' Disposing stops the timer once the click has returned.
            Using New FileAnswers(f.SaveFileDialog1, atd)
                f.名前を付けて保存ToolStripMenuItem.PerformClick()
            End Using
            Assert.True(File.Exists(atd))
            Assert.EndsWith("labels.atd", f.Text)

            ' 上書き保存 writes back to the folder and name the dialog's path was split into.
            f.TextBox3.Text = "ビル2F"
            ' Two answers, one for the confirmation of 宛名修正 and one for the confirmation of 上書き保存.
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            f.宛名修正ToolStripMenuItem.PerformClick()
            f.上書き保存ToolStripMenuItem.PerformClick()
            Assert.False(d.Saw("保存できません"))

            d.Answer(DialogResult.Yes)
            ' After a Yes, 新規 empties the list, which shows as "0 / 0".
            f.新規ToolStripMenuItem.PerformClick()
            Assert.Equal("0 / 0", f.Label13.Text)
            Using New FileAnswers(f.OpenFileDialog1, atd)
                f.読込ToolStripMenuItem.PerformClick()
            End Using
            Assert.False(d.Saw("読み込みできません"))
            ' Two entries come back with the first one shown, and its ビル2F proves that the
            ' overwrite save wrote the corrected box.
            Assert.Equal("1 / 2", f.Label13.Text)
            Assert.Equal("ビル2F", f.TextBox3.Text)
            Assert.Equal("名前A", f.TextBox5.Text)
            f.ToolStripMenuItem3.PerformClick()
            Assert.Equal("100-0002", f.TextBox1.Text)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub SaveAs_Cancelled_KeepsTheFileForOverwriteSave()
        Dim atd As String = Path.Combine(Kihon, "cancel.atd")
        If File.Exists(atd) Then File.Delete(atd)
        Using d As New Dialogs()
            Dim f = StartForm()
            AddEntry(f, "100-0001", "住所A", "", "名前A")
            f.ToolStripMenuItem1.PerformClick()
            ' The queue answers the first dialog with the path and each later one with キャンセル.
            ' FileAnswers answers once per showing of the dialog.
            Using New FileAnswers(f.SaveFileDialog1, atd, Nothing, Nothing)
                f.名前を付けて保存ToolStripMenuItem.PerformClick()
                ' Pump(10) sleeps about 10 × 10 ms = 100 ms, two ticks of the 50 ms timer. In that
                ' time FileAnswers sees the dialog hidden and clears its answered flag, so it
                ' answers the next showing.
                Dialogs.Pump(10)
                f.名前を付けて保存ToolStripMenuItem.PerformClick()     ' キャンセル
                Dialogs.Pump(10)
                f.名前を付けて保存ToolStripMenuItem.PerformClick()     ' キャンセル again
            End Using
            d.Answer(DialogResult.Yes)
            ' After two cancelled dialogs, the overwrite save still writes to cancel.atd, as the
            ' title confirms.
            f.上書き保存ToolStripMenuItem.PerformClick()
            Assert.False(d.Saw("保存できません"))
            Assert.EndsWith("cancel.atd", f.Text)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Import_ReadsCsvOfFiveThreeAndFourColumns_OverAnEarlierList()
        Dim csv5 As String = Path.Combine(Kihon, "five.csv")
        Dim csv3 As String = Path.Combine(Kihon, "three.csv")
        Dim csv4 As String = Path.Combine(Kihon, "four.csv")
        ' No form has started yet in this test, so the settings folder may not exist when the CSV
        ' files are written.
        Directory.CreateDirectory(Kihon)
        ' A first line of five fields, the last one empty, picks the five-column layout.
        File.WriteAllLines(csv5, {"名前1a,名前2a,100-0001,住所1a,", "名前1b,名前2b,100-0002,住所1b,住所2b"})
        File.WriteAllLines(csv3, {"名前2c,100-0003,住所1c", "名前2d,100-0004,住所1d"})
        File.WriteAllLines(csv4, {"名前2e,100-0005,住所1e,住所2e"})
        Using d As New Dialogs()
            Dim f = StartForm()
            AddEntry(f, "100-0008", "住所X", "ビルX", "名前X")
            ' TextBox4 is 名前１. It is typed after AddEntry so that the current entry has one.
            f.TextBox4.Text = "会社X"
            AddEntry(f, "100-0009", "住所Y", "ビルY", "名前Y")
            f.TextBox4.Text = "会社Y"
            f.ToolStripMenuItem1.PerformClick()         ' <最初

            ' The queued Yes answers the prompt that the import shows.
            d.Answer(DialogResult.Yes)
            Using New FileAnswers(f.OpenFileDialog1, csv5)
                f.インポートToolStripMenuItem.PerformClick()
            End Using
            ' A count of 2 after importing two rows shows that the earlier entries X and Y were
            ' replaced, not kept.
            Assert.Equal("1 / 2", f.Label13.Text)
            Assert.Equal({"名前1a", "名前2a", "100-0001", "住所1a", ""},
                         {f.TextBox4.Text, f.TextBox5.Text, f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
            f.ToolStripMenuItem3.PerformClick()         ' 次>
            Assert.Equal({"名前1b", "名前2b", "100-0002", "住所1b", "住所2b"},
                         {f.TextBox4.Text, f.TextBox5.Text, f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})

            ' Three fields: 名前２・郵便番号・住所１, without 名前１.
            d.Answer(DialogResult.Yes)
            Using New FileAnswers(f.OpenFileDialog1, csv3)
                f.インポートToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal("1 / 2", f.Label13.Text)
            ' The three-column layout leaves 名前１ and 住所２ empty.
            Assert.Equal({"", "名前2c", "100-0003", "住所1c", ""},
                         {f.TextBox4.Text, f.TextBox5.Text, f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
            f.ToolStripMenuItem3.PerformClick()
            Assert.Equal({"", "名前2d", "100-0004", "住所1d", ""},
                         {f.TextBox4.Text, f.TextBox5.Text, f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})

            ' Four fields: 名前２・郵便番号・住所１・住所２, the other layout the prompt offers.
            d.Answer(DialogResult.Yes)
            Using New FileAnswers(f.OpenFileDialog1, csv4)
                f.インポートToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal({"", "名前2e", "100-0005", "住所1e", "住所2e"},
                         {f.TextBox4.Text, f.TextBox5.Text, f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
            ' Saw checks every message shown so far, so this covers all three imports.
            Assert.False(d.Saw("ファイルの形式が違います"))
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub LabelLayout_IsKeptAfterARestart()
        Using d As New Dialogs()
            Dim f = StartForm()
            f.TabControl1.SelectedIndex = 1
            f.TextBox7.Text = "30"
            f.ComboBox3.Text = "14"
            f.TextBox19.Text = "1.5"
            ' The preview label's position is taken before the new layout takes effect, to show
            ' that leaving the tab moves it.
            Dim before As Integer = f.Label30.Left
            f.TabControl1.SelectedIndex = 0
            ' Setting SelectedIndex in code raises no Click, so OnClick is raised directly, as a
            ' user's click on the tab would.
            Raise(f.TabControl1, "OnClick", EventArgs.Empty)    ' leaving the label tab
            Assert.True(f.Label30.Left > before)                ' the preview follows
            ' Close asks for confirmation. The restart below shows that the layout was written to
            ' the settings file by then.
            d.Answer(DialogResult.Yes)                          ' 終了します。よろしいですか？
            f.Close()

            ' keepSettings stops StartForm from deleting the file that the closed form wrote.
            Dim g = StartForm(keepSettings:=True)
            Assert.Equal("30", g.TextBox7.Text)
            Assert.Equal("14", g.ComboBox3.Text)
            Assert.Equal("1.5", g.TextBox19.Text)
            g.Dispose()
        End Using
        ' The settings are removed so that the layout typed here does not reach a later test.
        File.Delete(Settings)
    End Sub

    <Fact>
    Public Sub Moving_MarksTheFieldsThatDoNotFitTheLabel()
        Using d As New Dialogs()
            Dim f = StartForm()
            ' An address of 40 full-width characters does not fit the label, and the short one of
            ' entry B does.
            AddEntry(f, "100-0001", New String("東"c, 40), "", "名前A")
            AddEntry(f, "100-0002", "住所B", "", "名前B")
            f.ToolStripMenuItem1.PerformClick()
            ' Moving to an entry marks the fields that do not fit in red. Moving to entry B clears
            ' the mark.
            Assert.Equal(Color.Red, f.TextBox2.ForeColor)
            Assert.NotEqual(Color.Red, f.TextBox5.ForeColor)
            f.ToolStripMenuItem3.PerformClick()
            Assert.NotEqual(Color.Red, f.TextBox2.ForeColor)
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub LabelPrinting_BehindTheTrialCheck_PutsTheEntriesFromTheShownOneAtTheChosenSlots()
        ' The PDFs already present are taken before printing, so that Take can tell the new file.
        Dim before = PrintedPdf.Existing()
        Using d As New Dialogs()
            Dim f = StartForm()
            Assert.False(f.Button4.Enabled)                     ' unregistered: the print button stays off
            For i = 1 To 20
                AddEntry(f, "P" & i, "AddrA" & i, "AddrB" & i, "Name" & i)
            Next
            f.ToolStripMenuItem1.PerformClick()
            ' Fourteen steps of 次> from entry 1 reach entry 15.
            For i = 1 To 14
                f.ToolStripMenuItem3.PerformClick()
            Next
            Assert.Equal("15 / 20", f.Label13.Text)

            f.TabControl1.SelectedIndex = 1
            f.ComboBox3.Text = "20"                             ' 住所２ larger than 住所１ (11)
            f.TabControl1.SelectedIndex = 0
            Raise(f.TabControl1, "OnClick", EventArgs.Empty)
            ' Start slot 4 (right column, second row) on the sheet picture.
            Raise(f.ラベル割付Picture, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 460, 95, 0))
            ' The printer named PDF is the cups-pdf queue that PrintedPdf reads.
            f.プリンター選択Combo.SelectedItem = "PDF"
            d.Answer(DialogResult.Yes)                          ' 宛名ラベルを印刷します
            ' Button4 is disabled, so its handler is invoked through reflection to reach the print
            ' path behind the trial check.
            GetType(ATForm).GetMethod("宛名印刷", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(f, New Object() {f.Button4, EventArgs.Empty})
            ' The last message is the print confirmation, so no later notice stopped the printing.
            Assert.Contains("宛名ラベルを印刷します", d.Shown.Last())    ' and no notice that stopped it
            f.Dispose()
        End Using

        ' Take waits up to 60 seconds for a complete new PDF and deletes it after reading.
        Dim words = PrintedPdf.Take(before).Words
        ' Half of a page 595 points wide. PrintedPdf's boxes have x from the left edge.
        Dim pageMiddle As Double = 595 / 2
        ' Entries 15 to 20 only, from slot 4 on: 15 right of the middle, 16 in the left column a row lower.
        For i = 15 To 20
            Assert.True(words.ContainsKey("AddrA" & i), "AddrA" & i)
        Next
        ' Entries before the one shown when printing began are not printed.
        Assert.False(words.ContainsKey("AddrA14"))
        Assert.True(words("AddrA15").X > pageMiddle)
        Assert.True(words("AddrA16").X < pageMiddle)
        ' PrintedPdf measures y from the top, so a larger Y means a lower row.
        Assert.True(words("AddrA16").Y > words("AddrA15").Y)
        Assert.True(words("AddrA17").X > pageMiddle)
        ' 住所２ is printed at its own size.
        Assert.True(words("AddrB15").Height > words("AddrA15").Height * 1.4)
    End Sub
End Class
