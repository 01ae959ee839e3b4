' The search DBkensaku, opened from the menu (検索) on records typed in through DBnomoto.
Imports System.IO
Imports Xunit
Imports WellaRa

''' <summary>
''' Every test opens DBkensaku through OpenKensaku over the three records A-001, A-002 and B-010,
''' and Dispose calls Quit after each test.
''' </summary>
Public Class DBkensakuTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    ''' <summary>The three records typed in, DBnomoto closed, and 検索 clicked on the menu.</summary>
    Private Shared Function OpenKensaku(d As Dialogs) As DBkensaku
        ' DBnomoto is closed and pumped before 検索 is clicked on the menu, so the default DBkensaku
        ' instance is the one that click opened.
        OpenWithRecords(d).Button終了.PerformClick()
        Dialogs.Pump()
        WellaRa.My.MyProject.Forms.M_Menu.Button検索.PerformClick()
        Dialogs.Pump()
        Return WellaRa.My.MyProject.Forms.DBkensaku
    End Function

    Private Shared Function Listed(k As DBkensaku) As String()
        ' Column 1 holds the number, such as "A-001". A cell whose Value is Nothing would throw
        ' here.
        Return k.DataGrid検索.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(1).Value.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub Search_OnTwoCriteria_ListsJustTheMatching()
        Using d As New Dialogs(), errs As New Errors()
            Dim k = OpenKensaku(d)
            ' With no criterion ticked, all three records are listed in ascending order.
            Assert.Equal({"A-001", "A-002", "B-010"}, Listed(k))
            k.Check主要用途.Checked = True
            k.Text主要用途.Text = "住宅"
            k.Check建築場所.Checked = True
            k.Text建築場所.Text = "千葉"
            k.Button検索.PerformClick()
            ' Both ticked criteria must match. Only B-010 passes, and the count label shows "1".
            Assert.Equal({"B-010"}, Listed(k))
            Assert.Equal("1", k.Label検索数.Text)
            k.Button解除.PerformClick()
            Assert.Equal(3, k.DataGrid検索.Rows.Count)
            Assert.Empty(errs.Seen)
        End Using
    End Sub

    <Theory>
    <InlineData("Check工事名称", "Text工事名称", "邸", "A-001 B-010")>
    <InlineData("Check建築主名", "Text建築主名", "鈴木", "A-002")>
    <InlineData("Check主要構造", "Text主要構造", "RC", "A-002")>
    <InlineData("Check元請業者", "Text元請業者", "甲建設", "A-001 B-010")>
    <InlineData("Check施工業者", "Text施工業者", "丙", "A-002")>
    Public Sub Search_ByOneCriterion(check As String, box As String, text As String, expected As String)
        Using d As New Dialogs()
            Dim k = OpenKensaku(d)
            CType(k.Controls.Find(check, True)(0), CheckBox).Checked = True
            k.Controls.Find(box, True)(0).Text = text
            k.Button検索.PerformClick()
            ' Expected numbers are space-separated; for example "邸" matches A-001 and B-010.
            Assert.Equal(expected.Split(" "c), Listed(k))
        End Using
    End Sub

    <Fact>
    Public Sub Search_ByNumber_PrefixOrContains()
        Using d As New Dialogs()
            Dim k = OpenKensaku(d)
            k.Check設計番号.Checked = True
            k.Text設計番号.Text = "01"
            k.Button検索.PerformClick()
            ' With the default radio, "01" lists nothing, since no number begins with "01". With
            ' Radio設計番号２ it lists A-001 and B-010, whose numbers contain "01".
            Assert.Empty(Listed(k))
            k.Radio設計番号２.Checked = True
            k.Button検索.PerformClick()
            Assert.Equal({"A-001", "B-010"}, Listed(k))
        End Using
    End Sub

    <Fact>
    Public Sub Search_ByReceivedDates_RefusesAMalformedDate()
        Using d As New Dialogs()
            Dim k = OpenKensaku(d)
            k.Check受付年月日.Checked = True
            k.Text受付年月日１.Text = "2024/2/1"
            k.Button検索.PerformClick()
            ' "2024/2/1" is refused because its month and day lack zero padding.
            Assert.True(d.Saw("受付年月日（最初）のフォーマットではない"))
            k.Text受付年月日１.Text = "2024/02/01"
            k.Text受付年月日２.Text = "2024/6/30"
            k.Button検索.PerformClick()
            Assert.True(d.Saw("受付年月日（最後）のフォーマットではない"))
            ' After the second refusal the grid still holds all three rows, so a refused date
            ' leaves the list unfiltered.
            Assert.Equal(3, k.DataGrid検索.Rows.Count)
            k.Text受付年月日２.Text = "2024/06/30"
            k.Button検索.PerformClick()
            ' From 2024/02/01 to 2024/06/30 the list is A-002 and B-010.
            Assert.Equal({"A-002", "B-010"}, Listed(k))
        End Using
    End Sub

    <Fact>
    Public Sub RowClick_ThenShow_OpensThatRecord()
        Using d As New Dialogs()
            Dim k = OpenKensaku(d)
            k.Radio降順.Checked = True
            Assert.Equal({"B-010", "A-002", "A-001"}, Listed(k))
            k.DataGrid検索.CurrentCell = k.DataGrid検索.Rows(1).Cells(0)
            ' In descending order row 1 is A-002. The click handler is called directly with row 1,
            ' as a click on that row would call it, before Button表示.
            k.GetType().GetMethod("DataGrid検索_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(k, {k.DataGrid検索, New DataGridViewCellEventArgs(0, 1)})
            k.Button表示.PerformClick()
            Dialogs.Pump()
            Assert.True(k.IsDisposed)
            Assert.Equal("2", KankyoSettei(64))
            Dim f = WellaRa.My.MyProject.Forms.DBnomoto
            Assert.True(f.Visible)
            Assert.Equal("A-002", f.Text設計番号.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Close_AfterASearchThatFoundNothing()
        Using d As New Dialogs(), errs As New Errors()
            Dim k = OpenKensaku(d)
            k.Check工事名称.Checked = True
            k.Text工事名称.Text = "該当なし"
            k.Button検索.PerformClick()
            ' bMark is set to 10 before closing, and the close after an empty search then shows
            ' the trial message and enables the menu again.
            bMark = 10                 'the tenth record chosen before
            k.Button終了.PerformClick()
            Dialogs.Pump()
            Assert.True(d.Saw("体験版の場合"))
            Assert.True(k.IsDisposed)
            Assert.Empty(errs.Seen)
            Assert.True(WellaRa.My.MyProject.Forms.M_Menu.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub InitialForm_ResetsTheSize()
        Using d As New Dialogs()
            Dim k = OpenKensaku(d)
            k.Height = 300
            k.Button初期フォーム.PerformClick()
            ' The reset brings the form back to 501 high and column 5 back to 250 wide.
            Assert.Equal(501, k.Height)
            Assert.Equal(250, k.DataGrid検索.Columns(5).Width)
        End Using
    End Sub

    <Fact>
    Public Sub Print_RefusedInTheTrial_PreviewTenAPage()
        Using d As New Dialogs()
            Dim k = OpenKensaku(d)
            Dim pages = 0
            ' The handler counts rendered pages. The trial refusal leaves it at 0, and the preview
            ' of three records renders 1 page.
            AddHandler k.PrintDocument1.PrintPage, Sub() pages += 1
            k.Button印刷.PerformClick()
            Assert.True(k.Panel印刷.Visible)
            k.Radio表示印刷.Checked = True
            k.Button印刷印刷.PerformClick()
            Assert.True(d.Saw("体験版の場合、印刷を制限します"))
            Assert.Equal(0, pages)
            k.Radio表示プレビュー.Checked = True
            Assert.NotNull(WhileShown(Of PrintPreviewDialog)(Sub() k.Button印刷印刷.PerformClick()))
            Assert.Equal(1, pages)
            k.Button戻る.PerformClick()
            ' Button戻る enables the grid again after the print panel.
            Assert.True(k.DataGrid検索.Enabled)
        End Using
    End Sub
End Class
