' Adds single rows to Access databases through the Jet OLE DB provider and lets the user browse
' one of three folders. Each insert routine copies the leading entries of the shared WorkData
' array into WorkDbData, turning DBNull into empty strings. It then builds a parameterised INSERT,
' opens a fresh connection just long enough to execute it, and disposes the command and
' connection. ＤＢ１追加 leaves building the command to DBnomoto.業務記録追加準備, while the others write their
' own SQL. Any runtime error jumps to the ErrorTrap label, which disposes the objects and sets
' HenkanChk to True instead of raising, so a failed insert shows only through that flag.
Partial Public Class DBkankyo
    Inherits System.Windows.Forms.Form

#Region "データベース追加 Ｖer15"
    Private Sub ＤＢ１追加()            '業務記録（WorkData の番号 = 列の番号）
        Dim CN As System.Data.OleDb.OleDbConnection
        On Error GoTo ErrorTrap
        ' Copies 89 values, indexes 0 to 88. A shorter WorkData raises an index error, which lands
        ' in ErrorTrap and sets HenkanChk without inserting anything.
        For i2 As Integer = 0 To 88
            If IsDBNull(WorkData(i2)) = True Then
                WorkDbData(i2) = ""
            Else
                WorkDbData(i2) = WorkData(i2)
            End If
        Next i2

        ' The connection is only created here. It is opened after the command is fully built, so
        ' the database file is held open for one statement only.
        CN = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim Kensaku As System.Data.OleDb.OleDbCommand = CN.CreateCommand()

        ' The SQL text, and the number and order of its parameters, come from DBnomoto.業務記録追加準備
        ' working on WorkDbData.
        DBnomoto.業務記録追加準備(Kensaku, WorkDbData)
        CN.Open()
        Kensaku.ExecuteNonQuery()
        CN.Close()
        Kensaku.Dispose()
        CN.Dispose()

        Exit Sub
ErrorTrap:
        ' Kensaku is declared after On Error, so it is Nothing if the failure happens before
        ' CreateCommand returns; the checks avoid a second error inside the trap. Disposing the
        ' connection also closes it if the error skipped CN.Close.
        If Kensaku IsNot Nothing Then Kensaku.Dispose()
        If CN IsNot Nothing Then CN.Dispose()
        ' This method only ever sets the flag to True and never clears it.
        HenkanChk = True
    End Sub

    Private Sub ＤＢ２追加()            '元請業者名簿        Ver14    2013.04.11)
        Dim CN As System.Data.OleDb.OleDbConnection
        On Error GoTo ErrorTrap
        For i2 As Integer = 0 To 4
            If IsDBNull(WorkData(i2)) = True Then
                WorkDbData(i2) = ""
            Else
                WorkDbData(i2) = WorkData(i2)
            End If
        Next i2

        CN = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim Kensaku As System.Data.OleDb.OleDbCommand = CN.CreateCommand()

        ' The column list must stay in the same order as WorkDbData indexes 0 to 4.
        Kensaku.CommandText = "insert into 元請業者 ( 元請業者名, 電話番号, FAX番号, 郵便番号, 住所) " & _
                         " values ( ?, ?, ?, ?, ?)"
        ' OleDb binds "?" markers by position, not by name. The loop order is therefore what maps
        ' index 0 to 元請業者名 and index 4 to 住所.
        For p As Integer = 0 To 4
            Kensaku.Parameters.AddWithValue("?", WorkDbData(p))
        Next p
        CN.Open()
        Kensaku.ExecuteNonQuery()
        CN.Close()
        Kensaku.Dispose()
        CN.Dispose()

        Exit Sub
