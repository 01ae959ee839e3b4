' Test helper: answers the open/save file dialog that a form shows (Mono's own dialog window) with
' a path, as a user types it into the file name box and presses the open/save button.
Imports System.Reflection

Public Class FileAnswer
    Implements IDisposable

    Private ReadOnly dialog As FileDialog
    Private ReadOnly answer As String
    Private ticks As Integer
    Private WithEvents tick As New Timer With {.Interval = 50}

    Public Sub New(dialog As FileDialog, path As String)
        Me.dialog = dialog
        answer = path
        tick.Start()
    End Sub

    Private Function Part(name As String) As Object
        Return GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
    End Function

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles tick.Tick
        Dim form = TryCast(Part("form"), Form)
        If form Is Nothing OrElse Not form.Visible Then Return
        ticks += 1
        If ticks = 1 Then
            CType(Part("fileNameComboBox"), ComboBox).Text = answer
            CType(Part("openSaveButton"), Button).PerformClick()
        ElseIf ticks > 40 Then
            ' The dialog did not take the path: cancel rather than hang the test.
            CType(Part("cancelButton"), Button).PerformClick()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Stop()
        tick.Dispose()
    End Sub
End Class
