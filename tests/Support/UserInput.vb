' Test helper: what a user's mouse and keys do to a control, raised through the control's protected On… methods.
Imports System.Reflection

Public Module UserInput

    ''' <summary>Raises a control's event as Windows Forms does for user input (OnClick, OnMouseDown, OnCellClick, OnDragDrop …).</summary>
    Public Sub Raise(c As Control, method As String, e As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Drops the files onto the control as a drag from the file manager does: DragEnter, then DragDrop.</summary>
    Public Sub Drop(c As Control, ParamArray paths() As String)
        Dim data As New DataObject(DataFormats.FileDrop, paths)
        Raise(c, "OnDragEnter", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None))
        Raise(c, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Dialogs.Pump()
    End Sub
End Module
