' Keeps a caret-delimited undo and redo history for edits in data grids, writes one typed value
' down a column of selected rows, and routes a set of menu items to GroupEdit. When grdData starts
' editing a cell, CaptureCellValue parks the cell's current value in txtUR. CommitCellValue later
' compares that value with the committed one and, if they differ, pushes
' "gridName^row^col^oldValue" onto undoStack. Undo_Spec and Redo_Spec pop such an entry, record
' the cell's present value on the opposite stack in the same format, then write the popped value
' back, so the two stacks trade entries one for one. txtUR is the only state carried from capture
' to commit, so a capture must come before each commit. Every menu handler brackets its GroupEdit
' call with SuspendLayout and ResumeLayout and passes grdData with a fixed integer that its group
' of items shares.
Partial Public Class F_Voda
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reapplies the most recently undone edit and pushes the value it replaces onto undoStack, so undo
    ''' and redo can alternate on the same cell. Does nothing when redoStack is empty.
    ''' </summary>
    Public Sub Redo_Spec()
        ' Undo_Spec pushes entries here in the four-field form grid^row^col^value, the form the
        ' parsing below expects.
        If redoStack.Count > 0 Then
            Dim entry As String = redoStack.Pop()
            ' The first field is a control Name. Controls.Find with True also searches nested
            ' containers, so the grid is found even inside a panel or tab page, and the first
            ' match is used.
            Dim grid As DataGridView = Controls.Find(entry.Split("^").First(), True).FirstOrDefault()
            ' Skip(1).Take(2) yields the second and third fields. Carets inside the value come
            ' after them, so they never shift the indices.
            Dim ind = (From m In entry.Split("^") Select m).Skip(1).Take(2)
            ' The second field holds the row index and the third the column index, as
            ' CommitCellValue writes them. grid.Item takes the column first, so Item(col, row)
            ' reaches the original cell. Example: "grdData^4^2^100" puts "100" into row 4, column 2.
            Dim row = CInt(ind.FirstOrDefault())
            Dim col = CInt(ind.LastOrDefault())
            ' The cell's present value is saved before the next line overwrites it. Swapping the
            ' two steps would save the value being restored and lose the one replaced. A cell
            ' holding Nothing concatenates as an empty string, so undoing later writes "" rather
            ' than Nothing.
            undoStack.Push(grid.Name & "^" & row & "^" & col & "^" & grid.Item(col, row).Value)
            ' The text after the third caret, carets of its own included, is the value. It is
            ' written back as a String whatever type the cell held before.
            grid.Item(col, row).Value = entry.Split({"^"c}, 4).Last()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of Redo_Spec. It restores the last recorded value and moves the replaced one onto
    ''' redoStack. Does nothing when undoStack is empty.
    ''' </summary>
    Public Sub Undo_Spec()
        ' Entries come from CommitCellValue, which writes the pre-edit value, and from Redo_Spec,
        ' which writes the value it is about to replace. Both use grid^row^col^value.
        If undoStack.Count > 0 Then
            Dim entry As String = undoStack.Pop()
            ' Lookup and parsing match Redo_Spec field for field, so either stack can hold entries
            ' for any grid the form can find by name.
            Dim grid As DataGridView = Controls.Find(entry.Split("^").First(), True).FirstOrDefault()
            Dim ind = (From m In entry.Split("^") Select m).Skip(1).Take(2)
            Dim row = CInt(ind.FirstOrDefault())
            Dim col = CInt(ind.LastOrDefault())
            ' The order is the same as in Redo_Spec, so redo after undo puts the edited value
            ' back. Example: a cell edited from 5 to 7 leaves "grdData^3^1^5" on undoStack. Undo
            ' then pushes "grdData^3^1^7" to redoStack and writes "5".
            redoStack.Push(grid.Name & "^" & row & "^" & col & "^" & grid.Item(col, row).Value)
            grid.Item(col, row).Value = entry.Split({"^"c}, 4).Last()
        End If
    End Sub

    ''' <summary>
    ''' Runs from grdData_CellBeginEdit, before the user can change the cell. txtUR is a one-slot
    ''' store that CommitCellValue compares against, so a second capture before a commit replaces
    ''' the first.
    ''' </summary>
    Public Sub CaptureCellValue(str As DataGridViewCell)

        txtUR.Text = str.Value
    End Sub

    ''' <summary>
    ''' Rewrites the cell's value in normalized form, then records an undo entry only when that
    ''' value differs from the one CaptureCellValue stored. The entry carries the cell's own grid
    ''' name and indices, so Undo_Spec can find the cell again without being told which grid it
    ''' belongs to.
    ''' </summary>
    Public Sub CommitCellValue(str As DataGridViewCell)
        ' With On Error Resume Next, a statement that throws is skipped and the next one runs, so
        ' txtUR is still emptied at the end.
        On Error Resume Next
        ' A missing or empty value becomes "". It is tested as text, because VB compares Nothing
        ' equal to 0 and False too. Any other value is assigned back unchanged.
        str.Value = If("" & str.Value = "", "", If(txtUR.Text = str.Value, txtUR.Text, str.Value))
        ' The comparison is against the value just written. Example: txtUR "5" and a committed "7"
        ' push "grdData^3^1^5". Entering and leaving a cell without changing it pushes nothing, so
        ' the history holds only real changes.
        If txtUR.Text <> str.Value Then undoStack.Push(str.DataGridView.Name & "^" & str.RowIndex & "^" & str.ColumnIndex & "^" & txtUR.Text)
        ' Emptying txtUR ends this capture, so the next commit is measured against a fresh
        ' CaptureCellValue.
        txtUR.Text = Nothing
    End Sub

    Private Sub grdData_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles grdData.CellBeginEdit
        ' sender is the grid that raised the event. Item takes the column first, then the row, the
        ' same order Undo_Spec and Redo_Spec use.
        CaptureCellValue(sender.Item(e.ColumnIndex, e.RowIndex))
        grdData.Rows.Item(e.RowIndex).DefaultCellStyle.BackColor = My.Settings.DefColor
    End Sub
    Private Sub tsRedo_Click(sender As Object, e As EventArgs) Handles tsRedo.Click
        Redo_Spec()
    End Sub

    Private Sub tsUndo_Click(sender As Object, e As EventArgs) Handles tsUndo.Click
        Undo_Spec()
    End Sub

    ''' <summary>
    ''' Every write goes through BeginEdit and EndEdit, so each target cell raises CellBeginEdit and
    ''' has its old value captured, the same path a hand-typed edit takes.
    ''' </summary>
    Private Sub tsEdit_Click(sender As Object, e As EventArgs) Handles tsEdit.Click
        SuspendLayout()
        ' InputBox returns "" both for empty input and for Cancel. Either way, nothing changes.
        Dim value As Object = InputBox("Укажите значение для ввода")
        ' ResumeLayout is called before leaving, so the SuspendLayout above stays paired on the
        ' early exit too.
        If value = "" Then ResumeLayout() : Exit Sub
        ' Row indices are copied out first because assigning CurrentCell below changes
        ' SelectedCells. There is one slot per selected cell, so two selected cells in the same
        ' row write that row twice.
        Dim rows As Integer() = New Integer(grdData.SelectedCells.Count() - 1) {}
        ' The column comes from the first entry of SelectedCells only, and a cell selected in
        ' another column adds just its row. Example: with row 2 of column 3 selected first and row
        ' 5 of column 4 second, rows 2 and 5 of column 3 are written.
        Dim col As Integer = grdData.SelectedCells.Item(0).ColumnIndex
        For i As Integer = 0 To grdData.SelectedCells.Count() - 1
            rows(i) = grdData.SelectedCells.Item(i).RowIndex
        Next
        For j As Integer = 0 To (rows.Length - 1)
            ' Making the target current lets BeginEdit open that cell. BeginEdit raises
            ' CellBeginEdit, whose handler stores the old value in txtUR before the assignment
            ' replaces it.
            grdData.CurrentCell = grdData.Rows(rows(j)).Cells(col)
            grdData.BeginEdit(True)
            grdData.Rows(rows(j)).Cells(col).Value = value
            ' Edit mode on the current cell ends before the loop moves to the next row.
            grdData.EndEdit()
        Next
        ' The write loop changed the selection. Only that column is reselected, whatever columns were
        ' selected before.
        For j As Integer = 0 To (rows.Length - 1)
            grdData.Rows(rows(j)).Cells(col).Selected = True
        Next
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' GroupEdit receives the clicked menu item, the grid and a fixed integer. This item and the
    ''' four after it pass 1. Any layout pending from the call is performed when ResumeLayout runs.
    ''' </summary>
    Private Sub МеталToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles МеталToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(МеталToolStripMenuItem, grdData, 1)
        ResumeLayout()
    End Sub

    Private Sub МуфтаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles МуфтаToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(МуфтаToolStripMenuItem, grdData, 1)
        ResumeLayout()
    End Sub

    Private Sub ППToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ППToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(ППToolStripMenuItem, grdData, 1)
        ResumeLayout()
    End Sub

    Private Sub ПЭToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПЭToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(ПЭToolStripMenuItem, grdData, 1)
        ResumeLayout()
    End Sub

    Private Sub СальникToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СальникToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(СальникToolStripMenuItem, grdData, 1)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' ts1 through ts9 each have their own handler, pass their own field and all pass 8.
    ''' </summary>
    Private Sub ts1_Click(sender As Object, e As EventArgs) Handles ts1.Click
        SuspendLayout()
        GroupEdit(ts1, grdData, 8)
        ResumeLayout()
    End Sub

    Private Sub ts2_Click(sender As Object, e As EventArgs) Handles ts2.Click
        SuspendLayout()
        GroupEdit(ts2, grdData, 8)
        ResumeLayout()
    End Sub

    Private Sub ts3_Click(sender As Object, e As EventArgs) Handles ts3.Click
        SuspendLayout()
        GroupEdit(ts3, grdData, 8)
        ResumeLayout()
    End Sub

    Private Sub ts4_Click(sender As Object, e As EventArgs) Handles ts4.Click
        SuspendLayout()
        GroupEdit(ts4, grdData, 8)
        ResumeLayout()
    End Sub

    Private Sub ts5_Click(sender As Object, e As EventArgs) Handles ts5.Click
        SuspendLayout()
        GroupEdit(ts5, grdData, 8)
        ResumeLayout()
    End Sub

    Private Sub ts6_Click(sender As Object, e As EventArgs) Handles ts6.Click
        SuspendLayout()
        GroupEdit(ts6, grdData, 8)
        ResumeLayout()
    End Sub

    Private Sub ts7_Click(sender As Object, e As EventArgs) Handles ts7.Click
        SuspendLayout()
        GroupEdit(ts7, grdData, 8)
        ResumeLayout()
    End Sub

    Private Sub ts8_Click(sender As Object, e As EventArgs) Handles ts8.Click
        SuspendLayout()
        GroupEdit(ts8, grdData, 8)
        ResumeLayout()
    End Sub

    Private Sub ts9_Click(sender As Object, e As EventArgs) Handles ts9.Click
        SuspendLayout()
        GroupEdit(ts9, grdData, 8)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' The У items, from У1 through У16г, all pass 11.
    ''' </summary>
    Private Sub У1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У1ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(У1ToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У2ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(У2ToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У2аToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У2аToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(У2аToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У3ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(У3ToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У4гToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У4гToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(У4гToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У5ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У5ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(У5ToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У6гToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У6гToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(У6гToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У7ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У7ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(У7ToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У8гToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У8гToolStripMenuItem.Click
        SuspendLayout()
        ' Casting sender yields the item that raised Click. With one item in the Handles clause,
        ' it is the same object as У8гToolStripMenuItem, so the call matches the field-passing
        ' handlers above.
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У9ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У9ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У10гToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У10гToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У11ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У11ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У12гToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У12гToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У13ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У13ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У14гToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У14гToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У15ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У15ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub У16гToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles У16гToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 11)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' СМ1 through СМ15 all pass 12 and take the item from sender.
    ''' </summary>
    Private Sub СМ1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ1ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ2ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ3ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ4ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ5ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ5ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ6ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ6ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ7ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ7ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ8ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ9ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ9ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ10ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ10ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ11ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ11ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ12ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ13ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ13ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ14ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ14ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub СМ15ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СМ15ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 12)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' One handler serves three items, so reading the item from sender is what tells GroupEdit
    ''' which one was clicked. All three pass 13.
    ''' </summary>
    Private Sub tsI_Click(sender As Object, e As EventArgs) Handles tsI.Click,
                                                                        tsII.Click,
                                                                        tsIII.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 13)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' Three items share this handler and pass 14. sender identifies the clicked one.
    ''' </summary>
    Private Sub КПаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КПаToolStripMenuItem.Click,
                                                                        Н30ToolStripMenuItem.Click,
                                                                        НК80ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 14)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' Four items share this handler and pass 15. As above, sender carries the clicked item.
    ''' </summary>
    Private Sub ЗеленаяЗонаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗеленаяЗонаToolStripMenuItem.Click,
                                                                        ДорогаToolStripMenuItem.Click,
                                                                        НезастроеннаяТерриторияToolStripMenuItem.Click,
                                                                        ДорогагрунтToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 15)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' ToolStripMenuItem6 through ToolStripMenuItem14 each have their own handler and all pass 16.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 16)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' ToolStripMenuItem2, ToolStripMenuItem3 and ToolStripMenuItem4 each have their own handler
    ''' and pass 17.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 17)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 17)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        SuspendLayout()
        GroupEdit(CType(sender, ToolStripMenuItem), grdData, 17)
        ResumeLayout()
    End Sub

End Class
