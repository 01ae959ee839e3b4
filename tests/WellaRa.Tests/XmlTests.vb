' The XML import XMLyomokomi (新確認申請 data), opened from DBgyosya (新確認読) and from
' DBnomoto (XML 読込) as the program does.
Imports System.IO
Imports System.Xml
Imports Xunit
Imports WellaRa

''' <summary>
''' After each test Dispose quits the program, so the next test starts it again.
''' </summary>
Public Class XmlTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    ''' <summary>The elements that Data_Read reads, in the order of its 25 values (slot 11 from two).</summary>
    Private Shared ReadOnly Paths() As String = {
        "第二面/備考/建築物の名称", "第二面/建築主リスト/建築主/郵便番号", "第二面/建築主リスト/建築主/住所",
        "第二面/建築主リスト/建築主/氏名", "第二面/建築主リスト/建築主/電話番号",
        "第三面1/地名地番情報/地名地番", "第三面1/地名地番情報/住居表示", "第三面1/敷地面積/敷地面積の合計/面積1",
        "第三面1/敷地面積/敷地面積情報リスト/敷地面積情報/用途地域等", "第三面1/防火地域/防火地域区分リスト/防火地域区分",
        "第三面1/主要用途/用途内容", "第三面1/建築物の高さ等/構造/主構造/構造区分", "第三面1/工事種別1/工事種別区分1",
        "第三面1/建築面積情報/建築面積/申請部分", "第三面1/建築面積情報/建築面積/申請以外の部分",
        "第三面1/延べ面積情報1/建築物全体/申請部分", "第三面1/延べ面積情報1/建築物全体/申請以外の部分",
        "第二面/設計者リスト/設計者/建築士基本情報/建築士事務所/建築士事務所名",
        "第二面/設計者リスト/設計者/建築士基本情報/電話番号", "第二面/設計者リスト/設計者/建築士基本情報/郵便番号",
        "第二面/設計者リスト/設計者/建築士基本情報/所在地",
        "第二面/工事施工者リスト/工事施工者/営業所/営業所名", "第二面/工事施工者リスト/工事施工者/電話番号",
        "第二面/工事施工者リスト/工事施工者/郵便番号", "第二面/工事施工者リスト/工事施工者/所在地"}

    ''' <summary>
    ''' Values for the 25 paths in the same order; index 11 holds the structure only, and the
    ''' preview adds the floors to it.
    ''' </summary>
    Private Shared ReadOnly Full() As String = {
        "佐藤邸新築工事", "260-0001", "千葉県千葉市中央区1-1", "佐藤次郎", "043-111-1111",
        "千葉市中央区1番1", "中央1-1-1", "200.5", "第一種住居地域", "準防火地域",
        "一戸建ての住宅", "木造", "新築", "80.25", "0", "150.75", "0",
        "丁設計事務所", "03-5555-5555", "100-0005", "東京都千代田区5-5",
        "戊工務店", "043-666-6666", "260-0006", "千葉県千葉市6-6"}

    ''' <summary>A 申請書データ.xml with the values given (Nothing leaves the element out).</summary>
    Private Shared Sub WriteXml(file As String, values() As String, Optional floors As String = Nothing)
        ' Builds the element tree from the slash paths, creating each level once and reusing it
        ' for paths that share a prefix.
        Dim doc As New XmlDocument
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        Dim root = doc.AppendChild(doc.CreateElement("申請書データ"))
        ' Zip pairs path i with value i and stops at the shorter array, so a shorter values array
        ' leaves the last paths unwritten.
        Dim all = Paths.Zip(values, Function(p, v) Tuple.Create(p, v)).ToList()
        ' The floors go into their own element, which the preview joins with the structure in slot
        ' 11: 木造 and 2 show as "木造 2階建".
        If floors IsNot Nothing Then all.Add(Tuple.Create("第三面1/建築物の高さ等/階数/地上/申請に係る建築物", floors))
        For Each entry In all
            ' A Nothing value skips the whole path, so the element is missing from the file rather
            ' than empty.
            If entry.Item2 Is Nothing Then Continue For
            Dim node As XmlNode = root
            For Each name In entry.Item1.Split("/"c)
                ' An existing child is reused when found; If evaluates AppendChild only when
                ' SelectSingleNode returns Nothing, so 第二面 and the lists under it are created
                ' once.
                node = If(node.SelectSingleNode(name), node.AppendChild(doc.CreateElement(name)))
            Next
            node.InnerText = entry.Item2
        Next
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        doc.Save(file)
    End Sub

    ''' <summary>The values the preview shows (the second column of its 25 rows).</summary>
    Private Shared Function Preview(x As XMLyomokomi) As String()
        ' Rows without a second column give Nothing, which tells a cleared preview apart from an
        ' element read as "".
        Return x.ListView2.Items.Cast(Of ListViewItem)().Select(Function(r) If(r.SubItems.Count > 1, r.SubItems(1).Text, Nothing)).ToArray()
    End Function

    ''' <summary>DBgyosya (施工業者) opened from DBnomoto, then its 新確認読, with the 新確認申請 folder set.</summary>
    Private Shared Function FromGyosya(d As Dialogs, ByRef g As DBgyosya, folder As String) As XMLyomokomi
        ' DBgyosya comes back through ByRef g, so the test can check that it is disabled while the
        ' import is open and filled afterwards.
        g = Sekou(Nomoto(d), "", "")
        ' Set after DBgyosya opens and before the click, so the import's folder list starts at the
        ' given folder.
        Sinsei1_DRIVE = folder           '環境設定 KankyoSettei(11), as 登録 sets it
        g.Button読込XML.PerformClick()
        Dialogs.Pump()
        Return WellaRa.My.MyProject.Forms.XMLyomokomi
    End Function

    <Fact>
    Public Sub Browse_LoadsTheDataOfAFolder_TheNextFolderShowsItsOwn()
        Dim bukken = Path.GetDirectoryName(HomeFile("物件データ", "x"))
        WriteXml(Path.Combine(bukken, "佐藤邸", "確認申請書_建築物_00", "申請書データ.xml"), Full, "2")
        ' fewer copies Full, changes two values and removes eight elements; the contractor values
        ' stay as they are.
        Dim fewer = CType(Full.Clone(), String())
        fewer(0) = "鈴木邸増築工事" : fewer(3) = "鈴木花子"
        For Each i In {2, 4, 6, 9, 14, 16, 19, 20}
            fewer(i) = Nothing
        Next
        WriteXml(Path.Combine(bukken, "鈴木邸", "確認申請書_建築物_01", "申請書データ.xml"), fewer)
        Using d As New Dialogs()
            Dim g As DBgyosya = Nothing
            Dim x = FromGyosya(d, g, bukken)
            ' The calling form is disabled while the import form is open.
            Assert.False(g.Enabled)
            Assert.Equal(bukken, x.DirListBox1.Path)
            ' Nothing has been read yet, so writing is off.
            Assert.False(x.Button書込DB.Enabled)

            x.DirListBox1.Path = Path.Combine(bukken, "佐藤邸")
            ' Entering the first folder ends one level deeper, in its only subfolder 確認申請書_建築物_00,
            ' and the file there is loaded.
            Assert.Equal(Path.Combine(bukken, "佐藤邸", "確認申請書_建築物_00"), x.DirListBox1.Path)
            Dim shown = Preview(x)
            ' Slot 11 is checked on its own below, because it joins the structure with the floors.
            Assert.Equal(Full.Take(11), shown.Take(11))
            Assert.Equal("木造 2階建", shown(11))
            Assert.Equal(Full.Skip(12), shown.Skip(12))
            Assert.Equal("申請書データ.xml", x.ListView1.Items(0).Text)
            Assert.True(x.Button書込DB.Enabled)

            ' the user goes back up: the preview is cleared
            x.DirListBox1.Path = bukken
            ' Back at the top folder there is no file: the button is off and no row has a value.
            Assert.False(x.Button書込DB.Enabled)
            Assert.All(Preview(x), Sub(v) Assert.Null(v))

            ' and into the other one: its own values, and none of the first file's
            x.DirListBox1.Path = Path.Combine(bukken, "鈴木邸")
            shown = Preview(x)
            Assert.Equal("鈴木邸増築工事", shown(0))
            Assert.Equal("鈴木花子", shown(3))
            ' There is no floors element, so slot 11 shows the structure alone.
            Assert.Equal("木造", shown(11))
            For Each i In {2, 4, 6, 9, 14, 16, 19, 20}
                ' Missing elements show as "" and not as the first file's values, so nothing
                ' carries over from the earlier read.
                Assert.Equal("", shown(i))
            Next

            ' DB書込 fills DBgyosya's boxes with the contractor of the file (施工業者)
            d.Answer(DialogResult.Yes)
            x.Button書込DB.PerformClick()
            Dialogs.Pump()
            Assert.True(x.IsDisposed)
            Assert.True(g.Enabled)
            Assert.Equal("戊工務店", g.Text業者名.Text)
            Assert.Equal("043-666-6666", g.Text業者電話.Text)
            Assert.Equal("260-0006", g.Text業者郵便番号.Text)
            Assert.Equal("千葉県千葉市6-6", g.Text業者住所.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Read_RefusesAnotherFile_ReadsAgainAfterClearing()
        Dim folder = Path.GetDirectoryName(HomeFile("物件データ", "確認申請書_建築物_02", "x"))
        WriteXml(Path.Combine(folder, "申請書データ.xml"), Full)
        WriteXml(Path.Combine(folder, "控え.xml"), Full)
        Using d As New Dialogs()
            Dim g As DBgyosya = Nothing
            Dim x = FromGyosya(d, g, folder)
            ' Sorted before comparing, so the test does not depend on the order the list shows.
            Assert.Equal({"控え.xml", "申請書データ.xml"}, x.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).OrderBy(Function(n) n).ToArray())
            ' Selecting an item does not raise Click, so pick selects the row and then invokes the
            ' form's private ListView1_Click through reflection.
            Dim pick = Sub(name As String)
                           For Each r As ListViewItem In x.ListView1.Items
                               r.Selected = (r.Text = name)
                           Next
                           x.GetType().GetMethod("ListView1_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(x, {x.ListView1, EventArgs.Empty})
                       End Sub

            pick("控え.xml")
            x.Button読込.PerformClick()
            ' Only a file named 申請書データ.xml is read; any other name is refused with a message.
            Assert.True(d.Saw("「申請書データ.xml」ファイルではありません"))
            Assert.False(x.Button書込DB.Enabled)

            pick("申請書データ.xml")
            x.Button読込.PerformClick()
            Assert.Equal("佐藤邸新築工事", Preview(x)(0))

            x.Button読込クリア.PerformClick()
            Assert.Null(Preview(x)(0))
            ' Typing the name into TextBox1 is enough to read the file without a selected row.
            x.TextBox1.Text = "申請書データ.xml"
            x.Button読込.PerformClick()
            Assert.Equal("佐藤邸新築工事", Preview(x)(0))
            Assert.True(x.Button書込DB.Enabled)

            ' A file cut short is reported, and nothing read can be written.
            File.WriteAllText(Path.Combine(folder, "申請書データ.xml"), "<申請書データ><第二面>")
            ' Cleared first, so the earlier good read does not leave writing on.
            x.Button読込クリア.PerformClick()
            pick("申請書データ.xml")
            x.Button読込.PerformClick()
            Assert.True(d.Saw("「申請書データ.xml」を、読み込めません"))
            Assert.False(x.Button書込DB.Enabled)
        End Using
    End Sub
End Class
