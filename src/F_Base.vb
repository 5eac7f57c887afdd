''' <summary>
''' Edits an XML-stored DataSet whose tables hold rows of name, value and note strings, and sends
''' rows to a running AutoCAD as drawing commands. Opening a .trx file fills lstTable with the table
''' names. Selecting a name binds grdData to that table, and the current row's value column, lines
''' of semicolon-separated coordinates, is split into grdVal for editing. Each grdVal edit is
''' rebuilt into that text and written back to the bound row, with the cell's old value pushed onto
''' undoStack; undo and redo replay those entries through the same edit path. Adding or removing a
''' table saves at once; other changes reach the file only on save.
''' </summary>
Public Class F_Base

    ''' <summary>
    ''' Path of the opened file; every save writes the whole DataSet back to it.
    ''' </summary>
    Public fName As String
    Dim ds As DataSet
    Dim dt As DataTable
    ''' <summary>
    ''' Table names joined with line breaks, rebuilt by updDataList and used for the uniqueness test
    ''' when a table is added.
    ''' </summary>
    Dim TableNameString As String
    ''' <summary>
    ''' Entries have the form "gridName^row^column^value", where value is what the cell held before
    ''' the change; redoStack uses the same form.
    ''' </summary>
    Public undoStack As New Stack(Of String)
    Public redoStack As New Stack(Of String)
    ''' <summary>
    ''' Hidden box that holds a grdVal cell's text from the start of an edit until CommitCellValue
    ''' compares it with the new value; it is never placed on the form.
    ''' </summary>
    Dim txtUR As New TextBox

    ''' <summary>
    ''' Refills the list and the name string from the DataSet's tables; the list is then sorted, so
    ''' its order need not match the table order.
    ''' </summary>
    Private Sub updDataList(uds As DataSet)
        lstTable.Items.Clear()
        TableNameString = ""
        For i = 0 To uds.Tables.Count - 1
            lstTable.Items.Add(uds.Tables(i).TableName)
            TableNameString &= uds.Tables(i).TableName & vbNewLine
        Next
        lstTable.Sorted = True
    End Sub

    Private Sub tsOpenTable_Click(sender As Object, e As EventArgs) Handles tsOpenTable.Click
        Dim openfile = New OpenFileDialog
        ' .trx files are read and written as DataSet XML.
        openfile.Filter = "База данных TRex|*.trx"
        If openfile.ShowDialog(Me) = DialogResult.OK Then
            fName = openfile.FileName
            ' A new DataSet replaces the old one, so unsaved changes to the previous file are
            ' dropped.
            ds = New DataSet
            ds.ReadXml(fName)
            Me.Text = fName
            updDataList(ds)
        End If
    End Sub
    Private Sub tsAddTable_Click(sender As Object, e As EventArgs) Handles tsAddTable.Click
        Try
            Dim tName As String = InputBox("Укажите имя новой таблицы")
            ' A name is refused when it is empty or appears anywhere in the joined list, so a part
            ' of an existing name, such as "Tab" beside "Table1", is refused too.
            If tName <> "" And Not TableNameString.Contains(tName) Then
                ' Each new table gets three string columns; the second, Значение, later holds the
                ' point list.
                dt = New DataTable(tName)
                Dim column As New DataColumn
                column.ColumnName = "Наименование"
                column.DataType = GetType(String)
                dt.Columns.Add(column)
                column = New DataColumn
                column.ColumnName = "Значение"
                column.DataType = GetType(String)
                dt.Columns.Add(column)
                column = New DataColumn
                column.ColumnName = "Примечание"
                column.DataType = GetType(String)
                dt.Columns.Add(column)
                ds.Tables.Add(dt)
                ' The file is saved at once, and the list is rebuilt so the new name counts in
                ' later uniqueness tests.
                ds.WriteXml(fName)
                updDataList(ds)
            Else
                MsgBox("Имя должно быть уникальным и его длина должна быть больше нуля")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try

    End Sub

    Private Sub tsSaveTable_Click(sender As Object, e As EventArgs) Handles tsSaveTable.Click
        Try
            ds.WriteXml(fName)
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub lstTable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTable.SelectedIndexChanged
        Try
            ' With no table selected, as when the list is cleared or a table removed, the grids show
            ' none.
            If lstTable.SelectedItem Is Nothing Then grdData.DataSource = Nothing : grdVal.Rows.Clear() : Exit Sub
            For i = 0 To ds.Tables.Count - 1
                ' The table is found by name, because the sorted list's index need not match the
                ' table index.
                If ds.Tables(i).TableName = lstTable.SelectedItem.ToString Then
                    grdData.DataSource = ds.Tables(i)
                    ' The value column is edited only through grdVal, which writes the joined
                    ' point list back to it.
                    grdData.Columns(1).ReadOnly = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub tsRemoveTable_Click(sender As Object, e As EventArgs) Handles tsRemoveTable.Click
        Try
            ' With no table selected, SelectedItem is Nothing and the error is shown in the
            ' message box instead.
            ds.Tables.Remove(lstTable.SelectedItem.ToString)
            ' Clearing the selection first lets SelectedIndexChanged unbind the grids from the
            ' removed table.
            lstTable.ClearSelected()
            ds.WriteXml(fName)
            updDataList(ds)
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub grdData_SelectionChanged(sender As Object, e As EventArgs) Handles grdData.SelectionChanged
        ' With no table bound there is no value column to show.
        If grdData.Columns.Count < 2 Then
            Exit Sub
        End If
        grdVal.Rows.Clear()
        ' The current row's value is split into lines and each line into fields at ";", one grdVal
        ' row per line and one cell per field, so "0;0;0" and "3;4;0" give two rows of three
        ' cells.
        If Not IsDBNull(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(1).Value) Then
            Dim t_box As RichTextBox
            ' The RichTextBox serves only to split the text into lines.
            t_box = New RichTextBox
            t_box.Text = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(1).Value
            For i = 0 To t_box.Lines.Count - 1
                Dim sarr = Split(t_box.Lines(i), ";")
                If sarr.Length > 0 Then
                    grdVal.Rows.Add()
                    For j = 0 To sarr.Length - 1
                        ' grdVal keeps its empty new row last, so the row just added sits at Count
                        ' - 2.
                        grdVal.Rows(grdVal.Rows.Count - 2).Cells(j).Value = sarr(j)
                    Next
                End If
            Next
        End If
    End Sub

    Private Sub grdVal_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdVal.CellEndEdit
        ' Rebuilds the value text from the first three cells of each grdVal row except the empty
        ' new row, and fills the fourth cell of each later row with its distance from the row
        ' above.
        Dim pointList As String = ""
        For i = 0 To grdVal.Rows.Count - 2
            If i = 0 Then
                pointList = grdVal.Rows(i).Cells(0).Value & ";" & grdVal.Rows(i).Cells(1).Value & ";" & grdVal.Rows(i).Cells(2).Value
            Else
                pointList &= vbNewLine & grdVal.Rows(i).Cells(0).Value & ";" & grdVal.Rows(i).Cells(1).Value & ";" & grdVal.Rows(i).Cells(2).Value
                Try
                    ' The distance is 3D when both Z cells are numbers, otherwise 2D from X and Y,
                    ' to three decimals: from 0;0;0 to 3;4;12 it is sqrt(9+16+144), shown as
                    ' 13.000, and with a blank Z on either row it is 5.000.
                    If IsNumeric(grdVal.Rows(i - 1).Cells(2).Value) And IsNumeric(grdVal.Rows(i).Cells(2).Value) Then
                        grdVal.Rows(i).Cells(3).Value = FormatNumber(Math.Sqrt((grdVal.Rows(i - 1).Cells(0).Value - grdVal.Rows(i).Cells(0).Value) ^ 2 + (grdVal.Rows(i - 1).Cells(1).Value - grdVal.Rows(i).Cells(1).Value) ^ 2 + (grdVal.Rows(i - 1).Cells(2).Value - grdVal.Rows(i).Cells(2).Value) ^ 2), 3)
                    Else
                        grdVal.Rows(i).Cells(3).Value = FormatNumber(Math.Sqrt((grdVal.Rows(i - 1).Cells(0).Value - grdVal.Rows(i).Cells(0).Value) ^ 2 + (grdVal.Rows(i - 1).Cells(1).Value - grdVal.Rows(i).Cells(1).Value) ^ 2), 3)
                    End If
                Catch ex As Exception
                    ' A non-numeric X or Y makes the subtraction throw, and the distance shows as
                    ' a dash.
                    grdVal.Rows(i).Cells(3).Value = "-"
                End Try
            End If
        Next
        ' The text goes into the current grdData row, the one grdVal was filled from.
        grdData.Rows(grdData.CurrentCell.RowIndex).Cells(1).Value = pointList
        ' The ended cell is the current one, so its old value, captured in CellBeginEdit, becomes
        ' an undo entry.
        CommitCellValue(sender.CurrentCell)
    End Sub

    Private Sub tsAcad_Click(sender As Object, e As EventArgs) Handles tsAcad.Click
        ' More than one row means there is at least one data row besides grdData's new row.
        If grdData.Rows.Count > 1 Then
            ' GetActiveObject attaches to an AutoCAD that is already running and throws a
            ' COMException if none is. Mono does not implement it; there CreateObject finds the AutoCAD
            ' of this machine by its ProgId.
            Dim acApp As AutoCAD.AcadApplication = If(Type.GetType("Mono.Runtime") IsNot Nothing, CreateObject("AutoCAD.Application"), System.Runtime.InteropServices.Marshal.GetActiveObject("AutoCAD.Application"))
            Dim acDoc As AutoCAD.AcadDocument = acApp.ActiveDocument
            Dim objectCollection(1) As AutoCAD.AcadEntity
            Dim regions As Object
            Dim pnt1, pnt2 As Object
            Dim tel As AutoCAD.Acad3DSolid
            ' Each row is a command: column 0 names it and column 1 holds its numbers. Rows run in
            ' grid order, so a region must come before the solid made from it, and the solid
            ' before its rotation.
            For j = 0 To grdData.Rows.Count - 2
                Select Case grdData.Rows(j).Cells(0).Value
                    Case "AddRegion"
                        ' The numbers are read as flat x,y pairs. A second polyline from the first
                        ' to the last vertex closes the outline, so AddRegion can make a region of
                        ' the two.
                        Dim points() As Double = ParseSemicolonTable(grdData.Rows(j).Cells(1).Value, 2)
                        objectCollection(0) = acDoc.ModelSpace.AddLightWeightPolyline(points)
                        Dim closing(3) As Double
                        closing(0) = points(0)
                        closing(1) = points(1)
                        closing(2) = points(points.Length - 2)
                        closing(3) = points(points.Length - 1)
                        objectCollection(1) = acDoc.ModelSpace.AddLightWeightPolyline(closing)
                        ' AddRegion returns an array; only its first region is revolved below.
                        regions = acDoc.ModelSpace.AddRegion(objectCollection)
                    Case "AddRevolvedSolid"
                        If IsNothing(regions) Then
                            MsgBox("Не создана область")
                        Else
                            ' Values 0 to 2 give a point on the axis, values 3 to 5 its direction,
                            ' and value 6 the angle in degrees, so 360 becomes 2π radians.
                            Dim prms() As Double = ParseSemicolonTable(grdData.Rows(j).Cells(1).Value, 3)
                            pnt1 = CreatePoint(prms(0), prms(1), prms(2))
                            pnt2 = CreatePoint(prms(3), prms(4), prms(5))
                            Dim angl As Double = prms(6) * Math.PI / 180
                            tel = acDoc.ModelSpace.AddRevolvedSolid(regions(0), pnt1, pnt2, angl)
                        End If
                    Case "Rotate3D"
                        If IsNothing(tel) Then
                            MsgBox("Не создано тело")
                        Else
                            ' The first six values are two points on the rotation axis, and the
                            ' seventh is the angle in degrees.
                            Dim prms() As Double = ParseSemicolonTable(grdData.Rows(j).Cells(1).Value, 3)
                            pnt1 = CreatePoint(prms(0), prms(1), prms(2))
                            pnt2 = CreatePoint(prms(3), prms(4), prms(5))
                            Dim angl As Double = prms(6) * Math.PI / 180
                            tel.Rotate3D(pnt1, pnt2, angl)
                        End If
                End Select
            Next

            ' Without an AddRegion row no polylines were drawn.
            objectCollection(0)?.Delete()
            objectCollection(1)?.Delete()
            ' The regions are gathered first so model space is not changed while it is being
            ' enumerated. Every region in model space is deleted, including any drawn before this
            ' run.
            Dim c As New Collection
            For Each obj In acDoc.ModelSpace
                If TypeOf obj Is AutoCAD.AcadRegion Then
                    c.Add(obj)
                End If
            Next
            For Each obj In c
                obj.Delete()
            Next
            Dim Vec(2) As Double
            ' The view is set to look along -1,-1,1, and the viewport is reassigned so AutoCAD
            ' applies the new direction.
            Vec(0) = -1 : Vec(1) = -1 : Vec(2) = 1
            acDoc.ActiveViewport.Direction = Vec
            acDoc.ActiveViewport = acDoc.ActiveViewport
            acDoc.Regen(-1)
        End If
    End Sub

    Private Sub tsRowRemove_Click(sender As Object, e As EventArgs) Handles tsRowRemove.Click
        Try
            ' The row is deleted from the bound table: Mono's Rows.RemoveAt on a bound grid keeps the
            ' data row and adds an empty one.
            grdData.Rows(grdData.CurrentCell.RowIndex).DataBoundItem.Delete()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub tsRowUp_Click(sender As Object, e As EventArgs) Handles tsRowUp.Click
        Try
            ' Row 0 has nothing above it.
            If grdData.CurrentCell.RowIndex <> 0 Then
                MoveUp(grdData, grdData.CurrentCell.RowIndex)
                grdData.CurrentCell = grdData.Rows(grdData.CurrentCell.RowIndex - 1).Cells(grdData.CurrentCell.ColumnIndex)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub tsRowDown_Click(sender As Object, e As EventArgs) Handles tsRowDown.Click
        Try
            ' RowCount - 2 is the last data row, just before the empty new row, so neither of them
            ' can move down.
            If grdData.CurrentCell.RowIndex < grdData.RowCount - 2 Then
                MoveDown(grdData, grdData.CurrentCell.RowIndex)
                grdData.CurrentCell = grdData.Rows(grdData.CurrentCell.RowIndex + 1).Cells(grdData.CurrentCell.ColumnIndex)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub grdVal_KeyDown(sender As Object, e As KeyEventArgs) Handles grdVal.KeyDown
        ' Clipboard and undo keys are marked handled so the grid does no default work for them;
        ' Ctrl+H, not Ctrl+Y, is redo.
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.C
                    CopyPaste("tsCopy")
                    e.Handled = True
                Case Keys.V
                    CopyPaste("tsPaste")
                    e.Handled = True
                Case Keys.X
                    CopyPaste("tsCut")
                    e.Handled = True
                Case Keys.Z
                    Undo_Spec()
                    e.Handled = True
                Case Keys.H
                    Redo_Spec()
                    e.Handled = True
                Case Keys.W
                Case Keys.Y

            End Select
        End If
    End Sub
    Private Sub CopyPaste(func As String)
        Select Case func
            Case "tsCopy"
                ' Copies the selected cells in the grid's clipboard formats, whose text form is
                ' tab-separated cells in CRLF-separated rows, the form Paste reads.
                Clipboard.SetDataObject(grdVal.GetClipboardContent())
            Case "tsCut"
                ' Any open edit is ended first, so its value is committed and included in what is
                ' copied.
                grdVal.EndEdit()
                Clipboard.SetDataObject(grdVal.GetClipboardContent())
                Dim cellscount As Integer = grdVal.GetCellCount(DataGridViewElementStates.Selected)
                If cellscount > 0 Then
                    ' With every cell selected, the content is copied but nothing is cleared.
                    If grdVal.AreAllCellsSelected(True) = True Then
                        MessageBox.Show("All cells are selected", "Selected Cells")
                    Else
                        ' Each cell is cleared as an edit, so the point list is written back and the
                        ' old value gets an undo entry. Making a cell current changes the selection,
                        ' so the cells are taken first.
                        For Each cell As DataGridViewCell In grdVal.SelectedCells.Cast(Of DataGridViewCell).ToArray()
                            grdVal.CurrentCell = cell
                            grdVal.BeginEdit(True)
                            cell.Value = Nothing
                            grdVal.EndEdit()
                        Next
                    End If
                End If
            Case "tsPaste"
                Dim pastedtext As String = Clipboard.GetText
                Dim colIndex As Integer = grdVal.CurrentCell.ColumnIndex
                Dim rowIndex As Integer = grdVal.CurrentCell.RowIndex
                Dim colsCount As Integer = grdVal.Columns.Count
                Dim rowsCount As Integer = grdVal.Rows.Count

                ' An open edit is ended first, so its CellEndEdit runs before the pasted cells are
                ' written.
                grdVal.EndEdit()

                ' Clipboard text is read as CRLF-separated rows of tab-separated cells. Cells past
                ' the last column and rows past the last grid row are dropped, and no rows are
                ' added. The line break that ends a spreadsheet's text starts no row.
                Dim rows As String() = pastedtext.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(New String() {vbCrLf}, StringSplitOptions.None)

                ' For example, the text 1 tab 2, line break, 3 tab 4, pasted at column 0 of row 0,
                ' fills row 0 with 1 and 2 and row 1 with 3 and 4.
                For Each rowText As String In rows
                    Dim cellCol As Integer = colIndex
                    Dim cellText As String() = rowText.Split(New Char() {ControlChars.Tab}, StringSplitOptions.None)
                    For cellIndex As Integer = 0 To cellText.Length - 1
                        Dim pastedCell As String = cellText(cellIndex)
                        If cellCol < colsCount Then
                            ' Each cell is pasted as an edit, so the point list is written back.
                            grdVal.CurrentCell = grdVal(cellCol, rowIndex)
                            grdVal.BeginEdit(True)
                            grdVal(cellCol, rowIndex).Value = pastedCell
                            grdVal.EndEdit()
                            cellCol += 1
                        Else
                            Exit For
                        End If
                    Next
                    rowIndex += 1
                    If rowIndex >= rowsCount Then
                        Exit For
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Pops the newest redo entry, saves the cell's current value as an undo entry, then writes the
    ''' entry's value back, so undo and redo reverse each other.
    ''' </summary>
    Public Sub Redo_Spec()
        If redoStack.Count > 0 Then
            Dim entry As String = redoStack.Pop
            ' Controls.Find also searches nested controls; the grid is found by the name stored in
            ' the entry.
            Dim grid As DataGridView = Me.Controls.Find(entry.Split("^").First, True).FirstOrDefault
            ' The second and third fields are the row and column, so "grdVal^2^1^15.5" gives row
            ' 2, column 1 and value 15.5.
            Dim ind = entry.Split("^").Skip(1).Take(2)
            Dim row As Integer = ind.FirstOrDefault
            Dim col As Integer = ind.LastOrDefault
            undoStack.Push(grid.Name & "^" & row & "^" & col & "^" & grid(col, row).Value)
            grid.CurrentCell = grid(col, row)
            ' The value is all that follows the third "^", carets of its own included.
            grid(col, row).Value = entry.Split({"^"c}, 4).Last
            ' An edit with the value already in place writes the point list back and adds no undo
            ' entry.
            grid.BeginEdit(True)
            grid.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Redo_Spec: the cell's current value goes onto redoStack before the popped old value
    ''' is restored, and the edit that follows writes the point list back the same way.
    ''' </summary>
    Public Sub Undo_Spec()
        If undoStack.Count > 0 Then
            Dim entry As String = undoStack.Pop ' элемент массива котрый делал возврат
            Dim grid As DataGridView = Me.Controls.Find(entry.Split("^").First, True).FirstOrDefault
            Dim ind = entry.Split("^").Skip(1).Take(2)
            Dim row As Integer = ind.FirstOrDefault
            Dim col As Integer = ind.LastOrDefault
            redoStack.Push(grid.Name & "^" & row & "^" & col & "^" & grid(col, row).Value)
            grid.CurrentCell = grid(col, row)
            grid(col, row).Value = entry.Split({"^"c}, 4).Last
            grid.BeginEdit(True)
            grid.EndEdit()
        End If
    End Sub
    ''' <summary>
    ''' Called when a grdVal edit begins; a cell with no value is stored as empty text.
    ''' </summary>
    Public Sub CaptureCellValue(str As DataGridViewCell)
        txtUR.Text = str.Value
    End Sub
    ''' <summary>
    ''' Runs at the end of each grdVal edit. It pushes an undo entry only when the text differs from
    ''' the one captured at the start, then clears the capture. Editing 3 to 4 pushes
    ''' "grdVal^row^col^3"; Undo and Redo set the value before their edit, so theirs push nothing.
    ''' </summary>
    Public Sub CommitCellValue(str As DataGridViewCell)
        ' Any error here is skipped and the next statement runs.
        On Error Resume Next
        ' An empty cell is stored as an empty string. It is tested as text, because VB compares
        ' Nothing equal to 0 too.
        str.Value = If("" & str.Value = "", "", If(txtUR.Text = str.Value, txtUR.Text, str.Value))
        If txtUR.Text <> str.Value Then undoStack.Push(str.DataGridView.Name & "^" & str.RowIndex & "^" & str.ColumnIndex & "^" & txtUR.Text)
        txtUR.Text = Nothing
    End Sub

    ''' <summary>
    ''' Pairs with CommitCellValue in CellEndEdit to tell whether the edit changed the cell.
    ''' </summary>
    Private Sub grdVal_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles grdVal.CellBeginEdit
        CaptureCellValue(sender.Item(e.ColumnIndex, e.RowIndex))
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Mono does not implement GetActiveObject; there CreateObject finds AutoCAD by its ProgId.
        Dim acApp As AutoCAD.AcadApplication = If(Type.GetType("Mono.Runtime") IsNot Nothing, CreateObject("AutoCAD.Application"), System.Runtime.InteropServices.Marshal.GetActiveObject("AutoCAD.Application"))
        Dim acDoc As AutoCAD.AcadDocument = acApp.ActiveDocument
        ' Draws a fixed cylinder in the active drawing, centred on the origin, with radius 150 and
        ' height 750.
        Dim center = CreatePoint(0, 0, 0)
        Dim height As Double = 750
        Dim radius As Double = 150
        acDoc.ModelSpace.AddCylinder(center, radius, height)
        acDoc.Regen(AutoCAD.AcRegenType.acActiveViewport)
    End Sub

    Private Sub tsUpDown_Click(sender As Object, e As EventArgs) Handles tsUpDown.Click
        ' Adds the entered number to the cell of each selected row, in the column of the first
        ' selected cell; cells selected in other columns only contribute their rows.
        Dim res As Object = InputBox("Укажите значение для ввода")
        ' Cancel gives an empty answer too, and changes nothing.
        If res = "" Then Exit Sub
        Dim rows(grdVal.SelectedCells.Count - 1) As Integer
        Dim col As Integer = grdVal.SelectedCells.Item(0).ColumnIndex
        For i = 0 To grdVal.SelectedCells.Count - 1
            rows(i) = grdVal.SelectedCells.Item(i).RowIndex
        Next
        ' A row with several selected cells is changed once.
        rows = rows.Distinct().ToArray()
        For j = 0 To rows.Length - 1
            ' Each change is made as an edit, so the point list is written back and an undo entry
            ' is pushed.
            grdVal.CurrentCell = grdVal.Rows(rows(j)).Cells(col)
            grdVal.BeginEdit(True)
            ' The number is added, e.g. 5 plus 2.5 gives 7.5.
            Dim oldValue As Double = grdVal.Rows(rows(j)).Cells(col).Value
            ' A Double plus the entered string adds as numbers.
            grdVal.Rows(rows(j)).Cells(col).Value = oldValue + res
            grdVal.EndEdit()
        Next
        ' Making each cell current moved the selection, so the changed cells are selected again.
        For j = 0 To rows.Length - 1
            grdVal.Rows(rows(j)).Cells(col).Selected = True
        Next
        Me.ResumeLayout()
    End Sub
End Class
