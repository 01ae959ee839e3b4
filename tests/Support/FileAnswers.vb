' Test helper: answers the open/save file dialogs that a form shows (Mono's own dialog window).
Imports System.Reflection

''' <summary>
''' Answers a file dialog as a user does: types the next queued path into Mono's file name box and presses
''' 開く/保存, or presses キャンセル for a queued Nothing.
''' </summary>
Public Class FileAnswers
    Implements IDisposable

    Private ReadOnly dialog As FileDialog
    Private ReadOnly paths As New Queue(Of String)
    Private answered As Boolean
    ''' <summary>How many times the dialog was answered.</summary>
    Public Shown As Integer
    Private WithEvents tick As New Timer With {.Interval = 50}

    Public Sub New(dialog As FileDialog, ParamArray queued() As String)
        Me.dialog = dialog
        For Each p In queued
            paths.Enqueue(p)
        Next
        tick.Start()
    End Sub

    Private Function Field(Of T)(name As String, type As Type) As T
        Return CType(type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog), T)
    End Function

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles tick.Tick
        Dim f = Field(Of Form)("form", GetType(CommonDialog))
        If f Is Nothing OrElse Not f.Visible Then
            answered = False
            Return
        End If
        If answered OrElse paths.Count = 0 Then Return
        answered = True
        Shown += 1
        Dim p = paths.Dequeue()
        If p Is Nothing Then
            Field(Of Button)("cancelButton", GetType(FileDialog)).PerformClick()
        Else
            Field(Of ComboBox)("fileNameComboBox", GetType(FileDialog)).Text = p
            Field(Of Button)("openSaveButton", GetType(FileDialog)).PerformClick()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Stop()
        tick.Dispose()
    End Sub
End Class
