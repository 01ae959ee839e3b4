' The contractor lists DBgyosya (元請業者 / 施工業者), opened from the record form DBnomoto
' (業者検索) as the program does.
Imports System.IO
Imports Xunit
Imports WellaRa

Friend Module GyosyaStart

    ''' <summary>A fresh home, the menu started, ＤＡＴＡ clicked and a new record begun (追加, Yes).</summary>
    Friend Function Nomoto(d As Dialogs) As DBnomoto
        ' A new record is begun so DBgyosya is opened from a form in the middle of an add, with
        ' the name and phone boxes free to fill.
        FreshHome()
        Start().ButtonＤＡＴＡ.PerformClick()
        Dialogs.Pump()
        Dim f = WellaRa.My.MyProject.Forms.DBnomoto
        d.Answer(DialogResult.Yes)
        f.Button追加.PerformClick()
        Dialogs.Pump()
        Return f
    End Function

    ''' <summary>DBnomoto's 施工業者 button (工事施工) clicked with the name and phone in its boxes.</summary>
    Friend Function Sekou(f As DBnomoto, name As String, tel As String) As DBgyosya
        ' DBgyosya reads the caller's name and phone. An empty list offers that name, and a list
        ' holding it selects its row.
        f.Text工事施工名.Text = name
        f.Text工事施工電話.Text = tel
        f.Button工事施工.PerformClick()
        Dialogs.Pump()
        Return WellaRa.My.MyProject.Forms.DBgyosya
    End Function

    ''' <summary>Types a contractor into the boxes and presses 追加登録 (Yes).</summary>
    Friend Sub Register(g As DBgyosya, d As Dialogs, name As String, tel As String, zip As String, address As String)
        g.Text業者名.Text = name
        g.Text業者電話.Text = tel
        g.Text業者郵便番号.Text = zip
        g.Text業者住所.Text = address
        ' 追加登録 asks first, so Yes is queued before the click, as every change below does.
        d.Answer(DialogResult.Yes)
        g.Button業者登録.PerformClick()
        Dialogs.Pump()
    End Sub

    ''' <summary>A click on a row of the list.</summary>
    Friend Sub ClickRow(g As DBgyosya, row As Integer)
        ' CurrentCell is set first because setting it raises no CellClick. The handler is then
        ' called by reflection with the column-0 cell of that row.
        g.DataGrid業者.CurrentCell = g.DataGrid業者.Rows(row).Cells(0)
        g.GetType().GetMethod("DataGrid業者_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(g, {g.DataGrid業者, New DataGridViewCellEventArgs(0, row)})
    End Sub
End Module

Public Class GyosyaTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    <Fact>
    Public Sub List_SelectsTheCallersRow_AddUpdateDelete()
        Using d As New Dialogs()
            Dim f = Nomoto(d)
            Dim g = Sekou(f, "乙工務店", "06-2222-2222")
            Assert.Equal("施工業者", g.Text)
            Assert.False(f.Enabled)
            ' The list is still empty here, so the caller's name is put into the box.
            Assert.Equal("乙工務店", g.Text業者名.Text)        'an empty list offers the caller's contractor
            Register(g, d, "乙工務店", "06-2222-2222", "530-0001", "大阪府大阪市")
            Register(g, d, "丙建設", "045-333-3333", "220-0001", "横浜市")
            g.Button業者戻る.PerformClick()
            Dialogs.Pump()
            Assert.True(f.Enabled)

            g = Sekou(f, "丙建設", "045-333-3333")
            ' Reopening with 丙建設 selects its row (row 1) and loads that contractor's address into
            ' the boxes.
            Assert.True(g.DataGrid業者.Rows(1).Selected)
            Assert.Equal("横浜市", g.Text業者住所.Text)

            ClickRow(g, 0)
            g.Text業者電話.Text = "06-9999-9999"
            d.Answer(DialogResult.Yes)
            g.Button業者更新.PerformClick()
            Dialogs.Pump()
            ' Only row 0's phone changed. The rows come back in the order they were registered.
            Assert.Equal({"乙工務店|06-9999-9999|530-0001|大阪府大阪市", "丙建設|045-333-3333|220-0001|横浜市"},
                         Sql("SELECT 施工業者名, 電話番号, 郵便番号, 住所 FROM 施工業者"))

            ClickRow(g, 1)
            d.Answer(DialogResult.Yes)
            g.Button業者削除.PerformClick()
            Dialogs.Pump()
            Assert.Equal({"乙工務店"}, Sql("SELECT 施工業者名 FROM 施工業者"))
            ' After the delete, one row is left and the boxes are cleared.
            Assert.Equal(1, g.DataGrid業者.Rows.Count)
            Assert.Equal("", g.Text業者名.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Register_ThenUpdateTwice_ChangesTheNewEntryOnly()
        Using d As New Dialogs()
            Dim g = Sekou(Nomoto(d), "", "")
            Register(g, d, "乙工務店", "06-2222-2222", "530-0001", "大阪府大阪市")
            ' Row 0 is clicked before the second registration. The updates that follow must change
            ' the newly registered 丙建設, not the clicked row, and the second update rewrites that
            ' same row instead of adding one.
            ClickRow(g, 0)
            Register(g, d, "丙建設", "045-333-3333", "220-0001", "横浜市")
            For Each address In {"横浜市西区", "横浜市中区"}
                g.Text業者住所.Text = address
                d.Answer(DialogResult.Yes)
                g.Button業者更新.PerformClick()
                Dialogs.Pump()
            Next
            Assert.Equal({"乙工務店|大阪府大阪市", "丙建設|横浜市中区"}, Sql("SELECT 施工業者名, 住所 FROM 施工業者"))
        End Using
    End Sub

    <Fact>
    Public Sub Reorder_RewritesTheTableInListOrder()
        Using d As New Dialogs()
            Dim g = Sekou(Nomoto(d), "", "")
            Register(g, d, "Ａ建設", "01", "", "")
            Register(g, d, "Ｂ建設", "02", "", "")
            Register(g, d, "Ｃ建設", "03", "", "")
            g.Button業者並替.PerformClick()
            Assert.True(g.GroupBox3.Visible)
            Assert.Equal(3, g.List並替.Items.Count)
            ' Moving is done with Check並替 ticked. Two moves up take Ｃ建設 from index 2 to the top.
            g.Check並替.Checked = True
            g.List並替.SelectedIndex = 2
            g.Button並替上移動.PerformClick()
            g.Button並替上移動.PerformClick()
            g.Check並替.Checked = False
            d.Answer(DialogResult.Yes)
            g.Button並替登録.PerformClick()
            Dialogs.Pump()
            ' 並替登録 rewrites the table in list order and shows the grid again with the new first
            ' row.
            Assert.Equal({"Ｃ建設|03", "Ａ建設|01", "Ｂ建設|02"}, Sql("SELECT 施工業者名, 電話番号 FROM 施工業者"))
            Assert.True(g.DataGrid業者.Visible)
            Assert.Equal("Ｃ建設", g.DataGrid業者.Rows(0).Cells(0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub Copy_SwitchesTheTableAndKeepsTheBoxes()
        Using d As New Dialogs()
            Dim g = Sekou(Nomoto(d), "", "")
            Register(g, d, "丁建設", "03-4444-4444", "100-0004", "東京都")
            ' 業者間複写 switches the form to the 元請業者 list and keeps what is in the boxes, so
            ' registering copies the contractor across. The 施工業者 table keeps its single row.
            g.Button業者間複写.PerformClick()
            Dialogs.Pump()
            Assert.Equal("元請業者", g.Text)
            Assert.Equal("丁建設", g.Text業者名.Text)
            d.Answer(DialogResult.Yes)
            g.Button業者登録.PerformClick()
            Dialogs.Pump()
            Assert.Equal({"丁建設|03-4444-4444|100-0004|東京都"}, Sql("SELECT 元請業者名, 電話番号, 郵便番号, 住所 FROM 元請業者"))
            Assert.Equal({"丁建設"}, Sql("SELECT 施工業者名 FROM 施工業者"))
        End Using
    End Sub

    <Fact>
    Public Sub AddressLabel_HandsTheAddressToValraLin()
        Dim handOff = Path.Combine(Path.GetTempPath(), "ValraLinWork.DAT")
        Dim exe = Path.Combine(Application.StartupPath, "ValraLin.exe")
        Using d As New Dialogs()
            Dim g = Sekou(Nomoto(d), "", "")
            g.Text業者名.Text = "戊建設"
            g.Text業者郵便番号.Text = "150-0001"
            g.Text業者住所.Text = "東京都渋谷区1-2-3"
            ' The hand-off file is deleted before the first click, so its absence shows that
            ' nothing was written while ValraLin.exe was missing.
            File.Delete(handOff)
            g.Button宛名印刷.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("宛名印刷（ValraLin.exe）が、"))
            Assert.False(File.Exists(handOff))

            ' a stand-in for the label program, which ends at once
            StandIn("ValraLin.exe")
            Try
                d.Answer(DialogResult.Yes)
                g.Button宛名印刷.PerformClick()
                Dialogs.Pump()
                ' With the program present and Yes answered, the file gets zip, address and name,
                ' one per line.
                Assert.Equal({"150-0001", "東京都渋谷区1-2-3", "戊建設"}, File.ReadAllLines(handOff))
            Finally
                File.Delete(exe)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Close_SavesTheSizeAndColumnWidths()
        Using d As New Dialogs()
            Dim g = Sekou(Nomoto(d), "", "")
            Register(g, d, "己建設", "03", "", "")
            g.Size = New Size(700, 500)
            g.DataGrid業者.Columns(4).Width = 222
            g.Button業者戻る.PerformClick()
            Dialogs.Pump()
            ' On close, the height goes to setting 92, the width to 93 and column 4's width to
            ' 104. Opening the list again restores all three.
            Assert.Equal("500", KankyoSettei(92))
            Assert.Equal("700", KankyoSettei(93))
            Assert.Equal("222", KankyoSettei(104))
            Dim f = WellaRa.My.MyProject.Forms.DBnomoto
            g = Sekou(f, "", "")
            Assert.Equal(New Size(700, 500), g.Size)
            Assert.Equal(222, g.DataGrid業者.Columns(4).Width)
        End Using
    End Sub
End Class
