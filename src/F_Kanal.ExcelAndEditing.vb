' Sends the form's five grids to sheets of an Excel workbook and handles editing of the main grid
' grdData. The workbook comes from a template stored in the program's resources, which is written
' beside the executable on first use. Row insert, delete and move act on grdData and four
' companion grids at the same index, so row r stays paired across all five. Clipboard actions go
' through CopyPaste, reached from toolbar buttons and Ctrl shortcuts; those buttons are enabled
' when grdData gains focus or the pointer enters it, and disabled when it loses focus. Other
' handlers tint grid rows and owner-draw the tabs.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class F_Kanal
    Inherits Form

    Private Sub tsExcel_Click(sender As Object, e As EventArgs) Handles tsExcel.Click
        ' The template is written only when no file of that name exists, so an existing file is
        ' reused as it stands and never overwritten here.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Export_k.xlsx") = False Then
            My.Computer.FileSystem.WriteAllBytes(My.Application.Info.DirectoryPath & "\Export_k.xlsx", My.Resources.exp, False)
        End If
        ' App and Book are untyped and late bound, so their members are resolved at run time.
        ' Sheet is typed against the interop Worksheet.
        Dim App, Book
        Dim Sheet As Excel.Worksheet
        Try
            ' GetObject with no path attaches to an Excel instance that is already running. If
            ' none runs it throws, and the Catch below starts a new instance instead.
            App = GetObject(, "Excel.Application")
            Book = App.ActiveWorkbook
            ' If the active sheet of the active workbook has one of the five export sheet names,
            ' that workbook is the target, so a second export writes into the one already open.
            ' Otherwise the template is opened. If Excel runs with no workbook, Book is Nothing,
            ' this line throws, and control also goes to the Catch.
            If Book.ActiveSheet.Name <> "Расчётные данные" And Book.ActiveSheet.Name <> "Выборка" And Book.ActiveSheet.Name <> "Бетон - Сталь" And Book.ActiveSheet.Name <> "Итог" And Book.ActiveSheet.Name <> "Гильзы" Then
                Book = App.Workbooks.Open(My.Application.Info.DirectoryPath & "\Export_k.xlsx")
            End If
        Catch ex As Exception
            MsgBox("Можете заранее запустить Excel тогда связь стабильнее" & vbNewLine & ex.Message)
            ' The new instance is created only after the message box is closed.
            App = CreateObject("Excel.Application")
            Book = App.Workbooks.Open(My.Application.Info.DirectoryPath & "\Export_k.xlsx")
        End Try
        ' Excel is made visible and left running, so the filled workbook stays open for the user
        ' after the method ends.
        App.Visible = True
        Book.Sheets("Расчётные данные").Select()
        Sheet = Book.ActiveSheet
        tsProg.Value = 0
        tsProg.Visible = True
        lblProg.Text = ""
        lblProg.Visible = True
        Try
            lblProg.Text = "Отправка таблицы (Расчётные данные)"
            ' Each sheet's data rows are cleared first, so a workbook exported before keeps none of
            ' its old values where zeros, now skipped, or fewer rows come.
            Sheet.Rows("3:" & Sheet.Rows.Count).ClearContents()
            ' The loop stops at RowCount - 2, so grdData's last row is not exported. The paste and
            ' move-down checks below treat that same row as off limits. Maximum equals the last
            ' value given to tsProg, r + 1.
            tsProg.Maximum = grdData.RowCount - 1
            For r = 0 To grdData.RowCount - 2
                For c = 0 To grdData.ColumnCount - 1
                    ' A numeric cell equal to zero is skipped and its sheet cell stays blank. Any
                    ' other value, numeric or not, is written as is. For example, 0 leaves the
                    ' cell empty, while 12.5 and text are both written.
                    If IsNumeric(grdData.Rows(r).Cells(c).Value) Then
                        If grdData.Rows(r).Cells(c).Value <> 0 Then
                            ' Grid row r goes to sheet row r + 3 and column c to column c + 1,
                            ' because Excel counts from 1. Rows 1–2 are the template's heading and
                            ' survive the clear above.
                            Sheet.Cells(r + 3, c + 1) = grdData.Rows(r).Cells(c).Value
                            ' Each cell is a separate COM call, so DoEvents lets the progress bar
                            ' and label repaint during the export. It also lets other pending UI
                            ' events run in the meantime.
                            My.Application.DoEvents()
                        End If
                    Else
                        Sheet.Cells(r + 3, c + 1) = grdData.Rows(r).Cells(c).Value
                        My.Application.DoEvents()
                    End If
                Next
                tsProg.Value = r + 1
            Next
            Book.Sheets("Выборка").Select()
            Sheet = Book.ActiveSheet
            tsProg.Value = 0
            lblProg.Text = "Отправка таблицы (Выборка ж/б элементов)"
            ' On this sheet the data starts at row 6, so grid row r goes to row r + 6. Unlike
            ' grdData, every row of this grid is exported.
            Sheet.Rows("6:" & Sheet.Rows.Count).ClearContents()
            tsProg.Maximum = grdVyborka.RowCount
            For r = 0 To grdVyborka.RowCount - 1
                For c = 0 To grdVyborka.ColumnCount - 1
                    If IsNumeric(grdVyborka.Rows(r).Cells(c).Value) Then
                        If grdVyborka.Rows(r).Cells(c).Value <> 0 Then
                            Sheet.Cells(r + 6, c + 1) = grdVyborka.Rows(r).Cells(c).Value
                            My.Application.DoEvents()
                        End If
                    Else
                        Sheet.Cells(r + 6, c + 1) = grdVyborka.Rows(r).Cells(c).Value
                        My.Application.DoEvents()
                    End If

                Next
                tsProg.Value = r + 1
            Next

            Book.Sheets("Бетон - Сталь").Select()
            Sheet = Book.ActiveSheet
            tsProg.Value = 0
            lblProg.Text = "Отправка таблицы (Бетон - Сталь)"
            ' This sheet's data starts at row 4, so grid row r goes to sheet row r + 4.
            Sheet.Rows("4:" & Sheet.Rows.Count).ClearContents()
            tsProg.Maximum = grdBetonStal.RowCount
            For r = 0 To grdBetonStal.RowCount - 1
                For c = 0 To grdBetonStal.ColumnCount - 1
                    If IsNumeric(grdBetonStal.Rows(r).Cells(c).Value) Then
                        If grdBetonStal.Rows(r).Cells(c).Value <> 0 Then
                            Sheet.Cells(r + 4, c + 1) = grdBetonStal.Rows(r).Cells(c).Value
                            My.Application.DoEvents()
                        End If
                    Else
                        Sheet.Cells(r + 4, c + 1) = grdBetonStal.Rows(r).Cells(c).Value
                        My.Application.DoEvents()
                    End If
                Next
                tsProg.Value = r + 1
            Next

            Book.Sheets("Итог").Select()
            Sheet = Book.ActiveSheet
            tsProg.Value = 0
            lblProg.Text = "Отправка таблицы (Итог)"
            Sheet.Rows("3:" & Sheet.Rows.Count).ClearContents()
            ' The column header texts are rewritten into row 1 on each export, so the sheet
            ' follows the grid's current columns. Row 2 is neither cleared nor written.
            For c = 0 To grdItog.ColumnCount - 1
                Sheet.Cells(1, c + 1) = grdItog.Columns(c).HeaderText
                My.Application.DoEvents()
            Next
            tsProg.Maximum = grdItog.RowCount
            For r = 0 To grdItog.RowCount - 1
                For c = 0 To grdItog.ColumnCount - 1
                    If IsNumeric(grdItog.Rows(r).Cells(c).Value) Then
                        If grdItog.Rows(r).Cells(c).Value <> 0 Then
                            Sheet.Cells(r + 3, c + 1) = grdItog.Rows(r).Cells(c).Value
                            My.Application.DoEvents()
                        End If
                    Else
                        Sheet.Cells(r + 3, c + 1) = grdItog.Rows(r).Cells(c).Value
                        My.Application.DoEvents()
                    End If
                Next
                tsProg.Value = r + 1
            Next

            Book.Sheets("Гильзы").Select()
            Sheet = Book.ActiveSheet
            tsProg.Value = 0
            lblProg.Text = "Отправка таблицы (Гильзы)"
            ' Data starts at row 2. Column A gets each row's header cell and columns B–E get the
            ' grid's first four cells. Zeros are written here, not skipped, and any further grid
            ' columns are not sent.
            Sheet.Rows("2:" & Sheet.Rows.Count).ClearContents()
            tsProg.Maximum = GilzaGrid.RowCount
            For r = 0 To GilzaGrid.RowCount - 1
                Sheet.Cells(r + 2, 1) = GilzaGrid.Rows(r).HeaderCell.Value
                Sheet.Cells(r + 2, 2) = GilzaGrid.Rows(r).Cells(0).Value
                Sheet.Cells(r + 2, 3) = GilzaGrid.Rows(r).Cells(1).Value
                Sheet.Cells(r + 2, 4) = GilzaGrid.Rows(r).Cells(2).Value
                Sheet.Cells(r + 2, 5) = GilzaGrid.Rows(r).Cells(3).Value
                My.Application.DoEvents()
                tsProg.Value = r + 1
            Next

            ' The export ends with this sheet shown to the user.
            Book.Sheets("Выборка").Select()
        Catch ex As Exception
            ' On any failure during the export the workbook is closed without saving. Quit then
            ' ends the whole Excel instance, including one that was already running before the
            ' export.
            MsgBox(ex.Message)
            Book.Close(False)
            App.Quit()
            App = Nothing
            Book = Nothing
            Sheet = Nothing

        End Try
        ' The progress controls are hidden on both the success and the failure path.
        tsProg.Visible = False
        lblProg.Visible = False
    End Sub

    ''' <summary>
    ''' Runs only while chkDiamKol is checked. The tint depends on column 4 and on column 6 compared
    ''' against the limits numDk10 and numDk15. Example with limits 10 and 20: a row with 1500 in
    ''' column 4 turns yellow when column 6 is 25 and white when it is 15. The event fires once per
    ''' cell, so each row is evaluated again for every cell. Rows with any other column 4 value, or
    ''' all rows while unchecked, keep the colour they last had.
    ''' </summary>
    Private Sub grdVyborka_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdVyborka.CellFormatting
        If chkDiamKol.Checked = True Then
            If grdVyborka.Rows(e.RowIndex).Cells(4).Value = 1000 Then
                If grdVyborka.Rows(e.RowIndex).Cells(6).Value > numDk10.Value Then
                    grdVyborka.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow
                Else
                    grdVyborka.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                End If
            End If

            If grdVyborka.Rows(e.RowIndex).Cells(4).Value = 1500 Then
                ' For 1500 the row is white only inside the range numDk10..numDk15, limits
                ' included.
                If grdVyborka.Rows(e.RowIndex).Cells(6).Value < numDk10.Value Or grdVyborka.Rows(e.RowIndex).Cells(6).Value > numDk15.Value Then
                    grdVyborka.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow
                Else
                    grdVyborka.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                End If
            End If

            If grdVyborka.Rows(e.RowIndex).Cells(4).Value = 2000 Then
                ' For 2000 the logic is inverted: a value above numDk15 is white, and a value at
                ' or below it is yellow.
                If grdVyborka.Rows(e.RowIndex).Cells(6).Value > numDk15.Value Then
                    grdVyborka.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                Else
                    grdVyborka.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles both limit controls. Refresh repaints grdVyborka, which raises CellFormatting again,
    ''' so the tints follow the new limits.
    ''' </summary>
    Private Sub numDk10_ValueChanged(sender As Object, e As EventArgs) Handles numDk10.ValueChanged, numDk15.ValueChanged
        grdVyborka.Refresh()
    End Sub

    ''' <summary>
    ''' Fires only when the TabControl's DrawMode is owner-draw. The selected tab is filled with its
    ''' page's BackColor and its text drawn in the page's ForeColor. Every other tab gets DefColor
    ''' and black text. The text is centred horizontally and moved 5 pixels down.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles TabControl1.DrawItem
        Dim Graphic As Graphics = e.Graphics
        Dim TabP As TabPage = TabControl1.TabPages(e.Index)
        Dim TabBrush As Brush
        Dim TextFormat As New StringFormat()
        Dim TabTextArea As New RectangleF(e.Bounds.X, e.Bounds.Y + 5,
                                          e.Bounds.Width, e.Bounds.Height - 2)
        TextFormat.Alignment = StringAlignment.Center
        Dim Strtxt As String = TabP.Text
        If TabControl1.SelectedIndex = e.Index Then
            TabBrush = New SolidBrush(TabP.BackColor)
            Graphic.FillRectangle(TabBrush, e.Bounds)
            TabBrush = New SolidBrush(TabP.ForeColor)
            Graphic.DrawString(Strtxt, TabControl1.Font, TabBrush, TabTextArea, TextFormat)
        Else
            TabBrush = New SolidBrush(DefColor)
            Graphic.FillRectangle(TabBrush, e.Bounds)
            TabBrush = New SolidBrush(Color.Black)
            Graphic.DrawString(Strtxt, TabControl1.Font, TabBrush, TabTextArea, TextFormat)
        End If
    End Sub

    ''' <summary>
    ''' Handles changes to both the font name and the size text. The result is saved to the user
    ''' settings and applied to the form, and child controls without a font of their own inherit it.
    ''' Any exception is shown in a message box.
    ''' </summary>
    Private Sub cmbFont_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFont.SelectedIndexChanged, txtFontSize.TextChanged
        Try
            Dim t As Single
            If IsNumeric(txtFontSize.Text) Then
                t = txtFontSize.Text
            Else
                ' Val reads leading digits with a period as decimal point, so "12pt" gives 12 and
                ' an empty text gives 0.
                t = Val(txtFontSize.Text)
            End If
            ' Sizes below 5, including the 0 from empty text, fall back to the form's current font
            ' size.
            If t < 5 Then t = Font.Size

            My.Settings.UserFont = New Drawing.Font(cmbFont.Text, t)
            My.Settings.Save()
            Me.Font = New Drawing.Font(My.Settings.UserFont.Name, My.Settings.UserFont.Size)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both the Enter and MouseEnter events of grdData.
    ''' </summary>
    Private Sub grdData_Enter(sender As Object, e As EventArgs) Handles grdData.Enter, grdData.MouseEnter
        tsCopy.Enabled = True
        tsCut.Enabled = True
        tsPaste.Enabled = True
        tsAddRow.Enabled = True
        tsDeleteRow.Enabled = True
        tsUp.Enabled = True
        tsDown.Enabled = True
        tsUndo.Enabled = True
        tsRedo.Enabled = True
    End Sub

    Private Sub grdData_Leave(sender As Object, e As EventArgs) Handles grdData.Leave
        tsCopy.Enabled = False
        tsCut.Enabled = False
        tsPaste.Enabled = False
        tsAddRow.Enabled = False
        tsDeleteRow.Enabled = False
        tsUp.Enabled = False
        tsDown.Enabled = False
        tsUndo.Enabled = False
        tsRedo.Enabled = False
    End Sub
    ''' <summary>
    ''' Dispatches on the button's Name, so the tsCopy, tsCut or tsPaste button decides the action.
    ''' Only a selection of exactly one cell is handled; any other selection shows a message
    ''' instead.
    ''' </summary>
    Private Sub CopyPaste(tsButton As ToolStripButton)
        If grdData.SelectedCells.Count = 1 Then
            Select Case tsButton.Name
                Case tsCopy.Name
                    ' SetText refuses an empty text; an empty cell is copied as one.
                    Clipboard.SetDataObject("" & grdData.SelectedCells(0).Value)
                Case tsCut.Name
                    Clipboard.SetDataObject("" & grdData.SelectedCells(0).Value)
                    grdData.SelectedCells(0).Value = Nothing
                Case tsPaste.Name
                    ' Pasting into grdData's last row is refused. The clipboard text goes into the
                    ' current cell between BeginEdit and EndEdit, so it is committed at once.
                    If grdData.CurrentCell.RowIndex = grdData.RowCount - 1 Then Exit Sub
                    grdData.BeginEdit(True)
                    grdData.CurrentCell.Value = My.Computer.Clipboard.GetText
                    grdData.EndEdit()
            End Select
        Else
            MsgBox("Пока можно копировать только одно значение", MsgBoxStyle.Information)
        End If

    End Sub
    ''' <summary>
    ''' Ctrl+C, Ctrl+V and Ctrl+X go to CopyPaste, Ctrl+Z to Undo_Spec and Ctrl+H to Redo_Spec.
    ''' Setting Handled keeps the grid from also acting on these keys itself.
    ''' </summary>
    Private Sub grdData_KeyDown(sender As Object, e As KeyEventArgs) Handles grdData.KeyDown
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.C
                    CopyPaste(tsCopy)
                    e.Handled = True
                Case Keys.V
                    CopyPaste(tsPaste)
                    e.Handled = True
                Case Keys.X
                    CopyPaste(tsCut)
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

    Private Sub tsMainTable_Click(sender As Object, e As EventArgs) Handles tsMainTable.Click
        ' Panel1 of splMain is hidden while tsMainTable is checked.
        splMain.Panel1Collapsed = tsMainTable.Checked
    End Sub

    Private Sub tsHelp_Click(sender As Object, e As EventArgs) Handles tsHelp.Click
        Dim url = "http://normativ.go.kg/page/vkk2.php"
        ' Mono runs an address as a program; on Linux the desktop's opener, xdg-open, takes it.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", url) Else Process.Start(url)
    End Sub

    ''' <summary>
    ''' A blank row is inserted at the current row index in each companion grid, and in grdData
    ''' last. Inserting above the current cell pushes its row index down, so doing grdData first
    ''' would give the other grids a shifted index. If one insert throws, the grids before it
    ''' already have their new row.
    ''' </summary>
    Private Sub tsAddRow_Click(sender As Object, e As EventArgs) Handles tsAddRow.Click
        Try
            grdVyborka.Rows.Insert(grdData.CurrentCell.RowIndex)
            grdBetonStal.Rows.Insert(grdData.CurrentCell.RowIndex)
            grdItog.Rows.Insert(grdData.CurrentCell.RowIndex)
            GilzaGrid.Rows.Insert(grdData.CurrentCell.RowIndex)
            grdData.Rows.Insert(grdData.CurrentCell.RowIndex)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the row at the same index from all five grids. grdData goes first, so if its removal
    ''' throws, nothing is removed from the others.
    ''' </summary>
    Private Sub tsDeleteRow_Click(sender As Object, e As EventArgs) Handles tsDeleteRow.Click
        Try
            ' The index is taken first: the current cell moves, or goes, with the removed row.
            Dim row As Integer = grdData.CurrentCell.RowIndex
            grdData.Rows.RemoveAt(row)
            grdVyborka.Rows.RemoveAt(row)
            grdBetonStal.Rows.RemoveAt(row)
            grdItog.Rows.RemoveAt(row)
            GilzaGrid.Rows.RemoveAt(row)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Row 0 cannot move up. BolOpenTable stays True while all five grids move the same row up, and
    ''' is set back afterwards.
    ''' </summary>
    Private Sub tsUp_Click(sender As Object, e As EventArgs) Handles tsUp.Click
        If grdData.CurrentCell.RowIndex = 0 Then Exit Sub
        BolOpenTable = True
        M_Vybor.MoveUp(grdData, grdData.CurrentCell.RowIndex)
        M_Vybor.MoveUp(grdVyborka, grdData.CurrentCell.RowIndex)
        M_Vybor.MoveUp(grdBetonStal, grdData.CurrentCell.RowIndex)
        M_Vybor.MoveUp(grdItog, grdData.CurrentCell.RowIndex)
        M_Vybor.MoveUp(GilzaGrid, grdData.CurrentCell.RowIndex)
        ' The current cell follows the moved row. For example, a current cell in row 3 ends in row
        ' 2, same column.
        grdData.CurrentCell = grdData.Rows(grdData.CurrentCell.RowIndex - 1).Cells(grdData.CurrentCell.ColumnIndex)
        BolOpenTable = False
    End Sub

    Private Sub tsDown_Click(sender As Object, e As EventArgs) Handles tsDown.Click
        ' RowCount - 2 is the last row that can hold data, so no row moves onto grdData's last
        ' row. For example, with RowCount 6 a current row of 4 exits, while row 3 moves to 4.
        If grdData.CurrentCell.RowIndex >= grdData.RowCount - 2 Then Exit Sub
        BolOpenTable = True
        M_Vybor.MoveDown(grdData, grdData.CurrentCell.RowIndex)
        M_Vybor.MoveDown(grdVyborka, grdData.CurrentCell.RowIndex)
        M_Vybor.MoveDown(grdBetonStal, grdData.CurrentCell.RowIndex)
        M_Vybor.MoveDown(grdItog, grdData.CurrentCell.RowIndex)
        M_Vybor.MoveDown(GilzaGrid, grdData.CurrentCell.RowIndex)
        grdData.CurrentCell = grdData.Rows(grdData.CurrentCell.RowIndex + 1).Cells(grdData.CurrentCell.ColumnIndex)
        BolOpenTable = False
    End Sub

    Private Sub ToolStripSplitButton1_Click(sender As Object, e As EventArgs) Handles ToolStripSplitButton1.Click
        ' A click on the button's main part also opens its drop-down, not only a click on the
        ' arrow.
        ToolStripSplitButton1.ShowDropDown()
    End Sub

    Private Sub tsCut_Click(sender As Object, e As EventArgs) Handles tsCut.Click
        CopyPaste(tsCut)
    End Sub

    Private Sub tsCopy_Click(sender As Object, e As EventArgs) Handles tsCopy.Click
        CopyPaste(tsCopy)
    End Sub

    Private Sub tsPaste_Click(sender As Object, e As EventArgs) Handles tsPaste.Click
        CopyPaste(tsPaste)
    End Sub

    ''' <summary>
    ''' Rows whose first cell is "-" get the DefColor background. All other rows are left unchanged.
    ''' </summary>
    Private Sub grdGData_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdGData.CellFormatting
        If grdGData.Rows(e.RowIndex).Cells(0).Value = "-" Then
            grdGData.Rows(e.RowIndex).DefaultCellStyle.BackColor = DefColor
        End If
    End Sub

    ''' <summary>
    ''' Edits on "-" rows leave GilzaDataEdit alone; an edit starting on any other row sets it True.
    ''' The edit itself is never cancelled here, and nothing in this handler resets the flag.
    ''' </summary>
    Private Sub grdGData_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles grdGData.CellBeginEdit
        If grdGData.Rows(e.RowIndex).Cells(0).Value = "-" Then Exit Sub
        GilzaDataEdit = True
    End Sub
End Class
