' Test helper: answers the modal message boxes that the forms show, as a user would.
' A WinForms timer on the test's thread looks for Mono's message box window, records its text
' and closes it with the next queued answer (OK when none is queued).
Imports System.Reflection
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private WithEvents tick As New Timer With {.Interval = 50}

    Public Sub New(ParamArray queued() As DialogResult)
        For Each a In queued
            answers.Enqueue(a)
        Next
        tick.Start()
    End Sub

    Public Sub Answer(ParamArray queued() As DialogResult)
        For Each a In queued
            answers.Enqueue(a)
        Next
    End Sub

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim field = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Shown.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
            f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
        Next
    End Sub

    ''' <summary>True when a shown message contains the text.</summary>
    Public Function Saw(text As String) As Boolean
        Return Shown.Any(Function(s) s.Contains(text))
    End Function

    ''' <summary>Lets the forms handle their pending messages.</summary>
    Public Shared Sub Pump(Optional times As Integer = 5)
        For i = 1 To times
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Stop()
        tick.Dispose()
    End Sub
End Class
