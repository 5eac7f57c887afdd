' Searches, copies and recalculates rows of grdData in response to the form's buttons and menu
' items. Clicking txtFind fills lstFind with the sorted distinct values of the column picked in
' cmbColName and shows pnlFind. Double-clicking an entry puts it into txtFind. btnFind then
' selects every row whose cell compares to that text by the sign that btnUslovie cycles through.
' The other handlers copy checked source rows downward from the current row, add penalty terms
' from fixed columns to column 10 of selected rows, and pass a clear request to M_Vybor.GroupEdit.
Partial Public Class F_Voda
    Inherits Form

    Private Sub btnUslovie_Click(sender As Object, e As EventArgs) Handles btnUslovie.Click 'Выбор знака условия
        ' Any text other than "=" or ">" falls through to the last branch, so the sign always
        ' returns to "=".
        If btnUslovie.Text = "=" Then
            btnUslovie.Text = ">"
            btnUslovie.ToolTipText = "Выбрать значение которое больше"
        ElseIf btnUslovie.Text = ">" Then
            btnUslovie.Text = "<"
            btnUslovie.ToolTipText = "Выбрать значение которое меньше"
        Else
            btnUslovie.Text = "="
            btnUslovie.ToolTipText = "Выбрать значение которое равно"
        End If

    End Sub

    Private Sub txtFind_Click(sender As Object, e As EventArgs) Handles txtFind.Click
        ' cmbColName.SelectedIndex is used directly as the grid column index, so the combo entries
        ' must be in the same order as the grid columns.
        If cmbColName.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim lstRange As New List(Of String)
        ' The loop stops at Rows.Count - 2, so the grid's last row is never read, here or in
        ' btnFind.
        Dim iTo As Integer = grdData.Rows.Count - 2
        For i As Integer = 0 To iTo
            lstRange.Add(CStr(grdData.Rows(i).Cells(cmbColName.SelectedIndex).Value)) 'Элементы столбца в лист
        Next
        ' Sorting is by string, so "10" comes before "9".
        Dim newList As List(Of String) = lstRange.Distinct().OrderBy(Function(x) x).ToList 'Отсортированные уникальные значения в подстановку
        lstFind.Items.Clear()
        For Each vFind As String In newList
            lstFind.Items.Add(vFind)
        Next
        pnlFind.Visible = True

    End Sub

    Private Sub lstFind_DoubleClick(sender As Object, e As EventArgs) Handles lstFind.DoubleClick 'Даблклик выбирает элемент в строку - панель скрылась
        ' Changing the text raises txtFind_TextChanged, and that handler hides the panel.
        txtFind.Text = CStr(lstFind.SelectedItem)

    End Sub

    Private Sub lstFind_MouseLeave(sender As Object, e As EventArgs) Handles lstFind.MouseLeave 'Покинули панель - скрыли
        pnlFind.Visible = False

    End Sub

    Private Sub txtFind_TextChanged(sender As Object, e As EventArgs) Handles txtFind.TextChanged 'Печать в строке - панель скрылась
        pnlFind.Visible = False

    End Sub

    Private Sub btnFind_Click(sender As Object, e As EventArgs) Handles btnFind.Click
        If cmbColName.SelectedIndex = -1 Or txtFind.Text = "" Then
            MsgBox("Укажите столбец и значение для поиска", MsgBoxStyle.Information)

        Else
            Dim ctFind As Integer = 0
            For i As Integer = 0 To grdData.Rows.Count - 2 'перебираем строки
                ' Numbers compare as numbers, also when the cell holds them as typed text.
                Dim cellValue As Object = grdData.Rows(i).Cells(cmbColName.SelectedIndex).Value
                ' For example, cell "10" and search "9" become 10.0 > "9", which is true, while a
                ' text comparison would make it false.
                If IsNumeric(cellValue) And IsNumeric(txtFind.Text) Then cellValue = CDbl(cellValue)
                Select Case btnUslovie.Text
                    Case "="
                        ' This branch compares the original cell value, not the converted
                        ' cellValue.
                        If grdData.Rows(i).Cells(cmbColName.SelectedIndex).Value = txtFind.Text Then
                            ' Matching rows are added to the selection, and rows selected earlier
                            ' are not cleared here.
                            grdData.Rows(i).Selected = True       'выбор строки на значение
                            ctFind += 1
                        End If
                    Case ">"
                        ' Text that is not a number compares as text.
                        If cellValue > txtFind.Text Then
                            grdData.Rows(i).Selected = True       'выбор строки на значение
                            ctFind += 1
                        End If
                    Case "<"
                        If cellValue < txtFind.Text Then
                            grdData.Rows(i).Selected = True       'выбор строки на значение
                            ctFind += 1
                        End If
                End Select
            Next

            ' The total is Rows.Count - 1, the same number of rows that the loop visits.
            MsgBox("Выбрано " & CStr(ctFind) & " строк из " & CStr(grdData.Rows.Count - 1), MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub tsDubl_Click(sender As Object, e As EventArgs) Handles tsDubl.Click
        Try
            Me.SuspendLayout()
            ' Copies go into consecutive rows starting at the row of the current cell, and the
            ' existing values there are overwritten.
            Dim iRowDest As Integer = grdData.CurrentCell.RowIndex 'Принимающая строка
            For i As Integer = 0 To chkDubl.CheckedItems.Count - 1 'перебираем отмеченные элементы списка
                ' The text before " позиция, " is a 1-based row number, so "5 позиция, …" reads
                ' grid row index 4. If that part is not a number, the conversion throws and the
                ' Catch shows the message.
                Dim aDub() As String = Split(CStr(chkDubl.CheckedItems(i)), " позиция, ")

                Dim iRowIst As Integer = aDub(0) 'строка как число
                iRowIst -= 1

                ' Column 0 is skipped. An empty source cell leaves the destination cell unchanged.
                For iCol As Integer = 1 To grdData.ColumnCount - 1 'перебираем колонки
                    grdData.CurrentCell = grdData.Rows(iRowDest).Cells(iCol)
                    grdData.BeginEdit(True)
                    If Len(grdData.Rows(iRowIst).Cells(iCol).Value) > 0 Then
                        grdData.Rows(iRowDest).Cells(iCol).Value = grdData.Rows(iRowIst).Cells(iCol).Value
                    End If

                    grdData.EndEdit()
                Next iCol

                iRowDest += 1
                ' With RowCount 10, the copy stops once iRowDest reaches 9, so the last row is
                ' never written.
                If iRowDest + 2 > grdData.RowCount Then
                    MsgBox("Кончились пустые строки, процедура прервана", MsgBoxStyle.Information)
                    Exit For
                End If
            Next i
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This call sits after Try, so layout resumes even when an error was shown.
        Me.ResumeLayout()

    End Sub

    Private Sub mnuZeroNull_Click(sender As Object, e As EventArgs) Handles mnuZeroNull.Click

        ' The array is sized from SelectedRows and filled in ascending row order.
        Dim aSelect(grdData.SelectedRows.Count - 1) As Integer
        Dim i As Integer = 0
        For iRow As Integer = 0 To grdData.RowCount - 1
            If grdData.Rows(iRow).Selected Then 'получаем индексы строк
                aSelect(i) = iRow
                i += 1
            End If
        Next

        For j As Integer = 0 To aSelect.Count - 1
            ' Only rows whose column 21 is below 1, or not a number, are recalculated, and running
            ' this again applies the correction a second time.
            If Not IsNumeric(grdData.Rows(aSelect(j)).Cells(21).Value) OrElse grdData.Rows(aSelect(j)).Cells(21).Value < 1 Then 'по временному затруднению
                If Not IsNumeric(grdData.Rows(aSelect(j)).Cells(21).Value) Then
                    ' Non-numeric cells in columns 21, 23 and 24 are overwritten with 0 before
                    ' they are used.
                    grdData.Rows(aSelect(j)).Cells(21).Value = 0
                End If
                Dim iZatrudn As Integer
                If grdData.Rows(aSelect(j)).Cells(21).Value < 1 Then
                    ' The Double result is rounded when stored in an Integer. With column 21 =
                    ' 0.5, the value is 40.
                    iZatrudn = (1 - grdData.Rows(aSelect(j)).Cells(21).Value) * 80
                Else
                    iZatrudn = 0
                End If

                If Not IsNumeric(grdData.Rows(aSelect(j)).Cells(23).Value) Then
                    grdData.Rows(aSelect(j)).Cells(23).Value = 0
                End If
                Dim iRast As Integer
                If grdData.Rows(aSelect(j)).Cells(23).Value < 0 Then
                    iRast = (0 - grdData.Rows(aSelect(j)).Cells(23).Value) * 300
                Else
                    iRast = 0
                End If

                If Not IsNumeric(grdData.Rows(aSelect(j)).Cells(24).Value) Then
                    grdData.Rows(aSelect(j)).Cells(24).Value = 0
                End If
                Dim iOtkos As Integer
                If grdData.Rows(aSelect(j)).Cells(24).Value < 0 Then
                    iOtkos = (0 - grdData.Rows(aSelect(j)).Cells(24).Value) * 900
                Else
                    iOtkos = 0
                End If

                grdData.CurrentCell = grdData.Rows(aSelect(j)).Cells(10)
                grdData.BeginEdit(True)
                ' Worked example: header "100", column 10 = 500, column 21 = 0.5, column 23 =
                ' -0.2, column 24 = -0.1 gives -100 + 500 + 40 + 60 + 90 = 590.
                grdData.Rows(aSelect(j)).Cells(10).Value = -Val(grdData.Rows(aSelect(j)).HeaderCell.Value) + grdData.Rows(aSelect(j)).Cells(10).Value + iZatrudn + iRast + iOtkos
            End If
        Next

    End Sub

    Private Sub ОчиститьToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ОчиститьToolStripMenuItem.Click
        ' Layout stays suspended for the whole GroupEdit call on grdData.
        Me.SuspendLayout()
        M_Vybor.GroupEdit(ОчиститьToolStripMenuItem, grdData, 1)
        Me.ResumeLayout()

    End Sub

End Class
