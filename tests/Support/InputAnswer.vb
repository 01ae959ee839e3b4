' Test helper: answers the InputBox (a modal form with a text box), as a user types and presses OK.

''' <summary>Types the answer into the InputBox when it shows, notes its prompt and closes it with OK.</summary>
Public Class InputAnswer
    Implements IDisposable

    Public Prompt As String
    Private ReadOnly text As String
    Private WithEvents tick As New Timer With {.Interval = 50}

    Public Sub New(answer As String)
        text = answer
        tick.Start()
    End Sub

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim all = AllControls(f)
            Dim box = all.OfType(Of TextBox)().FirstOrDefault()
            If box Is Nothing Then Continue For
            Prompt = all.OfType(Of Label)().Select(Function(l) l.Text).FirstOrDefault()
            box.Text = text
            f.DialogResult = DialogResult.OK
        Next
    End Sub

    Private Shared Function AllControls(c As Control) As List(Of Control)
        Dim r As New List(Of Control)
        For Each x As Control In c.Controls
            r.Add(x)
            r.AddRange(AllControls(x))
        Next
        Return r
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Stop()
        tick.Dispose()
    End Sub
End Class
