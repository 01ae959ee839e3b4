' Test helpers: the data that WellaRa leaves for BelviZo, and ways to drive and read the form.
' The settings folder is $HOME/ZootDB3 with ＤＢ環境設定.dat (slot 10: the data folder); the data
' folder holds 業務日報ＤＢ3.mdb and DBG<設計番号>.mdb, copied from the templates in the output folder
' as WellaRa's start and record form copy them.
Imports System.Reflection
Imports Mono.Data.Sqlite

Friend Module GymData

    Friend ReadOnly Kihon As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "ZootDB3")
    Friend ReadOnly Data As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "ZootDATA")
    Friend ReadOnly ListDb As String = IO.Path.Combine(Data, "業務日報ＤＢ3.mdb")
    Friend ReadOnly HandOff As String = IO.Path.Combine(IO.Path.GetTempPath(), "WORKGYM3.DAT")

    ''' <summary>Fresh settings and data folders, with these projects ("番号|名称") in the project list.</summary>
    Friend Sub Prepare(ParamArray projects() As String)
        For Each folder In {Kihon, Data}
            If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
            IO.Directory.CreateDirectory(folder)
        Next
        If IO.File.Exists(HandOff) Then IO.File.Delete(HandOff)
        Dim settings(200) As String
        settings(10) = Data
        Dim n As Integer = FreeFile()
        FileOpen(n, IO.Path.Combine(Kihon, "ＤＢ環境設定.dat"), OpenMode.Binary, OpenAccess.Write)
        FilePut(n, settings)
        FileClose(n)
        IO.File.Copy(Template("業務日報ＤＢ3DF.mdb"), ListDb)
        For Each p In projects
            Dim parts = p.Split("|"c)
            Exec(ListDb, "INSERT INTO 業務日報ＤＢ ( 設計番号, 工事名称) values ( ?, ?)", parts(0), parts(1))
        Next
    End Sub

    Friend Function Template(name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
    End Function

    Friend Function ProjectDb(number As String) As String
        Return IO.Path.Combine(Data, "DBG" & number & ".mdb")
    End Function

    ''' <summary>The project's database from the template, with entries "yyyy/MM/dd|表題|記入者|メモ".</summary>
    Friend Sub AddProjectDb(number As String, ParamArray entries() As String)
        IO.File.Copy(Template("業務日報3DF.mdb"), ProjectDb(number))
        For Each e In entries
            Dim parts = e.Split("|"c)
            Exec(ProjectDb(number), "insert into 業務日報 ( 年月日, 表題, 記入者, メモ) values ( ?, ?, ?, ?)",
                 Date.Parse(parts(0)), parts(1), parts(2), parts(3))
        Next
    End Sub

    Friend Sub Exec(file As String, sql As String, ParamArray values() As Object)
        Using c As New SqliteConnection("Data Source=" & file), cmd = c.CreateCommand()
            c.Open()
            cmd.CommandText = sql
            For Each v In values
                cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The rows as text, fields joined with "|"; dates as yyyy/MM/dd, NULL as "".</summary>
    Friend Function Query(file As String, sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Using c As New SqliteConnection("Data Source=" & file), cmd = c.CreateCommand()
            c.Open()
            cmd.CommandText = sql
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim fields As New List(Of String)
                    For i = 0 To r.FieldCount - 1
                        fields.Add(If(TypeOf r(i) Is Date, CDate(r(i)).ToString("yyyy/MM/dd"), r(i).ToString()))
                    Next
                    rows.Add(String.Join("|", fields))
                End While
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>A grid's rows as the user sees them, cells joined with "|".</summary>
    Friend Function Shown(grid As DataGridView) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(
            Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.FormattedValue.ToString()))).ToList()
    End Function

    ''' <summary>Starts BelviZo's window as its Sub Main does.</summary>
    Friend Function Start() As BelviZo.GyomuNippoh
        Dim f As New BelviZo.GyomuNippoh()
        f.Show()
        Dialogs.Pump()
        Return f
    End Function

    ''' <summary>A click on a row of a grid: the row becomes current and CellClick is raised.</summary>
    Friend Sub ClickRow(grid As DataGridView, row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(0)
        grid.Rows(row).Selected = True
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(grid, {New DataGridViewCellEventArgs(0, row)})
        Dialogs.Pump()
    End Sub

    Friend Function Lock(name As String) As String
        Return IO.Path.Combine(Data, name & ".$$$")
    End Function
End Module
