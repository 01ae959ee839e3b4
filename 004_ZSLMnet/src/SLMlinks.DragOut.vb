Partial Public Class SLMlinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a file drag-out of the list once the left button has moved past the system drag
    ''' threshold from the recorded press point. Ticked items, up to 50, are sent in list order.
    ''' Otherwise a single selected item is sent.
    ''' </summary>
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove

        ' jj must start at 0, because the jj blocks below read it even when the ticked branch is
        ' skipped.
        Dim ii As Integer = 0, jj As Integer = 0

        ' The handler does nothing unless PassWord equals the fixed value.
        If PassWord <> "WELLARA482691375#" Then Exit Sub

        ' Only a left-button drag starts a file drag.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' An empty point means no press is pending, including right after a drag, since the point
        ' is reset at the end. A press at exactly (0, 0) also counts as empty and starts no drag.
        If mouseDownPoint.IsEmpty = True Then Exit Sub

        ' Drag threshold box centred on the press point, sized by the system drag size. With a 4 x
        ' 4 drag size and a press at (100, 50), the box is (98, 48, 4, 4). It contains x 98 to 101
        ' and y 48 to 51, so moving to x = 102 starts the drag. The halves are Double values
        ' converted to Integer, so an odd size rounds to even.
        Dim dragRect As Rectangle = New Rectangle( _
            mouseDownPoint.X - (SystemInformation.DragSize.Width / 2), mouseDownPoint.Y - (SystemInformation.DragSize.Height / 2), _
             SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)

        ' Movement still inside the threshold is treated as part of a click, not a drag.
        If (dragRect.Contains(e.X, e.Y) = True) Then Exit Sub

        ' Starts as a one-element array holding an empty string. It stays that way when neither
        ' branch below applies, for example when several items are selected and none are ticked,
        ' and the drag then carries that single empty entry.
        Dim fileData() As String = {""}

        ' Holds the ticked paths while the scan collects them. Its upper bound is 100, so it has
        ' 101 slots. It is declared anew on each MouseMove, so nothing from an earlier drag
        ' carries into this one. The single-selection branch never writes here and builds fileData
        ' directly instead.
        Dim ddSource(100) As String

        ' An empty list gives nothing to drag.
        If ListView1.Items.Count = 0 Then Exit Sub

        ' Ticks take priority: a single selection is dragged only when nothing is ticked. Both
        ' counts are read before anything is built, because `And` evaluates both sides.
        If ListView1.SelectedItems.Count = 1 And ListView1.CheckedItems.Count = 0 Then

            ' SelectedItems.Count is 1 here, so this loop runs exactly once.
            For ii = 0 To ListView1.SelectedItems.Count - 1

                ' The item text is joined to DRIVE_PATH with a backslash, so it must be a bare
                ' file name inside that folder.
                fileData = New String() {DRIVE_PATH & "\" & ListView1.SelectedItems.Item(ii).Text}

            Next

        ElseIf ListView1.CheckedItems.Count > 0 Then

            ' jj counts the ticked paths collected. It stays 0 on the single-selection path, so
            ' none of the jj blocks below fire and that path's fileData survives.
            jj = 0

            ' Scans Items rather than CheckedItems, so the dropped paths keep the list's display
            ' order.
            For ii = 0 To ListView1.Items.Count - 1

                ' Only the tick state is tested here, so in this branch a selected but unticked
                ' item is never dragged and selection plays no part. Because CheckedItems.Count is
                ' above 0, at least one item passes this test. jj therefore ends at 1 or more, and
                ' one of the copy blocks below always replaces the {""} default.
                If ListView1.Items(ii).Checked = True Then

                    ' Writing at index jj keeps the collected paths packed from slot 0 with no
                    ' gaps, however many unticked items sit between them. For example, with five
                    ' items where only items 1 and 4 are ticked, ddSource(0) gets item 1's path
                    ' and ddSource(1) gets item 4's path, and jj ends at 2. Two ticked items with
                    ' the same text give the same path twice, since nothing here removes repeats.
                    ddSource(jj) = DRIVE_PATH & "\" & ListView1.Items(ii).Text

                    ' Incrementing after the store makes jj both the number of paths held and the
                    ' next free slot. The cap test that follows therefore sees a count that
                    ' includes this item.
                    jj = jj + 1

                    ' Hard cap of 50 ticked entries. Further ticked items are left out of the drag
                    ' without notice. ddSource has slots 0 to 100, so only 0 to 49 are ever
                    ' written.
                    If jj = 50 Then Exit For

                End If

            Next

        End If

        ' Each block copies exactly the first jj paths into an array of length jj, so the FileDrop
        ' list never carries the unused Nothing slots of ddSource. For example, jj = 3 gives
        ' {ddSource(0), ddSource(1), ddSource(2)}. The last block handles 50, matching the cap in
        ' the scan above, so raising that cap also needs matching blocks here.
        If jj = 1 Then

            ' One ticked item gives the same one-path array shape as the single-selection branch,
            ' so a drop target cannot tell the two cases apart.
            fileData = New String() {ddSource(0)}

        End If

        ' These tests are separate If statements rather than an ElseIf chain, so every one is
        ' evaluated on each drag. At most one matches, because jj no longer changes once the scan
        ' has finished.
        If jj = 2 Then

            ' With two ticks the order comes from list position, not from the order of ticking.
            ' Ticking item 5 and then item 2 still puts item 2's path first.
            fileData = New String() {ddSource(0), ddSource(1)}

        End If

        ' The literal's element count always equals jj, so after any matching block
        ' fileData.Length equals the number of ticked paths collected.
        If jj = 3 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2)}

        End If

        ' Every count from 1 to 50 has its own block. No count the scan can produce falls through
        ' and leaves fileData at the {""} default.
        If jj = 4 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3)}

        End If

        ' Five ticks fill ddSource(0) to ddSource(4), and the literal reads exactly those five
        ' slots and no others.
        If jj = 5 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4)}

        End If

        ' Six ticks fill the first six slots. The blocks for 1 to 5 are passed over by their own
        ' conditions, not by an early exit, so the tests keep running after this one matches.
        If jj = 6 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5)}

        End If

        If jj = 7 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6)}

        End If

        If jj = 8 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7)}

        End If

        If jj = 9 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8)}

        End If

        ' Ten ticked items give a ten-element array. ddSource(10) onward is still Nothing and is
        ' not read by this literal.
        If jj = 10 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9)}

        End If

        If jj = 11 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10)}

        End If

        If jj = 12 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11)}

        End If

        If jj = 13 Then

            ' From here on the literal continues onto further lines with the underscore
            ' continuation character. The element order still follows the index order, so the line
            ' break does not change which path lands where.
            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                             ddSource(12)}

        End If

        If jj = 14 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13)}

        End If

        ' With 15 ticks the second line of the literal runs from ddSource(12) to ddSource(14). The
        ' first line always holds slots 0 to 11.
        If jj = 15 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14)}

        End If
        ' The pattern is the same at every size: the block for n reads ddSource(0) through
        ' ddSource(n - 1). Here n is 16, so indices 0 to 15 are read.
        If jj = 16 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15)}

        End If
        If jj = 17 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16)}

        End If
        If jj = 18 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17)}

        End If
        If jj = 19 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18)}

        End If
        If jj = 20 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19)}

        End If
        ' Each block must list exactly its own count of slots. A literal that listed one slot too
        ' many would carry a Nothing entry into the FileDrop list. One that listed too few would
        ' leave the last ticked file out of the drag.
        If jj = 21 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20)}

        End If

        If jj = 22 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21)}

        End If

        If jj = 23 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22)}

        End If

        If jj = 24 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23)}

        End If

        ' Twenty-five ticks need a third line in the literal, and that line holds only
        ' ddSource(24).
        If jj = 25 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24)}

        End If

        If jj = 26 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25)}

        End If

        If jj = 27 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26)}

        End If

        If jj = 28 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27)}

        End If

        If jj = 29 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28)}

        End If

        If jj = 30 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29)}

        End If

        ' With 31 ticked items among, say, 80 in the list, the scan runs through all 80 items
        ' because jj never reaches 50. This literal then copies slots 0 to 30.
        If jj = 31 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30)}

        End If

        If jj = 32 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31)}

        End If

        If jj = 33 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32)}

        End If

        If jj = 34 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33)}

        End If

        If jj = 35 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34)}

        End If

        If jj = 36 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35)}

        End If

        ' From 37 paths onward the literal needs a fourth line. Each full line holds twelve slots,
        ' giving 0 to 11, 12 to 23 and 24 to 35, so this line starts at ddSource(36).
        If jj = 37 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36)}

        End If

        If jj = 38 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37)}

        End If

        If jj = 39 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38)}

        End If

        ' Forty ticks read slots 0 to 39, and the fourth line of the literal holds ddSource(36) to
        ' ddSource(39).
        If jj = 40 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39)}

        End If

        If jj = 41 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40)}

        End If

        If jj = 42 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41)}

        End If

        ' Forty-three ticks read slots 0 to 42, and the fourth line here runs from ddSource(36) to
        ' ddSource(42).
        If jj = 43 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41), ddSource(42)}

        End If

        If jj = 44 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41), ddSource(42), ddSource(43)}

        End If

        If jj = 45 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41), ddSource(42), ddSource(43), ddSource(44)}

        End If

        If jj = 46 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41), ddSource(42), ddSource(43), ddSource(44), ddSource(45)}

        End If

        If jj = 47 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41), ddSource(42), ddSource(43), ddSource(44), ddSource(45), ddSource(46)}

        End If

        ' Forty-eight ticks fill the fourth line completely, ending at ddSource(47), which is why
        ' the next size starts a fifth line.
        If jj = 48 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41), ddSource(42), ddSource(43), ddSource(44), ddSource(45), ddSource(46), ddSource(47)}

        End If

        ' At 49 the fifth line begins with ddSource(48), keeping the twelve-per-line layout of 0
        ' to 11, 12 to 23, 24 to 35, 36 to 47, then 48.
        If jj = 49 Then

            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41), ddSource(42), ddSource(43), ddSource(44), ddSource(45), ddSource(46), ddSource(47), _
                                          ddSource(48)}

        End If

        ' This is the block reached whenever more than 50 items are ticked, because the scan stops
        ' at the fiftieth and jj is then exactly 50. For example, 60 ticked items give jj = 50,
        ' and the ten ticked items that come last in list order are not dragged.
        If jj = 50 Then

            ' This literal reads ddSource(0) through ddSource(49), every slot the scan can write.
            ' It is therefore the largest FileDrop list this handler builds.
            fileData = New String() {ddSource(0), ddSource(1), ddSource(2), ddSource(3), ddSource(4), ddSource(5), ddSource(6), ddSource(7), ddSource(8), ddSource(9), ddSource(10), ddSource(11), _
                                          ddSource(12), ddSource(13), ddSource(14), ddSource(15), ddSource(16), ddSource(17), ddSource(18), ddSource(19), ddSource(20), ddSource(21), ddSource(22), ddSource(23), _
                                          ddSource(24), ddSource(25), ddSource(26), ddSource(27), ddSource(28), ddSource(29), ddSource(30), ddSource(31), ddSource(32), ddSource(33), ddSource(34), ddSource(35), _
                                          ddSource(36), ddSource(37), ddSource(38), ddSource(39), ddSource(40), ddSource(41), ddSource(42), ddSource(43), ddSource(44), ddSource(45), ddSource(46), ddSource(47), _
                                          ddSource(48), ddSource(49)}

        End If

        ' FileDrop expects an array of full paths, and the drop target receives these strings as
        ' the dropped files.
        Dim ddData As DataObject = New DataObject(DataFormats.FileDrop, fileData)
        ' DoDragDrop does not return until the drop completes or is cancelled. Only Copy is
        ' offered, so a target cannot move the files out of the working folder.
        Dim dde As DragDropEffects = ListView1.DoDragDrop(ddData, DragDropEffects.Copy)

        ' Ticks and selections are cleared after every drag, whether the drop succeeded or was
        ' cancelled. Each change to Checked raises the list's check events once per item.
        For ii = 0 To ListView1.Items.Count - 1

            ' The loop runs over every item, not just the ticked ones. Clearing the ticks means
            ' the next drag takes the single-selection branch unless items are ticked again.
            ListView1.Items(ii).Checked = False
            ' Clearing the selection leaves SelectedItems.Count at 0. If the next drag starts with
            ' no item selected and none ticked, neither branch runs, and the drag carries the
            ' single empty entry from the {""} default.
            ListView1.Items(ii).Selected = False

        Next

        ' Clearing the press point stops further MouseMove events from starting a second drag
        ' until mouseDownPoint is set again.
        mouseDownPoint = Point.Empty

    End Sub

End Class
