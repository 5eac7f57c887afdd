Imports System.Drawing
Imports System.Windows.Forms

Module M_Vybor
    ''' <summary>
    ''' Widens the diameter by 0.4 and the trough depth by 0.03 before computing the volume. tipK is
    ''' the well type as the type column holds it (КСЛ, КСП, КСУ-1, КСУ-2); an unlisted one leaves
    ''' lengthFactor at 0, so nothing is subtracted.
    ''' </summary>
    Public Function Beton_Lotok(ByVal diametrK As Decimal, ByVal tipK As String, ByVal radiusT As Decimal, ByVal lotok As Decimal) As Decimal
        diametrK += 0.4
        lotok += 0.03
        Dim lengthFactor As Decimal
        Select Case tipK
            Case "КСЛ"
                lengthFactor = 1
            Case "КСП"
                lengthFactor = 1
            Case "КСУ-1"
                lengthFactor = 1.5
            Case "КСУ-2"
                lengthFactor = 2
        End Select
        ' This is the cylinder volume minus the channel volume, where the channel length is the
        ' original diameter times lengthFactor. For example, diameter 1.0, lotok 0.2, radiusT 0.1 and
        ' "КСЛ" give π·0.49·0.23 − π·0.01·1.0 ≈ 0.32.
        Return CDec(FormatNumber((Math.PI * (diametrK / 2) ^ 2 * (lotok) - Math.PI * radiusT ^ 2 * (diametrK - 0.4) * lengthFactor), 2))
    End Function
    ''' <summary>
    ''' Paints only the lower half of each column header and leaves the upper half unpainted.
    ''' </summary>
    Sub grdBetonStal_CellPainting(sender As Object, e As Windows.Forms.DataGridViewCellPaintingEventArgs)
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            Dim rect As Drawing.Rectangle = e.CellBounds

            rect.Y = CInt(rect.Y + e.CellBounds.Height / 2)
            rect.Height = CInt(e.CellBounds.Height / 2)

            e.PaintBackground(rect, True)
            e.PaintContent(rect)

            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Only the first row whose header matches is used. If no row matches, the result is {0, 0}.
    ''' </summary>
    Public Function BetonStal(ByVal element As String, grd As DataGridView) As Decimal()
        Dim retVal(1) As Decimal
        For i = 0 To grd.RowCount - 1
            If grd.Rows(i).HeaderCell.Value = element Then
                If IsNumeric(grd.Rows(i).Cells(0).Value) Then
                    retVal(0) = CDec(grd.Rows(i).Cells(0).Value)
                    retVal(1) = CDec(grd.Rows(i).Cells(1).Value)
                Else
                    ' Val keeps only a leading number, so plain text here becomes 0 instead of
                    ' raising an error.
                    retVal(0) = Val(grd.Rows(i).Cells(0).Value)
                    retVal(1) = Val(grd.Rows(i).Cells(1).Value)
                End If
                Return retVal
            End If
        Next
        Return retVal
    End Function 'получение кол-во бетона и стали
    ''' <summary>
    ''' Splits the height into 900 and 600 rings. For example, 2100 gives {1, 2}, 1500 gives {1, 1}
    ''' and 1800 gives {2, 0}. The remainder in slot 2 is not returned.
    ''' </summary>
    Public Function KolichestvoKoloc(ByVal rabchast As Integer) As Integer()
        'возвращаем массив из количества больших и малых колец
        Dim rings(2) As Integer
        For Y = 0 To rings.GetUpperBound(0)
            rings(Y) = 0
        Next
        rings(0) = rabchast \ 900
        rings(2) = rabchast - (rings(0) * 900)
        ' A remainder of 300 cannot be covered, so one 900 ring is swapped for two 600 rings.
        If rings(2) = 300 Then rings(0) = (rabchast - 600) \ 900
        If rings(2) = 600 Then
            rings(1) = 1
        Else
            rings(1) = (rabchast - (900 * rings(0))) \ 600
        End If
        Return New Integer() {rings(0), rings(1)}
    End Function
    ''' <summary>
    ''' ind must be at least 1. The Tag of each cell in row ind is overwritten, because it serves as
    ''' the swap buffer.
    ''' </summary>
    Public Sub MoveUp(table As DataGridView, ByVal ind As Integer)
        For i = 0 To table.Columns.Count - 1
            table.Rows(ind).Cells(i).Tag = table.Rows(ind - 1).Cells(i).Value
            table.Rows(ind - 1).Cells(i).Value = table.Rows(ind).Cells(i).Value
            table.Rows(ind).Cells(i).Value = table.Rows(ind).Cells(i).Tag
        Next
    End Sub
    ''' <summary>
    ''' ind must be at most RowCount − 2. The Tag of each cell in row ind is overwritten as the swap
    ''' buffer.
    ''' </summary>
    Public Sub MoveDown(table As DataGridView, ind As Integer)
        For x = 0 To table.Columns.Count - 1
            table.Rows(ind).Cells(x).Tag = table.Rows(ind + 1).Cells(x).Value
            table.Rows(ind + 1).Cells(x).Value = table.Rows(ind).Cells(x).Value
            table.Rows(ind).Cells(x).Value = table.Rows(ind).Cells(x).Tag
        Next
    End Sub
    Public Sub SortMode(table As DataGridView)
        For i = 0 To table.Columns.Count - 1
            table.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
    ''' <summary>
    ''' The table lists a type name in column 1, followed by rows with sizes in column 0. Scanning
    ''' starts below that row and returns the first row whose size is at least du. Any failure,
    ''' including a comparison error, returns "0".
    ''' </summary>
    Public Function LookupSleeveType(ByVal tip As String, du As Double, grdIstok As DataGridView) As String
        Try
            If du = 0 Then Return "0"
            For i = 0 To grdIstok.RowCount - 1
                If grdIstok.Rows(i).Cells(1).Value = tip Then
                    For j = i + 1 To grdIstok.RowCount - 1
                        If grdIstok.Rows(j).Cells(0).Value >= du Then
                            Return grdIstok.Rows(j).Cells(1).Value
                        End If
                    Next
                End If
            Next
            Return "0"
        Catch ex As Exception
            Return "0"
        End Try
    End Function
    ''' <summary>
    ''' The selected indices are gathered first, because moving CurrentCell can change the
    ''' selection. The rows are selected again at the end. If no rows are selected, the array is
    ''' empty and nothing is edited.
    ''' </summary>
    Public Sub GroupEdit(ts As ToolStripMenuItem, grd As DataGridView, selInd As Integer)
        Dim arr(grd.SelectedRows.Count - 1) As Integer
        Dim s As Integer = 0
        For i = 0 To grd.RowCount - 1
            If grd.Rows(i).Selected Then
                arr(s) = i
                s += 1
            End If
        Next
        For q = 0 To arr.Length - 1
            grd.CurrentCell = grd.Rows(arr(q)).Cells(selInd)
            grd.BeginEdit(True)
            ' The menu item labelled "Очистить" clears the cell. Any other item writes its own
            ' text into the cell.
            If ts.Text = "Очистить" Then
                grd.CurrentCell.Value = ""
            Else
                grd.CurrentCell.Value = ts.Text
            End If
            grd.EndEdit()
        Next
        For k = 0 To arr.Length - 1
            grd.Rows(arr(k)).Selected = True
        Next
    End Sub
    ''' <summary>
    ''' The jobs set the current cell's Value between BeginEdit and EndEdit. Mono's DataGridView keeps
    ''' the old text in the editing control, and EndEdit writes it back; this shows the new value
    ''' there, as .NET does.
    ''' </summary>
    Public Sub KeepEditorInStep(sender As Object, e As DataGridViewCellEventArgs)
        Dim grd As DataGridView = sender
        If grd.IsCurrentCellInEditMode AndAlso grd.CurrentCell.RowIndex = e.RowIndex AndAlso grd.CurrentCell.ColumnIndex = e.ColumnIndex Then
            ' A check box cell edits without an editing control and keeps its own edited value.
            If grd.EditingControl IsNot Nothing Then grd.RefreshEdit() Else CType(grd.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = CBool(grd.CurrentCell.Value)
        End If
    End Sub
    ''' <summary>
    ''' Mono's DataGridView begins an edit on each key message of a letter or digit before the grid's
    ''' KeyDown sees it, with Ctrl held too and when the key is released, so the forms' Ctrl shortcuts
    ''' meet an editing box that then takes the keys after them. The grid is kept out of edit mode for a
    ''' key pressed with Ctrl and for its release; typing, and an edit that a shortcut's own handler
    ''' begins (paste), still begin one.
    ''' </summary>
    Public Sub KeepShortcutsOutOfEdit(grd As DataGridView)
        Dim refuseKeyEdit As Boolean, shortcutKey As Keys
        AddHandler grd.PreviewKeyDown, Sub(s, e)
                                           refuseKeyEdit = e.Control
                                           shortcutKey = Keys.None
                                       End Sub
        AddHandler grd.CellBeginEdit, Sub(s, e)
                                          If refuseKeyEdit Or shortcutKey <> Keys.None Then e.Cancel = True
                                          refuseKeyEdit = False
                                      End Sub
        ' Ctrl is read as it is now: a shortcut whose handler showed a dialog had its keys released there.
        AddHandler grd.KeyDown, Sub(s, e)
                                    refuseKeyEdit = False
                                    If e.KeyCode <> Keys.ControlKey And Control.ModifierKeys.HasFlag(Keys.Control) Then shortcutKey = e.KeyCode
                                End Sub
        AddHandler grd.KeyUp, Sub(s, e) If e.KeyCode = shortcutKey Then shortcutKey = Keys.None
    End Sub
    ''' <summary>
    ''' Mono's DataGridView raises no UserDeletingRow: the Delete key removes the selected rows
    ''' without it, and when the current cell leaves the new row, for which Mono raised UserAddedRow,
    ''' only UserDeletedRow comes, the row still in place. On Mono the form's handler of
    ''' UserDeletingRow is called for both, for each row before it goes and the lowest last.
    ''' </summary>
    Public Sub RaiseUserDeletingRow(grd As DataGridView, deleting As DataGridViewRowCancelEventHandler)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        AddHandler grd.UserDeletedRow, Sub(s, e) deleting(grd, New DataGridViewRowCancelEventArgs(e.Row))
        AddHandler grd.KeyDown, Sub(s, e)
                                    If e.KeyCode <> Keys.Delete Or Not grd.AllowUserToDeleteRows Then Exit Sub
                                    For Each row In grd.SelectedRows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).OrderByDescending(Function(r) r.Index).ToArray()
                                        deleting(grd, New DataGridViewRowCancelEventArgs(row))
                                    Next
                                End Sub
    End Sub
    ''' <summary>
    ''' Mono raises UserAddedRow whenever the current cell enters the new row, also when the grid's
    ''' handle is made and puts it at (0, 0), before the form's Load has added the columns of the grids
    ''' that the handler fills. The new row is held back until that has passed.
    ''' </summary>
    Public Sub HoldNewRowUntilLoaded(sender As Object, e As EventArgs)
        Dim grd As DataGridView = sender
        grd.AllowUserToAddRows = False
        grd.BeginInvoke(Sub() grd.AllowUserToAddRows = True)
    End Sub
    ''' <summary>
    ''' Matches exact strings only, so "1500.0" does not match "1500". An unmatched pair gives "".
    ''' Two marks share each of the pairs 1500/1500, 1500/2000, 1800/1500 and 1800/2000; the second
    ''' of them is kept when sm, the mark the row holds, already names it.
    ''' </summary>
    Public Function WhatSM(ByVal diam As String, ByVal raboch As String, ByVal sm As String) As String
        Dim retVal As String
        If raboch = "1500" And diam = "1000" Then
            retVal = "СМ-1"
        ElseIf raboch = "1500" And diam = "1500" And sm <> "СМ-3" Then
            retVal = "СМ-2"
        ElseIf raboch = "1500" And diam = "1500" Then
            retVal = "СМ-3"
        ElseIf raboch = "1500" And diam = "2000" And sm <> "СМ-5" Then
            retVal = "СМ-4"
        ElseIf raboch = "1500" And diam = "2000" Then
            retVal = "СМ-5"
        ElseIf raboch = "1800" And diam = "1000" Then
            retVal = "СМ-6"
        ElseIf raboch = "1800" And diam = "1500" And sm <> "СМ-8" Then
            retVal = "СМ-7"
        ElseIf raboch = "1800" And diam = "1500" Then
            retVal = "СМ-8"
        ElseIf raboch = "2100" And diam = "1500" Then
            retVal = "СМ-9"
        ElseIf raboch = "2700" And diam = "1500" Then
            retVal = "СМ-10"
        ElseIf raboch = "1800" And diam = "2000" And sm <> "СМ-12" Then
            retVal = "СМ-11"
        ElseIf raboch = "1800" And diam = "2000" Then
            retVal = "СМ-12"
        ElseIf raboch = "2100" And diam = "2000" Then
            retVal = "СМ-13"
        ElseIf raboch = "2400" And diam = "2000" Then
            retVal = "СМ-14"
        ElseIf raboch = "2700" And diam = "2000" Then
            retVal = "СМ-15"
        Else
            retVal = ""
        End If
        Return retVal
    End Function
    Public Function CreatePoint(ByVal x As Double, ByVal y As Double, ByVal z As Double)
        Dim pt(2) As Double
        pt(0) = x
        pt(1) = y
        pt(2) = z
        Return pt
    End Function
    ''' <summary>
    ''' The result has one slot per line per column. Empty fields are skipped, so later values shift
    ''' left and any unused slots stay 0. Fields beyond stolb are ignored. CDbl throws on
    ''' non-numeric text.
    ''' </summary>
    Function ParseSemicolonTable(ByVal mass As String, ByVal stolb As Integer)
        Dim rich As New RichTextBox
        Dim j As Integer = 0
        rich.Text = mass
        Dim vertic(rich.Lines.Count * stolb - 1) As Double
        For i = 0 To rich.Lines.Count - 1
            Dim fields() As String = Split(rich.Lines(i), ";")
            If fields.Length > 0 Then
                For m = 0 To Math.Min(stolb, fields.Length) - 1
                    If fields(m) <> "" Then
                        vertic(j) = CDbl(fields(m))
                        j += 1
                    End If
                Next
            End If
        Next
        Return vertic
    End Function
    ''' <summary>
    ''' Turns a stored formula into readable text built from tab captions and column headers.
    ''' </summary>
    Public Function userFormula(ByVal formula As String, ByVal mainTable As String)
        formula = Replace(formula, "If ", "Если" & vbNewLine)
        formula = Replace(formula, "Then", "Тогда")
        formula = Replace(formula, "Else", "Или")
        formula = Replace(formula, "End If", "Окончание")
        ' "Select Case" must be replaced before "Case". Otherwise it would become "Select
        ' Вариант".
        formula = Replace(formula, "Select Case", "Выбрать вариант")
        formula = Replace(formula, "Case", "Вариант")
        formula = Replace(formula, "End Select", "Окончание")
        formula = Replace(formula, "grdData.Rows(e.RowIndex).Cells(14).Value", mainTable & "." & F_Kanal.grdData.Columns(14).HeaderText)
        formula = Replace(formula, "grdData.Rows(e.RowIndex).Cells(26).Value", mainTable & "." & F_Kanal.grdData.Columns(26).HeaderText)
        formula = Replace(formula, "grdItog.Item(", F_Kanal.TabControl1.TabPages(2).Text & ".")
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(34).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(34).HeaderText)
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(6).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(6).HeaderText)
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(35).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(35).HeaderText)
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(7).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(7).HeaderText)
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(1).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(1).HeaderText)
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(4).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(4).HeaderText)
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(5).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(5).HeaderText)
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(2).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(2).HeaderText)
        formula = Replace(formula, "grdVyborka.Rows(e.RowIndex).Cells(9).Value", F_Kanal.TabControl1.TabPages(0).Text & "." & F_Kanal.grdVyborka.Columns(9).HeaderText)
        ' The column patterns include the ", e.RowIndex).Value" tail. This removes the whole
        ' reference, including what follows "grdItog.Item(".
        formula = Replace(formula, "colOtmostB.Index, e.RowIndex).Value", F_Kanal.colOtmostB.HeaderText)
        formula = Replace(formula, "colOtmostS.Index, e.RowIndex).Value", F_Kanal.colOtmostS.HeaderText)
        formula = Replace(formula, "colDoborBeton.Index, e.RowIndex).Value", F_Kanal.colDoborBeton.HeaderText)
        formula = Replace(formula, "colDoborObem.Index, e.RowIndex).Value", F_Kanal.colDoborObem.HeaderText)
        formula = Replace(formula, "colTipL.Index, e.RowIndex).Value", F_Kanal.colTipL.HeaderText)
        formula = Replace(formula, "colOboznachL.Index, e.RowIndex).Value", F_Kanal.colOboznachL.HeaderText)
        formula = Replace(formula, "colVesL.Index, e.RowIndex).Value", F_Kanal.colVesL.HeaderText)
        formula = Replace(formula, "colMassaS.Index, e.RowIndex).Value", F_Kanal.colMassaS.HeaderText)
        formula = Replace(formula, "colTipS.Index, e.RowIndex).Value", F_Kanal.colTipS.HeaderText)
        formula = Replace(formula, "colSkobaS.Index, e.RowIndex).Value", F_Kanal.colSkobaS.HeaderText)
        formula = Replace(formula, "colSkobaM.Index, e.RowIndex).Value", F_Kanal.colSkobaM.HeaderText)
        formula = Replace(formula, "colBetonKol.Index, e.RowIndex).Value", F_Kanal.colBetonKol.HeaderText)
        formula = Replace(formula, "colPesokKol.Index, e.RowIndex).Value", F_Kanal.colPesokKol.HeaderText)
        formula = Replace(formula, "colGidrNar.Index, e.RowIndex).Value", F_Kanal.colGidrNar.HeaderText)
        formula = Replace(formula, "colZamok.Index, e.RowIndex).Value", F_Kanal.colZamok.HeaderText)
        formula = Replace(formula, "colGidrVnutr.Index, e.RowIndex).Value", F_Kanal.colGidrVnutr.HeaderText)
        formula = Replace(formula, "colLotokB.Index, e.RowIndex).Value", F_Kanal.colLotokB.HeaderText)
        formula = Replace(formula, "colLotokM.Index, e.RowIndex).Value", F_Kanal.colLotokM.HeaderText)
        ' Only FormatNumber calls with precision 3 or 1 lose their closing argument. Any other
        ' precision keeps it.
        formula = Replace(formula, "FormatNumber(", "")
        formula = Replace(formula, ", 3)", "")
        formula = Replace(formula, ", 1)", "")
        Return formula
    End Function

End Module
