' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (DriveListBox, DirListBox, FileListBox), which no
' registry serves and Mono lacks. Small working list boxes over System.IO with only the members the suite calls.
' This host has no drive letters: the file system's root is the one drive.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Lists the drives; here the one root. Drive takes a path and keeps its drive.</summary>
    Public Class DriveListBox
        Inherits ComboBox

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            ' Only the root of the current folder is listed. The compatibility DriveListBox lists
            ' every drive of the machine.
            Items.Add(RootOf(Directory.GetCurrentDirectory()))
            SelectedIndex = 0
        End Sub

        Friend Shared Function RootOf(ByVal p As String) As String
            Return Path.GetPathRoot(Path.GetFullPath(DirListBox.Normalize(p)))
        End Function

        Public Property Drive() As String
            Get
                Return CStr(SelectedItem)
            End Get
            Set(ByVal value As String)
                Dim root As String = RootOf(value)
                ' A root the list lacks is added and then selected.
                If Not Items.Contains(root) Then Items.Add(root)
                SelectedItem = root   'raises SelectedIndexChanged only when the drive changes
            End Set
        End Property
    End Class

    ''' <summary>Lists the folders of Path (its parents, then its subfolders); a double-click enters a folder.</summary>
    Public Class DirListBox
        Inherits ListBox

        Public Event Change As EventHandler
        Private _path As String = Directory.GetCurrentDirectory()
        Private ReadOnly folders As New List(Of String)

        Public Sub New()
            IntegralHeight = False
            ReList()
        End Sub

        Friend Shared Function Normalize(ByVal p As String) As String
            If p Is Nothing OrElse p = "" Then Return Directory.GetCurrentDirectory()
            If IO.Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\"c, "/"c)
            Return p
        End Function

        ''' <summary>The existing folder that a Path value names, in full, without a trailing separator but at a root.</summary>
        Friend Shared Function Folder(ByVal value As String) As String
            Dim full As String = IO.Path.GetFullPath(Normalize(value))
            If full.Length > IO.Path.GetPathRoot(full).Length Then full = full.TrimEnd(IO.Path.DirectorySeparatorChar)
            If Not Directory.Exists(full) Then Throw New DirectoryNotFoundException("Path not found: " & value)
            Return full
        End Function

        Public Property Path() As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                Dim full As String = Folder(value)
                If full = _path Then Return
                _path = full
                ReList()
                RaiseEvent Change(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub ReList()
            folders.Clear()
            Dim chain As New List(Of String)
            Dim d As DirectoryInfo = New DirectoryInfo(_path)
            Do While d IsNot Nothing
                chain.Insert(0, d.FullName)
                d = d.Parent
            Loop
            BeginUpdate()
            Items.Clear()
            For i As Integer = 0 To chain.Count - 1
                folders.Add(chain(i))
                Items.Add(New String(" "c, i * 2) & If(i = 0, chain(i), IO.Path.GetFileName(chain(i))))
            Next
            Dim subs As New List(Of String)
            Try
                subs.AddRange(Directory.GetDirectories(_path))
            Catch ex As UnauthorizedAccessException
            End Try
            subs.Sort(StringComparer.OrdinalIgnoreCase)
            For Each s As String In subs
                folders.Add(s)
                Items.Add(New String(" "c, chain.Count * 2) & IO.Path.GetFileName(s))
            Next
            SelectedIndex = chain.Count - 1
            EndUpdate()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            If SelectedIndex >= 0 AndAlso SelectedIndex < folders.Count Then Path = folders(SelectedIndex)
            MyBase.OnDoubleClick(e)
        End Sub
    End Class

    ''' <summary>Lists the file names of Path that match Pattern, sorted by name.</summary>
    Public Class FileListBox
        Inherits ListBox

        Private _path As String = Directory.GetCurrentDirectory()
        Private _pattern As String = "*.*"
        Private _hidden As Boolean

        Public Property Path() As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                _path = DirListBox.Folder(value)
                ReList()
            End Set
        End Property

        Public Property Pattern() As String
            Get
                Return _pattern
            End Get
            Set(ByVal value As String)
                _pattern = value
                ReList()
            End Set
        End Property

        ''' <summary>Whether hidden files are listed too.</summary>
        Public Property Hidden() As Boolean
            Get
                Return _hidden
            End Get
            Set(ByVal value As Boolean)
                _hidden = value
                ReList()
            End Set
        End Property

        Public Overrides Sub Refresh()
            ReList()
            MyBase.Refresh()
        End Sub

        Private Function Matches(ByVal name As String) As Boolean
            For Each p As String In (If(_pattern, "")).Split(";"c)
                p = p.Trim()
                If p = "" Then Continue For
                If p = "*.*" OrElse p = "*" Then Return True
                Dim rx As String = "^" & Regex.Escape(p).Replace("\*", ".*").Replace("\?", ".") & "$"
                If Regex.IsMatch(name, rx, RegexOptions.IgnoreCase) Then Return True
            Next
            Return False
        End Function

        Private Sub ReList()
            Dim names As New List(Of String)
            If Directory.Exists(_path) Then
                For Each f As String In Directory.GetFiles(_path)
                    Dim n As String = IO.Path.GetFileName(f)
                    If Not _hidden AndAlso (File.GetAttributes(f) And FileAttributes.Hidden) = FileAttributes.Hidden Then Continue For
                    If Matches(n) Then names.Add(n)
                Next
            End If
            names.Sort(StringComparer.OrdinalIgnoreCase)
            BeginUpdate()
            Items.Clear()
            For Each n As String In names
                Items.Add(n)
            Next
            EndUpdate()
        End Sub
    End Class

End Namespace
