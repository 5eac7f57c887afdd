' Saves the main well table to a semicolon-separated text file and loads it back, keeps the side
' grids in step with the main grid, and sets cell colours and toolbar state. grdData is the master
' grid. OpenTable clears grdVyborka, grdBetonStal, grdItog and GilzaGrid and adds one row to each
' for every file line, and the SelectionChanged handler mirrors the current row into them. SaveVK
' and OpenTable share the fName path and one line format: every grdData cell, then the first
' cell's background colour as an ARGB integer. The shared BolOpenTable flag keeps GilzaGrid's
' change handler from reacting to its own writes.
Imports System.IO
Imports System.Text

Partial Public Class F_Kanal
    Inherits System.Windows.Forms.Form

    Private Sub GilzaGrid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GilzaGrid.CellValueChanged
        ' While the flag is set, every change is ignored, including the ones this handler makes
        ' below.
        If BolOpenTable = True Then Exit Sub
        If GilzaGrid.RowCount > 0 Then
            Dim tmp As String
            If e.ColumnIndex <> 0 Then
                ' Editing a size cell looks it up again, with the row's column 0 value and the
                ' cell's own value as input.
                tmp = M_Vybor.LookupSleeveType(GilzaGrid.Rows(e.RowIndex).Cells(0).Value, GilzaGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, grdGData)
                ' The flag keeps the sleeve written here from being looked up again as a pipe size.
                BolOpenTable = True
                ' A lookup result of "0" empties the cell instead of storing the text "0".
                If tmp = "0" Then
                    GilzaGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Nothing
                Else
                    GilzaGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = tmp
                End If
                BolOpenTable = False
            Else
                BolOpenTable = True
                For n = 1 To GilzaGrid.ColumnCount - 1
                    If GilzaGrid.Rows(e.RowIndex).Cells(n).Value <> "" Then
                        ' The size input comes from the main grid, not from GilzaGrid. GilzaGrid
                        ' column n pairs with grdData column n + 2, so column 1 reads grdData
                        ' column 3.
                        tmp = M_Vybor.LookupSleeveType(GilzaGrid.Rows(e.RowIndex).Cells(0).Value, grdData.Rows(e.RowIndex).Cells(n + 2).Value, grdGData)
                        If tmp = "0" Then
                            GilzaGrid.Rows(e.RowIndex).Cells(n).Value = Nothing
                        Else
                            GilzaGrid.Rows(e.RowIndex).Cells(n).Value = tmp
                        End If
                    End If
                Next
                BolOpenTable = False
            End If
        End If
    End Sub
    Private Sub grdBetonStal_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdBetonStal.CellFormatting
        ' Text that is not a number is marked as an error.
        If Not IsNumeric(e.Value) Then
            e.CellStyle.BackColor = ErrColor
        Else
            ' The zero test runs second, so 0 ends up DefColor even though the first test set
            ' White. For example -2 gets ErrColor, 0 gets DefColor and 3.5 gets White.
            If e.Value < 0 Then e.CellStyle.BackColor = ErrColor Else e.CellStyle.BackColor = Color.White
            If e.Value = 0 Then e.CellStyle.BackColor = DefColor
        End If
    End Sub

    Private Sub tsSave_Click(sender As Object, e As EventArgs) Handles tsSave.Click
        SaveVK()
    End Sub

    Private Sub tsSaveAs_Click(sender As Object, e As EventArgs) Handles tsSaveAs.Click
        ' Clearing the path makes SaveVK ask for a new file name.
        fName = ""
        SaveVK()
    End Sub

    Sub SaveVK()
        ' With no path yet, a cancelled dialog leaves fName empty, and nothing is written.
        If fName = "" Then
            Dim f As New SaveFileDialog
            f.Filter = "Выборка канализационных колодцев (vkk)|*.vkk"
            If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then fName = f.FileName
        End If
        If fName <> "" Then
            Try
                Dim str As String = ""
                ' Rows 0 to RowCount - 2 are written, which leaves out the grid's last row.
                For i As Integer = 0 To grdData.RowCount - 2
                    For c As Integer = 1 To grdData.ColumnCount - 1
                        ' Writes columns 0 to ColumnCount - 2, each followed by ";". The last
                        ' column is appended below, together with the colour.
                        str &= grdData.Rows(i).Cells(c - 1).Value & ";"
                    Next
                    ' Only the last written row has no line break after it. With three columns, a
                    ' row with a white first cell gives "a;b;c;-1".
                    If i = grdData.RowCount - 2 Then
                        str &= grdData.Rows(i).Cells(grdData.ColumnCount - 1).Value & ";" & grdData.Rows(i).Cells(0).Style.BackColor.ToArgb
                    Else
                        str &= grdData.Rows(i).Cells(grdData.ColumnCount - 1).Value & ";" & grdData.Rows(i).Cells(0).Style.BackColor.ToArgb & vbNewLine
                    End If
                Next
                ' Encoding.Default is also used by OpenTable, so the file reads back with the same
                ' code page.
                File.WriteAllText(fName, str, Encoding.Default)
                UpdateRecentFiles(fName)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub tsOpen_ButtonClick(sender As Object, e As EventArgs) Handles tsOpen.ButtonClick
        Try
            Dim f As New OpenFileDialog
            f.Filter = "Выборка канализационных колодцев (vkk)|*.vkk"
            If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                fName = f.FileName
                ' Errors thrown while loading reach the Catch below, which shows the message and
                ' clears the flag.
                OpenTable(fName)
                UpdateRecentFiles(fName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            BolOpenTable = False
        End Try
    End Sub
    Private Sub OpenTable(path As String)
        If Not File.Exists(path) Then
            MsgBox("Файл (" & path & ") не найден. Продолжение не возможно", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel)
            Exit Sub
        End If
        grpShema.Visible = False
        tsProg.Value = 0
        tsProg.Visible = True
        lblProg.Text = "Открытие файла " & path
        lblProg.Visible = True
        ' All five grids are cleared together so that their row indices stay aligned with grdData.
        grdData.Rows.Clear()
        grdVyborka.Rows.Clear()
        grdBetonStal.Rows.Clear()
        grdItog.Rows.Clear()
        GilzaGrid.Rows.Clear()
        Me.SuspendLayout()
        ' The RichTextBox only splits the file text into lines.
        Dim box As New RichTextBox
        box.Text = FileIO.FileSystem.ReadAllText(path, Encoding.Default)
        tsProg.Maximum = box.Lines.Count()
        Dim cnt As Integer = 0
        For n = 0 To box.Lines.Count() - 1
            grdData.Rows.Add()
            grdVyborka.Rows.Add()
            grdBetonStal.Rows.Add()
            grdItog.Rows.Add()
            GilzaGrid.Rows.Add()
            Dim mas_str() As String
            mas_str = Split(box.Lines(n), ";")
            ' Runs one step past the last column. Field number ColumnCount holds the saved ARGB
            ' colour of column 0.
            For i = 0 To grdData.ColumnCount
                If i = grdData.ColumnCount Then
                    Try
                        ' A colour of 0 (an unset colour) is skipped. A field that is missing or
                        ' not a number is dropped by the empty Catch.
                        If CDbl(mas_str(i)) <> 0 Then
                            grdData.Rows(n).Cells(0).Style.BackColor = Color.FromArgb(mas_str(i))
                        End If
                    Catch ex As Exception

                    End Try
                Else
                    ' Empty fields leave the new cell blank.
                    If mas_str(i) <> "" Then
                        With grdData
                            ' Each value is written through an edit on the current cell, as a user
                            ' would enter it.
                            .CurrentCell = .Rows(n).Cells(i)
                            .BeginEdit(True)
                        End With
                        ' Columns 15 and 16 are always stored as text, even when they look
                        ' numeric.
                        If i = 15 Or i = 16 Then
                            grdData.Rows(n).Cells(i).Value = mas_str(i)
                        Else
                            If IsNumeric(mas_str(i)) Then
                                ' CDbl reads the decimal comma that IsNumeric accepts; Val would stop at it.
                                grdData.Rows(n).Cells(i).Value = CDbl(mas_str(i))
                            Else
                                grdData.Rows(n).Cells(i).Value = mas_str(i)
                            End If
                        End If
                        With grdData
                            .EndEdit()
                        End With
                    End If
                End If
            Next
            cnt += 1
            ' Every 10 rows, layout is resumed and the form is repainted so progress shows, then
            ' layout is suspended again.
            If cnt = 10 Then
                Me.ResumeLayout()
                Me.Refresh()
                cnt = 0
                Me.SuspendLayout()
            End If
            ' The bar maximum is the line count, so the value reaches the maximum on the last
            ' line.
            tsProg.Value = n + 1
        Next
        grpShema.Visible = True
        box = Nothing
        tsProg.Visible = False
        lblProg.Visible = False
        ' updDubl runs only after every row is loaded.
        updDubl()
        Me.ResumeLayout()
    End Sub

    Private Sub grdData_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdData.DataError
        ' Setting Cancel suppresses the grid's default error dialog when a value does not fit a
        ' cell.
        e.Cancel = True
    End Sub

    Private Sub grdData_SelectionChanged(sender As Object, e As EventArgs) Handles grdData.SelectionChanged
        ' A cleared grid has no current cell.
        If grdData.CurrentCell Is Nothing Then Exit Sub
        ' The mirrored selection is changed only when the side grid has a row at the current
        ' index.
        If grdData.CurrentCell.RowIndex < grdVyborka.RowCount Then
            For n = 0 To Math.Min(grdData.RowCount - 2, grdVyborka.RowCount - 1)
                Me.grdVyborka.Rows(n).Selected = False
                Me.grdBetonStal.Rows(n).Selected = False
                Me.grdItog.Rows(n).Selected = False
                GilzaGrid.Rows(n).Selected = False
            Next
            Me.grdVyborka.Rows(grdData.CurrentCell.RowIndex).Selected = True
            Me.grdBetonStal.Rows(grdData.CurrentCell.RowIndex).Selected = True
            Me.grdItog.Rows(grdData.CurrentCell.RowIndex).Selected = True
            GilzaGrid.Rows(grdData.CurrentCell.RowIndex).Selected = True
        End If
        ' Column 11 holds the well type. The matching scheme picture gets a 3D border, and any
        ' value that is not listed leaves the borders unchanged.
        Select Case grdData.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value
            Case ""
                KslPicture.BorderStyle = BorderStyle.None
                KspPicture.BorderStyle = BorderStyle.None
                Ksu1Picture.BorderStyle = BorderStyle.None
                Ksu2Picture.BorderStyle = BorderStyle.None
            Case "КСЛ"
                KslPicture.BorderStyle = BorderStyle.Fixed3D
                KspPicture.BorderStyle = BorderStyle.None
                Ksu1Picture.BorderStyle = BorderStyle.None
                Ksu2Picture.BorderStyle = BorderStyle.None
            Case "КСП"
                KslPicture.BorderStyle = BorderStyle.None
                KspPicture.BorderStyle = BorderStyle.Fixed3D
                Ksu1Picture.BorderStyle = BorderStyle.None
                Ksu2Picture.BorderStyle = BorderStyle.None
            Case "КСУ-1"
                KslPicture.BorderStyle = BorderStyle.None
                KspPicture.BorderStyle = BorderStyle.None
                Ksu1Picture.BorderStyle = BorderStyle.Fixed3D
                Ksu2Picture.BorderStyle = BorderStyle.None
            Case "КСУ-2"
                KslPicture.BorderStyle = BorderStyle.None
                KspPicture.BorderStyle = BorderStyle.None
                Ksu1Picture.BorderStyle = BorderStyle.None
                Ksu2Picture.BorderStyle = BorderStyle.Fixed3D
        End Select
        ' Column 8 shows open or closed. A value that cannot be compared with True lands in the
        ' empty Catch, and the borders stay as they were.
        Try
            If grdData.Rows(grdData.CurrentCell.RowIndex).Cells(8).Value = True Then
                OpenPicture.BorderStyle = BorderStyle.Fixed3D
                ClosedPicture.BorderStyle = BorderStyle.None
            Else
                OpenPicture.BorderStyle = BorderStyle.None
                ClosedPicture.BorderStyle = BorderStyle.Fixed3D
            End If
        Catch ex As Exception

        End Try

        If grdData.SelectedRows.Count > 0 Then
            tsGEdit.Enabled = True
        Else
            tsGEdit.Enabled = False
        End If
        ' Group edit is enabled only when several cells are selected, all in one column, and that
        ' column is one of the listed ones. A second column anywhere in the selection disables it.
        tsEdit.Enabled = False
        If grdData.SelectedCells.Count > 1 Then
            Dim col As Integer = grdData.SelectedCells(0).ColumnIndex
            For n = 0 To grdData.SelectedCells.Count - 1
                If col = grdData.SelectedCells((n)).ColumnIndex Then
                    If col = 1 Or col = 3 Or col = 4 Or col = 5 Or col = 6 Or col = 7 Or col = 9 Or col = 21 Or col = 22 Or col = 23 Or col = 24 Then
                        tsEdit.Enabled = True
                    Else
                        tsEdit.Enabled = False
                    End If
                Else
                    tsEdit.Enabled = False
                    Exit For
                End If
            Next
        End If
        ' The colour tool is enabled only for column 0, because column 0's background is the
        ' colour SaveVK stores.
        If grdData.CurrentCell.ColumnIndex = 0 Then
            tsCellColor.Enabled = True
        Else
            tsCellColor.Enabled = False
        End If

    End Sub

    Private Sub btnVert_Click(sender As Object, e As EventArgs) Handles btnVert.Click
        btnVert.Checked = True
        btnHorizont.Checked = False
        Me.splMain.Orientation = Orientation.Vertical
    End Sub

    Private Sub btnHorizont_Click(sender As Object, e As EventArgs) Handles btnHorizont.Click
        btnHorizont.Checked = True
        btnVert.Checked = False
        Me.splMain.Orientation = Orientation.Horizontal
    End Sub

    Private Sub SplitContainer1_Panel1_Resize(sender As Object, e As EventArgs) Handles SplitContainer1.Resize
        ' Heights follow widths. A width of 300 gives 180 for the two groups and 350 for grpShema.
        grpKolodec.Height = grpKolodec.Width * 0.6
        grpOtstoynik.Height = grpOtstoynik.Width * 0.6
        grpShema.Height = grpShema.Width + 50
    End Sub

    Private Sub tsInfo_Click(sender As Object, e As EventArgs) Handles tsInfo.Click
        ' Toggles the first panel between collapsed and shown.
        If SplitContainer1.Panel1Collapsed = True Then SplitContainer1.Panel1Collapsed = False Else SplitContainer1.Panel1Collapsed = True
    End Sub

End Class