ErrorTrap:
        If Kensaku IsNot Nothing Then Kensaku.Dispose()
        If CN IsNot Nothing Then CN.Dispose()
        HenkanChk = True
    End Sub

    Private Sub ＤＢ３追加()            '施工業者名簿                                       Ver14    2013.04.11)
        Dim CN As System.Data.OleDb.OleDbConnection
        On Error GoTo ErrorTrap
        For i2 As Integer = 0 To 4
            If IsDBNull(WorkData(i2)) = True Then
                WorkDbData(i2) = ""
            Else
                WorkDbData(i2) = WorkData(i2)
            End If
        Next i2

        CN = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務記録3.mdb")
        Dim Kensaku As System.Data.OleDb.OleDbCommand = CN.CreateCommand()

        ' Same positional binding as the 元請業者 insert: indexes 0 to 4 map in order to 施工業者名 through
        ' 住所.
        Kensaku.CommandText = "insert into 施工業者 ( 施工業者名, 電話番号, FAX番号, 郵便番号, 住所) " & _
                         " values ( ?, ?, ?, ?, ?)"
        For p As Integer = 0 To 4
            Kensaku.Parameters.AddWithValue("?", WorkDbData(p))
        Next p
        CN.Open()
        Kensaku.ExecuteNonQuery()
        CN.Close()
        Kensaku.Dispose()
        CN.Dispose()

        Exit Sub
ErrorTrap:
        If Kensaku IsNot Nothing Then Kensaku.Dispose()
        If CN IsNot Nothing Then CN.Dispose()
        HenkanChk = True
    End Sub


    Private Sub ＤＢ４追加()                                                          'Ver14    2013.04.11)
        Dim CN As System.Data.OleDb.OleDbConnection
        On Error GoTo ErrorTrap
        For i2 As Integer = 0 To 1
            If IsDBNull(WorkData(i2)) = True Then
                WorkDbData(i2) = ""
            Else
                WorkDbData(i2) = WorkData(i2)
            End If
        Next i2

        ' Unlike the routines above, this one writes to the separate file 業務日報ＤＢ3.mdb, and it uses
        ' only the first two WorkDbData entries.
        CN = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\業務日報ＤＢ3.mdb")
        Dim Kensaku As System.Data.OleDb.OleDbCommand = CN.CreateCommand()

        Kensaku.CommandText = "insert into 業務日報ＤＢ ( 設計番号, 工事名称) " & _
                         "values ( ?, ?)"
        Kensaku.Parameters.AddWithValue("?", WorkDbData(0))
        Kensaku.Parameters.AddWithValue("?", WorkDbData(1))
        CN.Open()
        Kensaku.ExecuteNonQuery()
        CN.Close()
        Kensaku.Dispose()
        CN.Dispose()

        Exit Sub
ErrorTrap:
        If Kensaku IsNot Nothing Then Kensaku.Dispose()
        If CN IsNot Nothing Then CN.Dispose()
        HenkanChk = True
    End Sub

    Private Sub ＤＢ５追加()            '作業日報    Ver14    2013.05.01)
        Dim CN As System.Data.OleDb.OleDbConnection
        On Error GoTo ErrorTrap
        For i2 As Integer = 0 To 3
            If IsDBNull(WorkData(i2)) = True Then
                WorkDbData(i2) = ""
            Else
                WorkDbData(i2) = WorkData(i2)
            End If
        Next i2

        ' The target file name comes from DBfilename rather than a fixed name, so it must be set
        ' before this runs.
        CN = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DATADRIVE & "\" & DBfilename)
        Dim Kensaku As System.Data.OleDb.OleDbCommand = CN.CreateCommand()

        ' Four INSERT variants leave out 年月日 when index 0 is empty and メモ when index 3 is empty,
        ' so those columns get their database defaults instead of an empty string. For example,
        ' ("", title, writer, "note") produces the three-column insert of 表題, 記入者 and メモ with
        ' parameters 1, 2 and 3.
        If WorkDbData(0) <> "" Then                                                                                                                             'Ver12       2012.04.24)
            If WorkDbData(3) = "" Then
                Kensaku.CommandText = "insert into 業務日報 ( 年月日, 表題, 記入者) " & _
                                             " values ( ?, ?, ?)"
                Kensaku.Parameters.AddWithValue("?", WorkDbData(0))
                Kensaku.Parameters.AddWithValue("?", WorkDbData(1))
                Kensaku.Parameters.AddWithValue("?", WorkDbData(2))
            Else
                Kensaku.CommandText = "insert into 業務日報 ( 年月日, 表題, 記入者, メモ) " & _
                                           " values ( ?, ?, ?, ?)"
                Kensaku.Parameters.AddWithValue("?", WorkDbData(0))
                Kensaku.Parameters.AddWithValue("?", WorkDbData(1))
                Kensaku.Parameters.AddWithValue("?", WorkDbData(2))
                Kensaku.Parameters.AddWithValue("?", WorkDbData(3))
            End If
        Else
            If WorkDbData(3) = "" Then
                Kensaku.CommandText = "insert into 業務日報 ( 表題, 記入者) " & _
                                           " values ( ?, ?)"
                Kensaku.Parameters.AddWithValue("?", WorkDbData(1))
                Kensaku.Parameters.AddWithValue("?", WorkDbData(2))
            Else
                Kensaku.CommandText = "insert into 業務日報 ( 表題, 記入者, メモ) " & _
                                           " values ( ?, ?, ?)"
                Kensaku.Parameters.AddWithValue("?", WorkDbData(1))
                Kensaku.Parameters.AddWithValue("?", WorkDbData(2))
                Kensaku.Parameters.AddWithValue("?", WorkDbData(3))
            End If
        End If

        CN.Open()
        Kensaku.ExecuteNonQuery()
        CN.Close()
        Kensaku.Dispose()
        CN.Dispose()

        Exit Sub
