' Stand-in for System.Data.OleDb (Microsoft Jet 4.0), compiled into BelviZo and WellaRa.
' Mono's OleDb throws NotImplementedException and there is no Jet engine here, so these classes
' hand the work on to Mono.Data.Sqlite (Debian: libmono-sqlite4.0-cil): the .mdb files keep their
' names and paths and are SQLite databases (made from the scripts in 003_WellaRa/src/Schema).
' Only the members that the two programs call. Like Jet, `?` parameters are bound by position
' (their names carry no meaning), a missing database file fails at Open, and a String bound to a
' date column is stored as that date.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>"Provider=Microsoft.Jet.OLEDB.4.0;Data Source=path" on an SQLite file.</summary>
    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim path As String = ""
            For Each part As String In connectionString.Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(part.Substring(0, eq).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    path = part.Substring(eq + 1).Trim()
                End If
            Next
            ' The code joins its paths with "\"; SQLite opens the file itself, past MONO_IOMAP.
            path = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Inner = New SqliteConnection("Data Source=" & path & ";FailIfMissing=True")
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Me)
        End Function

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend ReadOnly Connection As OleDbConnection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Sub New(ByVal owner As OleDbConnection)
            Connection = owner
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>The SQLite command for the open connection, with the values bound to the ? marks in order.</summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim cmd As SqliteCommand = Connection.Inner.CreateCommand()
            cmd.CommandText = CommandText
            Dim marks As List(Of Integer) = MarkPositions(CommandText)
            Dim columns As List(Of String) = Nothing
            Dim dates As List(Of String) = Nothing
            For i As Integer = 0 To Math.Min(marks.Count, Parameters.Values.Count) - 1
                Dim value As Object = Parameters.Values(i)
                ' Jet stores a string bound for a date column as that date (and refuses one that is none).
                ' The columns and the table's date columns are looked up once, for the first string bound.
                If TypeOf value Is String AndAlso columns Is Nothing Then
                    columns = MarkColumns(CommandText, marks)
                    dates = DateColumns(CommandText)
                End If
                If TypeOf value Is String AndAlso columns(i) IsNot Nothing AndAlso dates.Contains(columns(i)) Then
                    value = CDate(value)
                End If
                cmd.Parameters.Add(New SqliteParameter() With {.Value = If(value, DBNull.Value)})
            Next
            Return cmd
        End Function

        ''' <summary>Where the ? marks stand, outside quoted text.</summary>
        Private Shared Function MarkPositions(ByVal sql As String) As List(Of Integer)
            Dim marks As New List(Of Integer)
            Dim quoted As Boolean = False
            For i As Integer = 0 To sql.Length - 1
                If sql(i) = "'"c Then
                    quoted = Not quoted
                ElseIf sql(i) = "?"c AndAlso Not quoted Then
                    marks.Add(i)
                End If
            Next
            Return marks
        End Function

        ''' <summary>The column each ? mark is bound for: by place in an INSERT, else the name compared with it.</summary>
        Private Shared Function MarkColumns(ByVal sql As String, ByVal marks As List(Of Integer)) As List(Of String)
            Dim columns As New List(Of String)
            Dim insert As Match = Regex.Match(sql, "^\s*INSERT\s+INTO\s+[^\s(]+\s*\(([^)]*)\)\s*VALUES\s*\(([^)]*)\)", RegexOptions.IgnoreCase)
            If insert.Success Then
                Dim names() As String = insert.Groups(1).Value.Split(","c)
                Dim values() As String = insert.Groups(2).Value.Split(","c)
                For i As Integer = 0 To values.Length - 1
                    If values(i).Trim() = "?" Then columns.Add(If(i < names.Length, names(i).Trim(), Nothing))
                Next
            End If
            For i As Integer = columns.Count To marks.Count - 1
                Dim before As Match = Regex.Match(sql.Substring(0, marks(i)), "([^\s=<>(),]+)\s*(=|<>|<=|>=|<|>|\bLIKE)\s*$", RegexOptions.IgnoreCase)
                columns.Add(If(before.Success, before.Groups(1).Value, Nothing))
            Next
            Return columns
        End Function

        ''' <summary>The date columns of the table that the statement names.</summary>
        Private Function DateColumns(ByVal sql As String) As List(Of String)
            Dim dates As New List(Of String)
            Dim table As Match = Regex.Match(sql, "\b(?:INTO|UPDATE|FROM)\s+([^\s(,;]+)", RegexOptions.IgnoreCase)
            If Not table.Success Then Return dates
            Using info As SqliteCommand = Connection.Inner.CreateCommand()
                info.CommandText = "PRAGMA table_info(""" & table.Groups(1).Value.Replace("""", """""") & """)"
                Using reader As SqliteDataReader = info.ExecuteReader()
                    While reader.Read()
                        Dim type As String = reader("type").ToString().ToUpperInvariant()
                        If type.Contains("DATE") OrElse type.Contains("TIME") Then dates.Add(reader("name").ToString())
                    End While
                End Using
            End Using
            Return dates
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>Adds a value for the next ? mark; the name is not used, as with Jet.</summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly selectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.selectCommand = selectCommand
        End Sub

        ''' <summary>Runs the command into the table, opening a closed connection and closing it again.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim inner As SqliteConnection = selectCommand.Connection.Inner
            Dim opened As Boolean = inner.State <> ConnectionState.Open
            If opened Then inner.Open()
            Try
                Using cmd As SqliteCommand = selectCommand.ToSqlite(), adapter As New SqliteDataAdapter(cmd)
                    Return adapter.Fill(dataTable)
                End Using
            Finally
                If opened Then inner.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
