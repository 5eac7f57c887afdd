' Saves and loads the semicolon-separated .vvk table held in grdData, and keeps four side grids
' (grdVyborka, grdBetonStal, grdItog, GilzaGrid) aligned with it row for row. Every load, insert,
' delete and move touches all five grids, so one row index names the same record in each. The
' shared BolOpenTable flag is raised around bulk changes so the grid change handlers that test it
' stay idle. fName carries the current path between Save, Save As and Open. Edits begun in the
' sleeve table grdGData are offered for saving to gilza.csv when the form closes.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Text

Partial Public Class F_Voda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty value makes the next SaveVK ask for a path.
    ''' </summary>
    Dim fName As String 'Имя открытого файла

    ''' <summary>
    ''' Returns a count for a node code. For an empty code it counts the numeric cells in columns 2
    ''' to 6 of grdData's current row, so a row with numbers in columns 2, 3 and 5 gives 3. Each
    ''' listed code returns a fixed 2, 3 or 4. Any other code returns 0, because the result was set
    ''' to 0 first and no Case assigns it.
    ''' </summary>
    Private Function Kol_vo_Podrkl(uzel As String) As Integer
        Kol_vo_Podrkl = 0
        Select Case uzel
            Case ""
                For c = 2 To 6
                    If IsNumeric(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(c).Value) Then _
            Kol_vo_Podrkl = Kol_vo_Podrkl + 1
                Next
                Return Kol_vo_Podrkl
            Case "У-1" : Return 2
            Case "У-2" : Return 2
            Case "У-2а" : Return 2
            Case "У-3" : Return 3
            Case "У-4г" : Return 2
            Case "У-5" : Return 3
            Case "У-6г" : Return 3
            Case "У-7" : Return 4
            Case "У-8г" : Return 4
            Case "У-9" : Return 3
            Case "У-10г" : Return 3
            Case "У-11" : Return 4
            Case "У-12г" : Return 4
            Case "У-13" : Return 3
            Case "У-14г" : Return 3
            Case "У-15" : Return 4
            Case "У-16г" : Return 4
        End Select


    End Function

    ''' <summary>
    ''' Changes made while BolOpenTable is set are ignored, so the handler's own writes and the bulk
    ''' updates elsewhere do not retrigger it.
    ''' </summary>
    Private Sub GilzaGrid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GilzaGrid.CellValueChanged
        If BolOpenTable Then Exit Sub
        Try

            If GilzaGrid.RowCount > 0 Then
                Dim s As String
                ' A sleeve column was edited: its numeric value is looked up against the row's
                ' column 0 in grdGData and replaced by the result. A result of "0" clears the
                ' cell.
                If e.ColumnIndex <> 0 Then
                    If IsNumeric(GilzaGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                        s = LookupSleeveType(GilzaGrid.Rows(e.RowIndex).Cells(0).Value, GilzaGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, grdGData)
                        If s = "0" Then
                            GilzaGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Nothing
                        Else
                            GilzaGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = s
                        End If
                    End If
                Else
                    ' Column 0 changed, so every filled sleeve cell in the row is recomputed. The
                    ' flag keeps the writes below from re-entering this handler.
                    BolOpenTable = True
                    For i = 1 To GilzaGrid.ColumnCount - 1
                        If GilzaGrid.Rows(e.RowIndex).Cells(i).Value <> "" Then
                            ' Sleeve column i is matched against grdData column i + 1, the offset
                            ' CellEndEdit stores the pipes with, so both must keep it.
                            s = LookupSleeveType(GilzaGrid.Rows(e.RowIndex).Cells(0).Value, grdData.Rows(e.RowIndex).Cells(i + 1).Value, grdGData)
                            If s = "0" Then
                                GilzaGrid.Rows(e.RowIndex).Cells(i).Value = Nothing
                            Else
                                GilzaGrid.Rows(e.RowIndex).Cells(i).Value = s
                            End If
                        End If
                    Next
                    BolOpenTable = False
                End If
            End If
        Catch ex As Exception
            ' The flag was clear on entry; a failure in the loop that set it must not leave the
            ' grid handlers that test it turned off.
            BolOpenTable = False
        End Try
    End Sub

    ''' <summary>
    ''' Colours a cell by its value. Text or a negative number gets ErrColor, zero gets DefColor,
    ''' and a positive number gets white. For example, -1, 0 and 3 give ErrColor, DefColor and
    ''' white.
    ''' </summary>
    Private Sub grdBetonStal_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdBetonStal.CellFormatting
        If Not IsNumeric(e.Value) Then
            e.CellStyle.BackColor = ErrColor
            Exit Sub
        Else

            If e.Value < 0 Then
                e.CellStyle.BackColor = ErrColor
            Else
                e.CellStyle.BackColor = Color.White
            End If
            If e.Value = 0 Then
                e.CellStyle.BackColor = DefColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid's new row from the row above it. RowCount - 1 is the new row, so RowCount - 2
    ''' is the last stored one. Columns 1, 2 and 6 onward are copied, except column 20. Nothing is
    ''' copied while the new row is the only row.
    ''' </summary>
    Private Sub grdData_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles grdData.DefaultValuesNeeded
        If grdData.RowCount <= 1 Then
        Else
            e.Row.Cells(1).Value = grdData.Rows(grdData.RowCount - 2).Cells(1).Value
            e.Row.Cells(2).Value = grdData.Rows(grdData.RowCount - 2).Cells(2).Value
            For i = 6 To grdData.Columns.Count - 1
                If i = 20 Then Continue For
                e.Row.Cells(i).Value = grdData.Rows(grdData.RowCount - 2).Cells(i).Value
            Next
        End If

    End Sub

    Private Sub tsSave_Click(sender As Object, e As EventArgs) Handles tsSave.Click
        SaveVK()
    End Sub

    Private Sub tsSaveAs_Click(sender As Object, e As EventArgs) Handles tsSaveAs.Click
        ' Clearing the path forces the dialog. If it is cancelled, the path stays empty, so a
        ' later plain Save asks again.
        fName = ""
        SaveVK()
    End Sub

    ''' <summary>
    ''' Writes one line per stored row, leaving out the grid's new row. Each line holds the cells of
    ''' columns 0 to the last, each followed by ";", and then the ARGB of column 0's back colour.
    ''' With three columns a line reads "a;b;c;colour". OpenTable reads the colour back from the
    ''' same position.
    ''' </summary>
    Public Sub SaveVK()
        If fName = "" Then
            Dim sv As New SaveFileDialog
            sv.Filter = "Выборка канализационных колодцев (vvk)|*.vvk"
            If sv.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                fName = sv.FileName
            End If
        End If
        ' A cancelled dialog leaves the path empty, and nothing is written.
        If fName = "" Then Exit Sub
        Dim f = ""
        Try
            f = ""
            Dim s As String = ""
            For i = 0 To grdData.RowCount - 2
                For j = 1 To grdData.ColumnCount - 1
                    s = s & grdData.Rows(i).Cells(j - 1).Value & ";"
                Next
                ' Only the last row has no trailing line break, so lines and rows match one to one
                ' when the file is read back.
                If i = grdData.RowCount - 2 Then
                    s = s & grdData.Rows(i).Cells(grdData.ColumnCount - 1).Value & ";" & grdData.Rows(i).Cells(0).Style.BackColor.ToArgb
                Else
                    s = s & grdData.Rows(i).Cells(grdData.ColumnCount - 1).Value & ";" & grdData.Rows(i).Cells(0).Style.BackColor.ToArgb & vbCrLf
                End If
            Next
            ' Encoding.Default is the system code page, the same encoding OpenTable reads with.
            File.WriteAllText(fName, s, Encoding.Default)
            UpdateRecentFiles(fName)
        Catch ex As Exception
            ' A failed write is only reported. fName keeps the chosen path.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tsOpen_ButtonClick(sender As Object, e As EventArgs) Handles tsOpen.ButtonClick
        Try

            Dim op As New OpenFileDialog
            op.Filter = "Выборка канализационных колодцев (vvk)|*.vvk"
            If op.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                fName = op.FileName
                OpenTable(fName)
                UpdateRecentFiles(fName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
            ' OpenTable can fail part-way, so the flag is lowered here to keep the grid handlers
            ' from staying off.
            BolOpenTable = False
        End Try
    End Sub

    Private Sub OpenTable(path As String)
        If Not File.Exists(path) Then
            MsgBox("Файл (" & path & ") не найден. Продолжение не возможно", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel)
            Exit Sub
        End If
        grpInfo.Visible = False

        tsProg.Value = 0
        tsProg.Visible = True
        lblProg.Text = "Открытие файла " & path
        lblProg.Visible = True
        ' All five grids are emptied and then grown together, one row per file line, so their
        ' indices stay aligned.
        grdData.Rows.Clear()
        grdVyborka.Rows.Clear()
        grdBetonStal.Rows.Clear()
        grdItog.Rows.Clear()
        GilzaGrid.Rows.Clear()
        Me.SuspendLayout()

        Dim rtb As New RichTextBox
        ' The RichTextBox is used only to split the text into lines. Every line, including an
        ' empty one, becomes a row.
        rtb.Text = ReadAllText(path, Encoding.Default)
        tsProg.Maximum = rtb.Lines.Count
        Dim cnt As Integer = 0
        For j = 0 To rtb.Lines.Count - 1
            grdData.Rows.Add()
            grdVyborka.Rows.Add()
            grdBetonStal.Rows.Add()
            grdItog.Rows.Add()
            GilzaGrid.Rows.Add()
            Dim buf() As String = Split(rtb.Lines(j), ";")
            ' The loop runs one past the last column. Index ColumnCount holds the saved colour,
            ' matching the layout SaveVK writes.
            For i = 0 To grdData.ColumnCount

                If i = grdData.ColumnCount Then
                    Try
                        ' A colour of 0 is what an unset back colour gives, so it is skipped. A
                        ' field that fails to parse is ignored.
                        If CDbl(buf(i)) <> 0 Then grdData.Rows(j).Cells(0).Style.BackColor = Color.FromArgb(CInt(buf(i)))
                    Catch ex As Exception
                    End Try
                Else
                    If buf(i) <> "" Then
                        ' Each value is entered through the current cell and a BeginEdit/EndEdit
                        ' pair, so it passes through the grid's edit cycle the same way a typed
                        ' value does.
                        grdData.CurrentCell = grdData.Rows(j).Cells(i)
                        grdData.BeginEdit(True)
                        ' Columns 16 and 17 are kept as text even when they look numeric.
                        If i = 16 Or i = 17 Then
                            grdData.Rows(j).Cells(i).Value = buf(i)
                        Else
                            If IsNumeric(buf(i)) Then
                                ' CDbl reads the decimal comma that IsNumeric accepts; Val would stop at it.
                                grdData.Rows(j).Cells(i).Value = CDbl(buf(i))
                            Else
                                grdData.Rows(j).Cells(i).Value = buf(i)
                            End If
                        End If
                        grdData.EndEdit()
                    End If
                End If
            Next
            cnt = cnt + 1
            ' Layout is resumed and the form refreshed every 10 lines, so the window repaints during
            ' long loads.
            If cnt = 10 Then
                Me.ResumeLayout()
                Me.Refresh()
                cnt = 0
                Me.SuspendLayout()
            End If
            tsProg.Value = j + 1
        Next
        rtb = Nothing
        grpInfo.Visible = True
        tsProg.Visible = False
        lblProg.Visible = False
        ' Layout was suspended again after the last 10-line refresh, so this ResumeLayout closes
        ' the final suspension.
        updDubl()
        Me.ResumeLayout()

    End Sub

    Private Sub grdData_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdData.DataError
        ' Handling the event stops the grid from showing its default error dialog for a value a
        ' cell cannot take.
        e.Cancel = True
    End Sub

    Private Sub btnVert_Click(sender As Object, e As EventArgs) Handles btnVert.Click
        ' The two buttons act as a pair: checking one unchecks the other and sets the splitter to
        ' match.
        btnVert.Checked = True
        btnHorizont.Checked = False
        splMain.Orientation = Windows.Forms.Orientation.Vertical
    End Sub

    Private Sub btnHorizont_Click(sender As Object, e As EventArgs) Handles btnHorizont.Click
        btnHorizont.Checked = True
        btnVert.Checked = False
        splMain.Orientation = Windows.Forms.Orientation.Horizontal

    End Sub

    Private Sub tsInfo_Click(sender As Object, e As EventArgs) Handles tsInfo.Click
        ' Clicking toggles the info panel between hidden and shown.
        If SplitContainer1.Panel1Collapsed = True Then
            SplitContainer1.Panel1Collapsed = False
        Else
            SplitContainer1.Panel1Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Runs for both a font choice and a size edit.
    ''' </summary>
    Private Sub cmbFont_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
        cmbFont.SelectedIndexChanged, txtFontSize.TextChanged
        Try

            Dim sz As Single
            ' Val reads only the leading digits, so "12pt" gives 12 and "abc" gives 0.
            If Not IsNumeric(txtFontSize.Text) Then
                sz = Val(txtFontSize.Text)
            Else
                sz = txtFontSize.Text
            End If

            ' Any size under 5 becomes the form's current size, so typing "3", or clearing the
            ' box, keeps the present size.
            If sz < 5 Then sz = Me.Font.Size
            My.Settings.UserFont = New Font(cmbFont.Text, sz)
            My.Settings.Save()
            ' The form font is rebuilt from the saved setting, so the form shows what will be
            ' restored.
            Me.Font = New Font(My.Settings.UserFont.Name, My.Settings.UserFont.Size)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works on exactly one selected cell. The button passed in picks the action by its name.
    ''' </summary>
    Private Sub CopyPaste(ByVal tsButton As ToolStripButton)

        If grdData.SelectedCells.Count = 1 Then
            Select Case tsButton.Name
                Case tsCopy.Name
                    ' SetText refuses an empty text; an empty cell is copied as one.
                    Clipboard.SetDataObject("" & grdData.SelectedCells(0).Value)
                Case tsCut.Name
                    Clipboard.SetDataObject("" & grdData.SelectedCells(0).Value)
                    grdData.SelectedCells(0).Value = Nothing
                Case tsPaste.Name
                    ' A paste into the grid's new row is refused, so pasting never creates a row.
                    If grdData.CurrentCell.RowIndex <> grdData.RowCount - 1 Then
                        grdData.BeginEdit(True)
                        grdData.CurrentCell.Value = My.Computer.Clipboard.GetText
                        grdData.EndEdit()
                    End If
            End Select
        Else
            MsgBox("Пока можно копировать только одно значение", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub grdData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdData.KeyDown
        ' Ctrl plus C, V, X, Delete, Z or H is routed to copy, paste, cut, clear, undo and redo.
        ' Handled stops the grid from acting on the same keys.
        If e.Control Then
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
                Case Keys.Delete
                    grdData.CurrentCell.Value = Nothing
                    e.Handled = True
                Case Keys.Z
                    Undo_Spec()
                    e.Handled = True
                Case Keys.H
                    Redo_Spec()
                    e.Handled = True
            End Select
        End If
    End Sub
    Private Sub tsMainTable_Click(sender As Object, e As EventArgs) Handles tsMainTable.Click
        ' A checked button hides the main table's panel.
        splMain.Panel1Collapsed = tsMainTable.Checked
    End Sub

    Private Sub tsHelp_Click(sender As Object, e As EventArgs) Handles tsHelp.Click
        Dim url = "http://help.example/page/vkk2.php"
        ' Mono runs an address as a program; on Linux the desktop's opener, xdg-open, takes it.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", url) Else Process.Start(url)
    End Sub

    ''' <summary>
    ''' The side grids get their blank rows before grdData does. Inserting into grdData shifts its
    ''' current cell down, and every call reads that cell's row index.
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

    Private Sub tsUp_Click(sender As Object, e As EventArgs) Handles tsUp.Click
        ' The first row cannot move up.
        If grdData.CurrentCell.RowIndex = 0 Then Exit Sub
        ' The flag keeps the change handlers idle while the rows are swapped in all five grids.
        BolOpenTable = True
        MoveUp(grdData, grdData.CurrentCell.RowIndex)
        MoveUp(grdVyborka, grdData.CurrentCell.RowIndex)
        MoveUp(grdBetonStal, grdData.CurrentCell.RowIndex)
        MoveUp(grdItog, grdData.CurrentCell.RowIndex)
        MoveUp(GilzaGrid, grdData.CurrentCell.RowIndex)
        ' The current cell then goes to the row above, so the selection follows the moved row.
        grdData.CurrentCell = grdData.Rows(grdData.CurrentCell.RowIndex - 1).Cells(grdData.CurrentCell.ColumnIndex)
        BolOpenTable = False
    End Sub

    Private Sub tsDown_Click(sender As Object, e As EventArgs) Handles tsDown.Click
        ' The last stored row (index RowCount - 2) and the new row do not move down. With 5 stored
        ' rows, RowCount is 6, and index 4 exits here.
        If grdData.CurrentCell.RowIndex >= grdData.RowCount - 2 Then Exit Sub
        BolOpenTable = True
        MoveDown(grdData, grdData.CurrentCell.RowIndex)
        MoveDown(grdVyborka, grdData.CurrentCell.RowIndex)
        MoveDown(grdBetonStal, grdData.CurrentCell.RowIndex)
        MoveDown(grdItog, grdData.CurrentCell.RowIndex)
        MoveDown(GilzaGrid, grdData.CurrentCell.RowIndex)
        grdData.CurrentCell = grdData.Rows(grdData.CurrentCell.RowIndex + 1).Cells(grdData.CurrentCell.ColumnIndex)
        BolOpenTable = False

    End Sub

    Private Sub ToolStripSplitButton1_Click(sender As Object, e As EventArgs) Handles ToolStripSplitButton1.Click
        ' Clicking the button part opens the drop-down, just as the arrow does.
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

    Private Sub grdGData_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdGData.CellFormatting
        ' Rows marked "-" in column 0 are shaded DefColor. Other rows keep whatever colour they
        ' have.
        If grdGData.Rows(e.RowIndex).Cells(0).Value = "-" Then
            grdGData.Rows(e.RowIndex).DefaultCellStyle.BackColor = DefColor
        End If
    End Sub

    Private Sub grdGData_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles grdGData.CellBeginEdit
        ' Only edits to rows not marked "-" set the flag that leads to the save prompt on closing.
        ' Nothing here clears it.
        If grdGData.Rows(e.RowIndex).Cells(0).Value = "-" Then Exit Sub
        GilzaDataEdit = True
    End Sub

    Private Sub F_Voda_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Answering No closes without writing. Closing is never cancelled here.
        If GilzaDataEdit Then
            If MsgBox("Вы желаете сохранить изменения в базе подбора гильз?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Завершение приложения") = MsgBoxResult.Yes Then
                Dim s As String = ""
                ' Each row becomes its first three columns joined by ";", with CRLF between rows
                ' and none after the last. The file goes into the application's folder.
                For i = 0 To grdGData.RowCount - 1
                    If i = 0 Then
                        s = grdGData.Rows(i).Cells(0).Value & ";" & grdGData.Rows(i).Cells(1).Value & ";" & grdGData.Rows(i).Cells(2).Value
                    Else
                        s = s & vbCrLf & grdGData.Rows(i).Cells(0).Value & ";" & grdGData.Rows(i).Cells(1).Value & ";" & grdGData.Rows(i).Cells(2).Value
                    End If
                Next
                System.IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\gilza.csv", s)
            End If
        End If
    End Sub

End Class
