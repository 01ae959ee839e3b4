' Lets the user drag files out of ListView1 and drop them on another window as a Windows file-drop
' copy, where each file is the row's text joined to DRIVE_PATH. Control runs in order through the
' MouseMove handler: a movement-threshold test, a choice between ticked rows and selected rows,
' packing the chosen paths into an array of exact length, a blocking DoDragDrop call, and a reset.
' The handler shares two pieces of form state. It reads and then empties the press point
' mouseDownPoint, which must hold a non-empty point before any move can start a drag. It builds
' every path on the DRIVE_PATH prefix. Because the press point is emptied after each drag, a
' second drag needs the point to be stored again.
Imports System.IO
Imports System.ComponentModel

Partial Public Class DATAlink
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a copy drag of files from DRIVE_PATH once the left button has moved past the system
    ''' drag threshold from the stored press point. Ticked items, up to 50, are dragged if any
    ''' exist; otherwise the selected items are dragged. All ticks and selections are cleared
    ''' afterwards.
    ''' </summary>
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        ' iX walks list rows and iY counts the paths gathered into sFilesx; iY later picks the
        ' array size. Visual Basic starts both local Integers at zero, and the branches that use
        ' iY set it to zero again before counting.
        Dim iX, iY As Integer
        ' Moves with the right or middle button, or with no button held, fall straight through, so
        ' hovering over the list or moving with another button never starts a drag.
        If e.Button = MouseButtons.Left Then
            ' An empty press point means no press is pending, or the drag for the last press has
            ' already run and emptied the point at the end of this handler; in both cases the move
            ' is ignored.
            If Not mouseDownPoint.IsEmpty Then
                ' The rectangle is centred on the press point and has the size of
                ' SystemInformation.DragSize. The "/" gives a Double, and CType rounds it to the
                ' nearest Integer, with halves going to the even number. Example with a 4 by 4
                ' drag size and a press at (100, 50): the box starts at (98, 48) and covers x 98
                ' to 101 and y 48 to 51.
                Dim dragRect As New Rectangle(
                 CType((mouseDownPoint.X - (SystemInformation.DragSize.Width / 2)), Integer),
                 CType((mouseDownPoint.Y - (SystemInformation.DragSize.Height / 2)), Integer),
                 SystemInformation.DragSize.Width,
                 SystemInformation.DragSize.Height)
                ' Rectangle.Contains counts the left and top edges as inside and the right and
                ' bottom edges as outside. In the 4 by 4 example, a move to (101, 50) stays inside
                ' and does nothing, while a move to (102, 50) leaves the box and starts the drag,
                ' so small jitters during a click never begin one.
                If Not dragRect.Contains(e.X, e.Y) Then
                    Dim dragDrop As DataObject
                    Dim dragDropEffect As DragDropEffects
                    ' Placeholder value. Every path that reaches the drop replaces it, either with
                    ' the one-path array of the single-selection case or with an exact-size array
                    ' chosen by iY.
                    Dim sFiles() As String = {""}
                    ' Scratch buffer with indexes 0 to 100. The cap of 50 in both gathering loops
                    ' keeps iY within it, so only slots 0 to 49 are ever written, and slots past
                    ' iY stay Nothing.
                    Dim sFilesx(100) As String
                    ' With an empty list there is nothing to drag. The press point stays set, so
                    ' the next move repeats the whole check.
                    If ListView1.Items.Count = 0 Then Exit Sub
                    ' Exactly one selected row with no ticks gives the single-path case. "And"
                    ' evaluates both counts, which changes nothing here. A single selected row
                    ' combined with any tick falls to the ticked branch instead, so ticks take
                    ' precedence over selection.
                    If ListView1.SelectedItems.Count = 1 And ListView1.CheckedItems.Count = 0 Then 'single file selected
                        For iX = 0 To ListView1.SelectedItems.Count - 1
                            ' The row text is used as a file name and joined to DRIVE_PATH with
                            ' one backslash. For example, a DRIVE_PATH of "D:\Data" and a row
                            ' reading "a.txt" give "D:\Data\a.txt"; no check is made that the file
                            ' exists before the drag.
                            sFiles = {DRIVE_PATH & "\" & ListView1.SelectedItems.Item(iX).Text}
                            ' The jump to xx skips the size table, because sFiles already holds
                            ' its one path and iY is still zero. The loop body therefore runs
                            ' once.
                            GoTo xx
                        Next
                    ElseIf ListView1.CheckedItems.Count > 0 Then 'one or more files CHECKED
                        ' Ticked branch, reached whenever at least one row is ticked, whatever is
                        ' selected. Because CheckedItems is not empty, the loop below finds at
                        ' least one ticked row, so iY ends between 1 and 50.
                        iY = 0
                        ' Walking Items rather than CheckedItems puts the paths in Items index
                        ' order and lets the same counter limit the count.
                        For iX = 0 To ListView1.Items.Count - 1
                            If ListView1.Items(iX).Checked = True Then
                                sFilesx(iY) = DRIVE_PATH & "\" & ListView1.Items(iX).Text
                                iY += 1
                                ' Stops at 50 paths. For example, with 60 ticked rows only the
                                ' first 50 ticked rows by index are dragged, but the ticks on all
                                ' 60 rows are still cleared after the drop.
                                If iY = 50 Then Exit For
                            End If
                        Next
                    ElseIf ListView1.SelectedItems.Count > 1 Then
                        ' Several rows selected with nothing ticked: their paths, capped at 50.
                        iY = 0
                        ' Paths follow the order of the SelectedItems collection. This branch
                        ' needs at least two selected rows and no ticks, so iY ends between 2 and
                        ' 50.
                        For iX = 0 To ListView1.SelectedItems.Count - 1
                            sFilesx(iY) = DRIVE_PATH & "\" & ListView1.SelectedItems.Item(iX).Text
                            iY += 1
                            ' Same 50-path cap as the ticked branch, which keeps writes inside
                            ' sFilesx.
                            If iY = 50 Then Exit For
                        Next
                    Else
                        ' Reached only with no ticks and no selected row, so there is nothing to
                        ' drag. mouseDownPoint is left as it is, and later moves repeat the test.
                        Exit Sub
                    End If

                    ' The table copies the first iY paths from the 101-slot buffer into an array
                    ' of exactly iY entries, so the drop data carries none of the unfilled Nothing
                    ' slots. For example, three ticked rows leave iY = 3, and only the line for 3
                    ' matches, giving {sFilesx(0), sFilesx(1), sFilesx(2)}. Exactly one line
                    ' matches, because iY lies between 1 and 50 whenever control reaches here.
                    If iY = 1 Then sFiles = {sFilesx(0)}
                    If iY = 2 Then sFiles = {sFilesx(0), sFilesx(1)}
                    If iY = 3 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2)}
                    If iY = 4 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3)}
                    If iY = 5 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4)}
                    If iY = 6 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5)}
                    If iY = 7 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6)}
                    If iY = 8 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7)}
                    If iY = 9 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8)}
                    If iY = 10 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9)}
                    If iY = 11 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10)}
                    If iY = 12 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11)}
                    If iY = 13 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12)}
                    If iY = 14 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13)}
                    If iY = 15 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14)}
                    If iY = 16 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15)}
                    If iY = 17 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16)}
                    If iY = 18 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17)}
                    If iY = 19 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18)}
                    If iY = 20 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19)}
                    If iY = 21 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20)}
                    If iY = 22 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21)}
                    If iY = 23 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22)}
                    If iY = 24 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23)}
                    If iY = 25 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24)}
                    If iY = 26 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25)}
                    If iY = 27 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26)}
                    If iY = 28 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27)}
                    If iY = 29 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28)}
                    If iY = 30 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29)}
                    If iY = 31 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30)}
                    If iY = 32 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31)}
                    If iY = 33 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32)}
                    If iY = 34 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33)}
                    If iY = 35 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34)}
                    If iY = 36 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35)}
                    If iY = 37 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36)}
                    If iY = 38 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37)}
                    If iY = 39 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38)}
                    If iY = 40 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39)}
                    If iY = 41 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40)}
                    If iY = 42 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41)}
                    If iY = 43 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41), sFilesx(42)}
                    If iY = 44 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41), sFilesx(42), sFilesx(43)}
                    If iY = 45 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41), sFilesx(42), sFilesx(43), sFilesx(44)}
                    If iY = 46 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41), sFilesx(42), sFilesx(43), sFilesx(44), sFilesx(45)}
                    If iY = 47 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41), sFilesx(42), sFilesx(43), sFilesx(44), sFilesx(45), sFilesx(46)}
                    If iY = 48 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41), sFilesx(42), sFilesx(43), sFilesx(44), sFilesx(45), sFilesx(46), sFilesx(47)}
                    If iY = 49 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41), sFilesx(42), sFilesx(43), sFilesx(44), sFilesx(45), sFilesx(46), sFilesx(47), sFilesx(48)}
                    ' 50 is the largest count the gathering loops can produce, so no line exists
                    ' above it. Raising the cap would require changing both loop limits and
                    ' extending this table together.
                    If iY = 50 Then sFiles = {sFilesx(0), sFilesx(1), sFilesx(2), sFilesx(3), sFilesx(4), sFilesx(5), sFilesx(6), sFilesx(7), sFilesx(8), sFilesx(9), sFilesx(10), sFilesx(11), sFilesx(12), sFilesx(13), sFilesx(14), sFilesx(15), sFilesx(16), sFilesx(17), sFilesx(18), sFilesx(19), sFilesx(20), sFilesx(21), sFilesx(22), sFilesx(23), sFilesx(24), sFilesx(25), sFilesx(26), sFilesx(27), sFilesx(28), sFilesx(29), sFilesx(30), sFilesx(31), sFilesx(32), sFilesx(33), sFilesx(34), sFilesx(35), sFilesx(36), sFilesx(37), sFilesx(38), sFilesx(39), sFilesx(40), sFilesx(41), sFilesx(42), sFilesx(43), sFilesx(44), sFilesx(45), sFilesx(46), sFilesx(47), sFilesx(48), sFilesx(49)}
' Join point for the single-path jump and the size table; sFiles now holds between one and 50 full
' paths.
xx:
                    ' DataFormats.FileDrop with a String array is the standard shape that Explorer
                    ' and other drop targets read as a list of file paths.
                    dragDrop = New DataObject(DataFormats.FileDrop, sFiles)
                    ' DoDragDrop runs the drag loop and returns only after the user drops or
                    ' cancels. Only Copy is offered, so a target cannot turn the drop into a move
                    ' of the files.
                    dragDropEffect = ListView1.DoDragDrop(dragDrop, DragDropEffects.Copy)
                    ' Runs whether the drop was accepted or cancelled. It clears every tick and
                    ' every selection, so the next drag starts from an empty choice and old ticks
                    ' no longer override a new selection.
                    For iX = 0 To ListView1.Items.Count - 1
                        ListView1.Items.Item(iX).Checked = False
                        ListView1.Items.Item(iX).Selected = False
                    Next
                    ' Emptying the press point stops further moves, made while the button is still
                    ' held after DoDragDrop returns, from starting a second drag. The guard at the
                    ' top of the handler then ignores moves until a new point is stored.
                    mouseDownPoint = Point.Empty
                End If
            End If
        End If
    End Sub
End Class
