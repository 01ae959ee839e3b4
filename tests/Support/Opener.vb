' Test helper: the desktop's opener (xdg-open), first on PATH while it lives: a script of the test's own
' that notes each call's arguments (joined by "|") as one line, and opens nothing.
Imports System.IO

Public Class Opener
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "opener-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly noted As String = Path.Combine(folder, "opened")
    Private ReadOnly oldPath As String = Environment.GetEnvironmentVariable("PATH")

    Public Sub New()
        Directory.CreateDirectory(folder)
        Dim script = Path.Combine(folder, "xdg-open")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "IFS='|'; printf '%s\n' ""$*"" >> """ & noted & """" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & oldPath)
    End Sub

    ''' <summary>The calls so far, once there are as many as expected (or about five seconds have passed).</summary>
    Public Function Opened(Optional expected As Integer = 1) As String()
        For i = 1 To 100
            If Calls().Length >= expected Then Exit For
            Dialogs.Pump()
        Next
        Return Calls()
    End Function

    Private Function Calls() As String()
        Return If(File.Exists(noted), File.ReadAllLines(noted), {})
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("PATH", oldPath)
        Directory.Delete(folder, True)
    End Sub
End Class
