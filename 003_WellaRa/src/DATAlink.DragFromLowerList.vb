Imports System.Data.OleDb
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class DATAlink
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Starts a file drag from ListView2 once the left button has moved far enough from the press
    ''' point. Ticked items take precedence over the selection. At most 50 ticked paths go into one
    ''' drop. After the drag ends, every tick and selection in the list is cleared.
    ''' </summary>
    Private Sub ListView2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseMove


        ' Rebuilt on every mouse move from the stored press point and the system drag size, so a
        ' new press point or a changed system setting takes effect on the next move. It is only
        ' built while the left button is held and a press point is recorded.
        Dim moveRect As Rectangle
        ' x is the index for every loop in this handler: the single-selection loop, the ticked-row
        ' scan, the multi-selection loop and the clearing loop after the drag. Each For statement
        ' resets it, so no value carries from one loop to the next.
        Dim x As Integer = 0
        ' z counts the paths gathered into fann and picks which copy block below runs. It starts
        ' at 0 and stays 0 on the single-selection path, where no copy block matches, so stuff
        ' keeps the one path set in that branch. The ticked and multi-selection branches reset it
        ' and leave it between 1 and 50.
        Dim z As Integer = 0
        ' mouseDownPoint is one field written by the MouseDown and MouseUp handlers of both
        ' ListView1 and ListView2, so a left press in either list arms this test. AndAlso skips
        ' the IsEmpty test when the left button is not held. Point.Empty is (0, 0), so a press
        ' recorded at exactly (0, 0) counts as no press and does not arm a drag.
        If (e.Button = Windows.Forms.MouseButtons.Left) AndAlso (Not mouseDownPoint.IsEmpty) Then
            ' Builds a DragSize rectangle centred on the press point. Integer "/" yields a Double
            ' here, and it is converted back to Integer when the Rectangle is built. With a 4 by 4
            ' drag size and a press at (100, 50), the rectangle starts at (98, 48) and spans 4 by
            ' 4. An odd width such as 5 gives 2.5, which the conversion rounds to even, so 2.
            moveRect = New Rectangle(mouseDownPoint.X - (SystemInformation.DragSize.Width / 2), mouseDownPoint.Y - (SystemInformation.DragSize.Height / 2), SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)

            ' The drag starts only after the pointer leaves the rectangle. Small movement during
            ' an ordinary click therefore does not begin a drag.
            If Not moveRect.Contains(e.X, e.Y) Then
                ' stuff is the array handed to the DataObject. Its initial empty element never
                ' reaches the drag: the single-selection branch replaces it, and the other two
                ' branches leave z between 1 and 50, so one of the copy blocks below replaces it
                ' with exactly z paths.
                Dim stuff As String() = {""}
                ' fann is a scratch buffer for the ticked and multi-selection branches, filled
                ' from slot 0 upward with no gaps.
                Dim fann As String()
                ' ReDim with a bound of 100 gives 101 slots, indices 0 to 100. The 50 cap means
                ' only slots 0 to 49 are ever written and the rest stay Nothing, which is why the
                ' copy blocks below move just the filled slots into stuff. The buffer is allocated
                ' afresh on each move that passes the rectangle test.
                ReDim fann(100)


                ' Created once per drag, after stuff holds its final paths; only the FileDrop
                ' format is set on it.
                Dim dragobj As DataObject

                ' t receives the effect DoDragDrop returns when the drag ends. Since only Copy is
                ' offered, the value is Copy or None.
                Dim t As DragDropEffects
                ' An empty list has nothing to drag. This exit leaves mouseDownPoint set, so
                ' further moves with the button held repeat the test until MouseUp clears it.
                If ListView2.Items.Count = 0 Then : Exit Sub
                End If




                ' "And" evaluates both counts. The single-selection path is taken only when
                ' nothing is ticked. As soon as any item is ticked, the ticked branch is used and
                ' the selection is ignored.
                If ListView2.SelectedItems.Count = 1 And ListView2.CheckedItems.Count = 0 Then

                    ' Example: one row selected with Text "b.csv" and no ticks gives stuff holding
                    ' the single path DRIVE_PATH2 + "\b.csv", a one-file drop.
                    For x = 0 To ListView2.SelectedItems.Count - 1
                        ' ReDim without Preserve makes a new one-element array, dropping the empty
                        ' placeholder from the declaration before the path is stored.
                        ReDim stuff(0)
                        ' The item's Text is taken as a file name under DRIVE_PATH2, joined with a
                        ' backslash. For example, DRIVE_PATH2 "C:\data" and Text "a.txt" give
                        ' "C:\data\a.txt".
                        stuff(0) = DRIVE_PATH2 + "\" + ListView2.SelectedItems.Item(x).Text
                        ' Only one item is selected in this branch, so the loop body runs once at
                        ' most.
                        Exit For
                    Next
                ElseIf ListView2.CheckedItems.Count > 0 Then

                    ' After the loop, z equals the number of paths stored at the front of fann,
                    ' from fann(0) to fann(z - 1).
                    z = 0
                    ' Walks Items by index instead of CheckedItems. The order of paths in the drop
                    ' therefore follows the order of rows in the list.
                    For x = 0 To ListView2.Items.Count - 1
                        ' Unticked rows are skipped without touching z, so gaps between ticked
                        ' rows leave no gaps in fann. Example: ticks on rows 0, 2 and 5 fill
                        ' fann(0), fann(1) and fann(2).
                        If ListView2.Items(x).Checked = True Then

                            ' z is the next free slot in fann, so slots fill in order with no
                            ' gaps.
                            fann(z) = DRIVE_PATH2 + "\" + ListView2.Items(x).Text
                            ' Incrementing after the store keeps z equal to the number of paths
                            ' written; for ticks on rows 0, 2 and 5 it ends at 3, which later
                            ' selects the z = 3 copy block.
                            z = z + 1
                            ' Caps the drop at 50 paths, and any further ticked items are left out
                            ' of it. They are still unticked by the loop after the drag. Example:
                            ' with 60 ticked items, the first 50 in list order are dragged and all
                            ' 60 are cleared.
                            If z = 50 Then : Exit For
                            End If
                        End If
                    Next

                ElseIf ListView2.SelectedItems.Count > 1 Then

                    ' Several rows selected with nothing ticked: the selected paths fill fann in
                    ' the same way, capped at 50.
                    z = 0
                    ' Reached only with two or more rows selected and nothing ticked. Paths go
                    ' into fann in the order the SelectedItems collection returns them.
                    For x = 0 To ListView2.SelectedItems.Count - 1
                        ' Same path rule as the other branches: the row's Text is appended to
                        ' DRIVE_PATH2 after one backslash. The path is built from the Text alone;
                        ' nothing here checks that the file exists.
                        fann(z) = DRIVE_PATH2 + "\" + ListView2.SelectedItems.Item(x).Text
                        ' z grows by one per selected row, so with three rows selected it ends at
                        ' 3.
                        z = z + 1
                        ' The cap matches the ticked branch. With 70 rows selected, only the first
                        ' 50 returned are dragged, and all 70 are still deselected by the loop
                        ' after the drag.
                        If z = 50 Then : Exit For
                        End If
                    Next
                Else
                    ' Reached when no row is ticked and no row is selected. The handler exits
                    ' without a drag and without clearing mouseDownPoint, so moving further with
                    ' the button held runs these tests again.
                    Exit Sub
                End If


                ' The blocks from here to z = 50 copy fann(0) through fann(z - 1) into stuff
                ' resized to exactly z elements, so the FileDrop array carries no trailing Nothing
                ' slots from the larger buffer. Each block tests z on its own rather than through
                ' ElseIf; since z is fixed by now, at most one block runs. For z = 1, stuff
                ' becomes a one-element array holding fann(0).
                If z = 1 Then : ReDim stuff(0) : stuff(0) = fann(0)
                End If
                ' ReDim stuff(1) gives indices 0 and 1, so two paths fill it exactly. ReDim
                ' without Preserve also drops whatever stuff held before, so each block must
                ' assign every index it creates.
                If z = 2 Then : ReDim stuff(1) : stuff(0) = fann(0) : stuff(1) = fann(1)
                End If
                ' Worked case: ticked rows 1, 4 and 7 leave z = 3 with fann(0) to fann(2) set, and
                ' this block yields a three-element stuff in row order.
                If z = 3 Then : ReDim stuff(2) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2)
                End If
                ' In every block the ReDim bound is z - 1, because a VB array bound names the last
                ' index, not the count; z = 4 gives a bound of 3.
                If z = 4 Then : ReDim stuff(3) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3)
                End If
                ' z = 5 produces five paths, stuff(0) through stuff(4); fann(5) onward is left
                ' behind even though the buffer holds 101 slots.
                If z = 5 Then : ReDim stuff(4) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4)
                End If
                ' The order in stuff is the order fann was filled, so the first ticked row, or the
                ' first selection returned, always lands in stuff(0).
                If z = 6 Then : ReDim stuff(5) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5)
                End If
                If z = 7 Then : ReDim stuff(6) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6)
                End If
                ' For z = 8 the block can be reached from either the ticked branch or the
                ' multi-selection branch; both fill fann the same way, so the copy does not depend
                ' on which one ran.
                If z = 8 Then : ReDim stuff(7) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7)
                End If
                If z = 9 Then : ReDim stuff(8) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8)
                End If
                ' Each block pairs ReDim stuff(z - 1) with exactly z assignments; an index left
                ' unassigned would stay Nothing inside the FileDrop array.
                If z = 10 Then : ReDim stuff(9) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9)
                End If
                ' Eleven paths: ReDim stuff(10), then eleven assignments, index for index from
                ' fann.
                If z = 11 Then : ReDim stuff(10) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10)
                End If
                If z = 12 Then : ReDim stuff(11) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11)
                End If
                ' No path is changed between fann and stuff; each element is assigned as it
                ' stands.
                If z = 13 Then : ReDim stuff(12) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12)
                End If
                If z = 14 Then : ReDim stuff(13) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13)
                End If
                ' At z = 15 the array has indices 0 through 14; in every block the highest fann
                ' index read equals the ReDim bound.
                If z = 15 Then : ReDim stuff(14) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14)
                End If
                If z = 16 Then : ReDim stuff(15) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15)
                End If
                ' z = 17 shows the general rule of the ladder: stuff(i) = fann(i) for i from 0 to
                ' z - 1, and nothing else.
                If z = 17 Then : ReDim stuff(16) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16)
                End If
                If z = 18 Then : ReDim stuff(17) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17)
                End If
                If z = 19 Then : ReDim stuff(18) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18)
                End If
                ' Worked case: 20 ticked rows anywhere in the list give z = 20 and a twenty-path
                ' drop in row order.
                If z = 20 Then : ReDim stuff(19) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19)
                End If
                If z = 21 Then : ReDim stuff(20) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20)
                End If
                If z = 22 Then : ReDim stuff(21) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21)
                End If
                ' With 23 ticked rows the ticked branch leaves z = 23; slots of fann past index 22
                ' play no part.
                If z = 23 Then : ReDim stuff(22) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22)
                End If
                If z = 24 Then : ReDim stuff(23) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23)
                End If
                ' After whichever block runs, the length of stuff equals z, and the DataObject
                ' below offers exactly that many paths.
                If z = 25 Then : ReDim stuff(24) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24)
                End If
                If z = 26 Then : ReDim stuff(25) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25)
                End If
                If z = 27 Then : ReDim stuff(26) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26)
                End If
                ' Any z from 1 to 50 matches exactly one block; every other test fails, so each
                ' drag costs fifty comparisons and one copy.
                If z = 28 Then : ReDim stuff(27) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27)
                End If
                If z = 29 Then : ReDim stuff(28) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28)
                End If
                ' At z = 30 the copy reads fann(0) through fann(29); because fann fills without
                ' gaps, slots 30 to 100 were not written on this move.
                If z = 30 Then : ReDim stuff(29) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29)
                End If
                If z = 31 Then : ReDim stuff(30) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30)
                End If
                If z = 32 Then : ReDim stuff(31) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31)
                End If
                ' The row's Text alone decides the file name, so two rows with the same Text give
                ' two identical paths in the drop.
                If z = 33 Then : ReDim stuff(32) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32)
                End If
                If z = 34 Then : ReDim stuff(33) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33)
                End If
                If z = 35 Then : ReDim stuff(34) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34)
                End If
                If z = 36 Then : ReDim stuff(35) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35)
                End If
                If z = 37 Then : ReDim stuff(36) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36)
                End If
                ' Rows whose Text is empty still count toward z and appear in the drop as
                ' DRIVE_PATH2 followed by a single backslash.
                If z = 38 Then : ReDim stuff(37) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37)
                End If
                If z = 39 Then : ReDim stuff(38) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38)
                End If
                ' With 40 rows selected and none ticked, the multi-selection branch leaves z = 40
                ' and this block builds a forty-path drop.
                If z = 40 Then : ReDim stuff(39) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39)
                End If
                If z = 41 Then : ReDim stuff(40) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40)
                End If
                If z = 42 Then : ReDim stuff(41) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41)
                End If
                ' Since no block uses ElseIf and at most one condition can hold, reordering these
                ' blocks would not change the result.
                If z = 43 Then : ReDim stuff(42) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41) : stuff(42) = fann(42)
                End If
                If z = 44 Then : ReDim stuff(43) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41) : stuff(42) = fann(42) : stuff(43) = fann(43)
                End If
                If z = 45 Then : ReDim stuff(44) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41) : stuff(42) = fann(42) : stuff(43) = fann(43) : stuff(44) = fann(44)
                End If
                ' z = 46 is reached by the ticked branch only when exactly 46 rows are ticked,
                ' because the scan stops early only at 50.
                If z = 46 Then : ReDim stuff(45) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41) : stuff(42) = fann(42) : stuff(43) = fann(43) : stuff(44) = fann(44) : stuff(45) = fann(45)
                End If
                If z = 47 Then : ReDim stuff(46) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41) : stuff(42) = fann(42) : stuff(43) = fann(43) : stuff(44) = fann(44) : stuff(45) = fann(45) : stuff(46) = fann(46)
                End If
                ' z = 48 gives 48 paths; the DataObject then carries them as one string array.
                If z = 48 Then : ReDim stuff(47) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41) : stuff(42) = fann(42) : stuff(43) = fann(43) : stuff(44) = fann(44) : stuff(45) = fann(45) : stuff(46) = fann(46) : stuff(47) = fann(47)
                End If
                ' A z of 49 or less means the gathering loop ran to the end of its rows without
                ' meeting the cap.
                If z = 49 Then : ReDim stuff(48) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41) : stuff(42) = fann(42) : stuff(43) = fann(43) : stuff(44) = fann(44) : stuff(45) = fann(45) : stuff(46) = fann(46) : stuff(47) = fann(47) : stuff(48) = fann(48)
                End If
                ' z = 50 is the highest value any branch can produce, since both gathering loops
                ' exit when z reaches 50. Raising that cap would need matching blocks here; a z
                ' with no block leaves stuff as the initial one-element array holding an empty
                ' string.
                If z = 50 Then : ReDim stuff(49) : stuff(0) = fann(0) : stuff(1) = fann(1) : stuff(2) = fann(2) : stuff(3) = fann(3) : stuff(4) = fann(4) : stuff(5) = fann(5) : stuff(6) = fann(6) : stuff(7) = fann(7) : stuff(8) = fann(8) : stuff(9) = fann(9) : stuff(10) = fann(10) : stuff(11) = fann(11) : stuff(12) = fann(12) : stuff(13) = fann(13) : stuff(14) = fann(14) : stuff(15) = fann(15) : stuff(16) = fann(16) : stuff(17) = fann(17) : stuff(18) = fann(18) : stuff(19) = fann(19) : stuff(20) = fann(20) : stuff(21) = fann(21) : stuff(22) = fann(22) : stuff(23) = fann(23) : stuff(24) = fann(24) : stuff(25) = fann(25) : stuff(26) = fann(26) : stuff(27) = fann(27) : stuff(28) = fann(28) : stuff(29) = fann(29) : stuff(30) = fann(30) : stuff(31) = fann(31) : stuff(32) = fann(32) : stuff(33) = fann(33) : stuff(34) = fann(34) : stuff(35) = fann(35) : stuff(36) = fann(36) : stuff(37) = fann(37) : stuff(38) = fann(38) : stuff(39) = fann(39) : stuff(40) = fann(40) : stuff(41) = fann(41) : stuff(42) = fann(42) : stuff(43) = fann(43) : stuff(44) = fann(44) : stuff(45) = fann(45) : stuff(46) = fann(46) : stuff(47) = fann(47) : stuff(48) = fann(48) : stuff(49) = fann(49)
                End If

                ' The FileDrop format carries a string array of paths. Each element of stuff
                ' becomes one file offered to the drop target.
                dragobj = New DataObject(DataFormats.FileDrop, stuff)
                ' DoDragDrop blocks until the user drops or cancels. The clearing loop and the
                ' reset below therefore run only after the drag is over, whatever its outcome.
                ' Only Copy is offered, so a drop target cannot treat this drag as a move.
                t = ListView2.DoDragDrop(dragobj, DragDropEffects.Copy)
                ' Clears every item, not only the ones that were dragged, so ticks past the 50 cap
                ' are lost too. Each change to Checked or Selected raises the list's check and
                ' selection events once per item. Any handlers for those events run here, inside
                ' this loop.
                For x = 0 To ListView2.Items.Count - 1
                    ' Unticking every row empties CheckedItems, so the next drag from this list
                    ' goes by the selection until rows are ticked again.
                    ListView2.Items(x).Checked = False
                    ' Deselecting as well leaves neither ticks nor selection, so a later move
                    ' reaches the Else branch and exits until the user picks rows again.
                    ListView2.Items(x).Selected = False
                Next x

                ' Matches the MouseUp reset, so a new drag needs a fresh left press in either list
                ' to record a point before the rectangle test can pass again.
                mouseDownPoint = Point.Empty
            End If
        End If

    End Sub

End Class
