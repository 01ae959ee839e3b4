' Test helper: starts WellaRa's menu as My.Application does (the M_Menu default instance, shown),
' on a data folder that the test prepares, and answers the start's message boxes.
Imports System.IO
Imports WellaRa

Friend Module MenuStart

    ' Module1's globals as a new process has them (M_Menu_Load, for one, decodes the registration
    ' constants in place, once a process). Taken here before any start, and put back before each
    ' start of a test, so that each start is a program's start.
    Private ReadOnly Fresh As Dictionary(Of Reflection.FieldInfo, Object) = GetType(Module1).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static).ToDictionary(Function(f) f, Function(f) Copy(f.GetValue(Nothing)))

    Private Function Copy(value As Object) As Object
        Return If(TypeOf value Is Array, CType(value, Array).Clone(), value)
    End Function

    ''' <summary>The data folder of a fresh home: $HOME/ZootDB3 (MyDocuments under Mono).</summary>
    Friend ReadOnly Property Kihon As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ZootDB3")
        End Get
    End Property

    Friend ReadOnly Property Lock As String
        Get
            Return Path.Combine(Kihon, "ZootDB3.$$$")
        End Get
    End Property

    ''' <summary>Empties the data folder and the temp hand-off file: the state of a first start.</summary>
    Friend Sub FreshHome()
        If Directory.Exists(Kihon) Then Directory.Delete(Kihon, True)
        File.Delete(Path.Combine(Path.GetTempPath(), "ZDriveWork.DAT"))
        Installed()
    End Sub

    ''' <summary>
    ''' The program copies its database templates from its own folder (Application.StartupPath).
    ''' Under dotnet test that is the test host's folder: the templates that the build put beside
    ''' the tests are placed there, as an installation has them.
    ''' </summary>
    Friend Sub Installed()
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        For Each name In {"業務記録3DF.mdb", "業務日報ＤＢ3DF.mdb", "業務日報3DF.mdb"}
            Dim target = Path.Combine(Application.StartupPath, name)
            If Not File.Exists(target) Then File.Copy(Path.Combine(here, name), target)
        Next
    End Sub

    ''' <summary>Shows the menu as the program's start does; the open Dialogs answers its messages.</summary>
    Friend Function Start() As M_Menu
        For Each f In Fresh
            f.Key.SetValue(Nothing, Copy(f.Value))
        Next
        Dim m = WellaRa.My.MyProject.Forms.M_Menu
        m.Show()
        Dialogs.Pump()
        Return m
    End Function

    ''' <summary>Closes the menu as 終了 does (it closes its child forms and saves), then whatever is still open.</summary>
    Friend Sub Quit()
        Using d As New Dialogs()
            For Each f In Application.OpenForms.Cast(Of Form)().OrderBy(Function(x) If(TypeOf x Is M_Menu, 0, 1)).ToList()
                Try
                    ' Mono ignores Close on a disabled form (the menu is disabled while a child is open)
                    f.Enabled = True
                    If Not f.IsDisposed Then f.Close()
                    Dialogs.Pump()
                Catch ex As Exception
                    ' a form that failed its start may fail its close too: the next test starts afresh
                End Try
            Next
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                Try
                    f.Dispose()
                Catch ex As Exception
                End Try
            Next
        End Using
    End Sub
End Module

''' <summary>Collects the exceptions that the forms' event handlers throw (Mono would show them in a dialog).</summary>
Friend Class Errors
    Implements IDisposable

    Friend ReadOnly Seen As New List(Of Exception)

    Friend Sub New()
        AddHandler Application.ThreadException, AddressOf Caught
    End Sub

    Private Sub Caught(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Seen.Add(e.Exception)
    End Sub

    Friend Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, AddressOf Caught
    End Sub
End Class