ErrorTrap:
        If Kensaku IsNot Nothing Then Kensaku.Dispose()
        If CN IsNot Nothing Then CN.Dispose()
        HenkanChk = True
    End Sub

#End Region

#Region "フォルダー内容確認              Ver14,16,18      2014.11.10Ver18"


    ''' <summary>
    ''' Shared by three buttons. Each button's Tag picks which folder the file dialog opens in, and
    ''' the dialog is used only for looking.
    ''' </summary>
    Private Sub ＤＢⅢフォルダ内確認_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button現在フォルダ.Click, Buttonデフォルトフォルダ.Click, Button本体フォルダ.Click
        Dim ReturnValue As DialogResult

        ' Tag is read late-bound from sender. A value other than 1, 2 or 3 shows no message, and
        ' the dialog keeps the directory, title and filter left from its previous use.
        Select Case sender.tag
            Case 1
                MessageBox.Show("ＤＢⅢの起動フォルダの内容を表示します。" + Chr(13) + Chr(13) + "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 2
                MessageBox.Show("デフォルトＤＡＴＡフォルダの内容を表示します。" + Chr(13) + Chr(13) + "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 3
                MessageBox.Show("現在のＤＡＴＡフォルダの内容を表示します。" + Chr(13) + Chr(13) + "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case Else
        End Select

        Panel1.Enabled = False

        'ダイアログのフィルタ，ディレクトリ等の設定
        OpenFileDialog1.Multiselect = False            '複数のファイルの選択
        OpenFileDialog1.AddExtension = True          '拡張子の自動追加
        OpenFileDialog1.CheckFileExists = True       '存在しないファイルの名前が指定された場合の警告メッセージ表示
        OpenFileDialog1.ValidateNames = True         '有効なWin32ファイル名のみ受け付ける
        If sender.tag = 1 Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.Title = "ＤＢⅢフォルダ内確認"
            ' The filter *.* lists every file; the text before the bar is only its label in the
            ' dialog.
            OpenFileDialog1.Filter = "ＤＢⅢフォルダ|*.*"

        ElseIf sender.tag = 2 Then
            OpenFileDialog1.InitialDirectory = KihonFolder
            OpenFileDialog1.Title = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ内確認"
            OpenFileDialog1.Filter = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ|*.*"
        ElseIf sender.tag = 3 Then
            OpenFileDialog1.InitialDirectory = DATADRIVE
            OpenFileDialog1.Title = "現在のDATAﾌｫﾙﾀﾞ内確認"
            OpenFileDialog1.Filter = "現在のDATAﾌｫﾙﾀﾞ|*.*"

        End If

        ' Clears any name left from an earlier use of the same dialog component.
        OpenFileDialog1.FileName = ""
        ReturnValue = OpenFileDialog1.ShowDialog()

        If ReturnValue = Windows.Forms.DialogResult.OK Then
        End If

        Panel1.Enabled = True
    End Sub
#End Region

End Class
