' Partial form class that handles undo capture, value search and clearing for grdData, and
' explains grdItog columns by showing each one's formula as colored text. Cell edits go through
' CaptureCellValue, which keeps the old value in txtUR, and then CommitCellValue, which pushes a
' "grid^row^column^old text" entry onto undoStack; Capture must run before Commit. Search takes
' its column from cmbColName.SelectedIndex, its operator from btnUslovie's text and its value from
' txtFind, which can be filled from lstFind in pnlFind. Clicking a grdItog cell on the third tab
' fills rtfFormula with text chosen by column, numbers its lines and colors keywords through
' repeated HighlightKeywords passes.
Partial Public Class F_Kanal
    Inherits System.Windows.Forms.Form

    Dim diametr As Decimal
    Dim folder As String

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds the value btnFind_Click compares against; clicking it opens lstFind with the column's
    ''' existing values.
    ''' </summary>
    Friend WithEvents txtFind As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsRedo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDubl As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDublUpd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ДорогагрунтToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Filled by txtFind_Click with the distinct values of the chosen column and shown inside
    ''' pnlFind.
    ''' </summary>
    Friend WithEvents lstFind As System.Windows.Forms.ListBox
    Friend WithEvents ОчиститьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    '======================= работа с Undo===================================
    Sub CaptureCellValue(str As DataGridViewCell)
        ' Stores the value as it was before editing; CommitCellValue compares against it to decide
        ' whether an undo entry is needed.
        txtUR.Text = str.Value
    End Sub
    ''' <summary>
    ''' Decides whether an edit needs an undo entry by comparing the cell's current value with the
    ''' text CaptureCellValue left in txtUR. It pushes only when they differ, so an edit that leaves
    ''' the value unchanged adds nothing to undoStack.
    ''' </summary>
    Sub CommitCellValue(str As DataGridViewCell)
        On Error Resume Next
        ' A missing or empty cell is written back as an empty string so the comparison below compares
        ' text, not Nothing. It is tested as text: VB compares Nothing equal to 0 and False too.
        ' Errors anywhere in this method are skipped silently by On Error Resume Next.
        str.Value = If("" & str.Value = "", "", If(txtUR.Text = str.Value, txtUR.Text, str.Value))
        ' Example: changing row 3, column 5 of grdData from "10" to "12" pushes "grdData^3^5^10",
        ' holding the grid name, row, column and old text in that order.
        If txtUR.Text <> str.Value Then undoStack.Push(str.DataGridView.Name & "^" & str.RowIndex & "^" & str.ColumnIndex & "^" & txtUR.Text)
        ' Clears the captured value so the next edit starts from a fresh capture.
        txtUR.Text = Nothing
    End Sub
    Private Sub grdData_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles grdData.CellBeginEdit
        ' sender is the grid that raised the event, reached late-bound, so the value is read
        ' before the user's edit replaces it.
        CaptureCellValue(sender.Item(e.ColumnIndex, e.RowIndex))
    End Sub
    Private Sub tsUndo_Click(sender As Object, e As EventArgs) Handles tsUndo.Click
        ' Undo and redo are delegated to Undo_Spec and Redo_Spec.
        Undo_Spec()
    End Sub
    Private Sub tsRedo_Click(sender As Object, e As EventArgs) Handles tsRedo.Click
        Redo_Spec()
    End Sub
    '======================= работа с Undo===================================
    Private Sub btnUslovie_Click(sender As Object, e As EventArgs) Handles btnUslovie.Click
        ' Cycles the operator "=" → ">" → "<" → "="; any other text falls to "=". btnFind_Click
        ' reads this text to choose the comparison.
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

        ' Without a chosen column there is nothing to list, so the panel stays hidden.
        If cmbColName.SelectedIndex = -1 Then Exit Sub
        Dim stol As New List(Of String)
        ' The last grid row is left out here, and the find's total excludes it in the same way.
        For i = 0 To grdData.Rows.Count - 2
            ' The combo's selected index is used directly as the grid column index, so the combo's
            ' items must stay in the same order as grdData's columns.
            stol.Add(grdData.Rows(i).Cells(cmbColName.SelectedIndex).Value)
        Next
        ' Duplicates are dropped and values are sorted as text, not as numbers: 9, 10 and 100 come
        ' out as "10", "100", "9".
        stol = stol.Distinct().OrderBy(Function(x) x).ToList()
        lstFind.Items.Clear()
        For Each strFind In stol
            lstFind.Items.Add(strFind)
        Next
        ' The panel stays open until the mouse leaves lstFind or the text in txtFind changes.
        pnlFind.Visible = True
    End Sub

    Private Sub lstFind_DoubleClick(sender As Object, e As EventArgs) Handles lstFind.DoubleClick
        ' Setting the text raises txtFind_TextChanged, which hides the panel once a value is
        ' picked.
        txtFind.Text = lstFind.SelectedItem
    End Sub

    Private Sub lstFind_MouseLeave(sender As Object, e As EventArgs) Handles lstFind.MouseLeave
        ' Leaving the list closes the panel without changing txtFind.
        pnlFind.Visible = False
    End Sub

    Private Sub txtFind_TextChanged(sender As Object, e As EventArgs) Handles txtFind.TextChanged
        ' Any typing or picking in txtFind closes the value list.
        pnlFind.Visible = False
    End Sub

    Private Sub btnFind_Click(sender As Object, e As EventArgs) Handles btnFind.Click
        ' Both a column and a non-empty value are needed; with either one missing, only a message
        ' is shown.
        If cmbColName.SelectedIndex = -1 Or txtFind.Text = "" Then
            MsgBox("Укажите столбец и значение для поиска", MsgBoxStyle.Information)
        Else
            Dim stText As String
            Dim pos As Integer = 0
            ' Matching rows are added to the grid's selection; rows already selected stay
            ' selected, and only the rows matched in this pass are counted.
            For i = 0 To grdData.Rows.Count - 2
                ' The operator text is read again for each row, but it cannot change during the
                ' loop.
                stText = btnUslovie.Text
                ' Numbers compare as numbers, also when the cell holds them as typed text.
                Dim cellValue As Object = grdData.Rows(i).Cells(cmbColName.SelectedIndex).Value
                ' Example: a cell holding "9" with a search value of "10" becomes 9.0, so ">"
                ' tests 9 > 10 and fails. Compared as text, "9" > "10" would succeed.
                If IsNumeric(cellValue) And IsNumeric(txtFind.Text) Then cellValue = CDbl(cellValue)
                Select Case stText
                    Case "="
                        ' "=" uses the raw cell value, not the numeric conversion above, so
                        ' equality follows VB's late-bound rules for the original types.
                        If grdData.Rows(i).Cells(cmbColName.SelectedIndex).Value = txtFind.Text Then
                            grdData.Rows(i).Selected = True
                            pos += 1
                        End If
                    Case ">"
                        ' The comparison is late-bound. Text that is not a number compares as
                        ' strings.
                        If cellValue > txtFind.Text Then
                            grdData.Rows(i).Selected = True
                            pos += 1
                        End If
                    Case "<"
                        If cellValue < txtFind.Text Then
                            grdData.Rows(i).Selected = True
                            pos += 1
                        End If
                End Select
            Next
            ' The total leaves out the last grid row, matching the loop's upper bound.
            MsgBox("Выбрано " & pos & " строк из " & grdData.Rows.Count - 1, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub ОчиститьToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ОчиститьToolStripMenuItem.Click
        'чистка значений в ячейках
        Me.SuspendLayout()
        ' The bulk edit runs between SuspendLayout and ResumeLayout, so the form lays out once
        ' instead of once per changed cell.
        M_Vybor.GroupEdit(ОчиститьToolStripMenuItem, grdData, 2)
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Colors every whole-word occurrence of keyword, searching forward from the end of the
    ''' previous match, so overlapping occurrences are not found. Each call repaints only the text
    ''' it matches, so a later call wins where matches overlap.
    ''' </summary>
    Private Sub HighlightKeywords(rtb As RichTextBox, keyword As String, color As Color)
        Dim index As Integer = 0
        While index < rtb.TextLength
            ' Поиск ключевого слова, игнорируя регистр
            Dim WordStartIndex As Integer = rtb.Find(keyword, index, RichTextBoxFinds.WholeWord)
            ' Find returns -1 when no further match exists, and that ends the scan.
            If WordStartIndex <> -1 Then
                ' Выделение ключевого слова
                rtb.SelectionStart = WordStartIndex
                rtb.SelectionLength = keyword.Length
                rtb.SelectionColor = color
                ' Переход к следующей координате
                index = WordStartIndex + keyword.Length
            Else
                Exit While
            End If
        End While
        ' Moves the caret to the end with no selection and the default color, so text typed
        ' afterwards does not take the last highlight color.
        rtb.SelectionStart = rtb.TextLength
        rtb.SelectionLength = 0
        rtb.SelectionColor = rtb.ForeColor
    End Sub

    Private Sub grdItog_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdItog.CellClick

        ' This tests the selected page's TabIndex property, not its position in TabPages.
        If TabControl1.SelectedTab.TabIndex = 2 Then
            Dim stFind As String
            ' Default text for columns that have no formula of their own.
            stFind = "Длинный и нудный перебор параметров. Показ не имеет смысла"
            ' Each If below tests different columns, so at most one of them replaces the default.
            ' The strings are only shown to the user and are never run.
            If grdItog.CurrentCell.ColumnIndex = colKirpCount.Index Or grdItog.CurrentCell.ColumnIndex = colKirpObyom.Index Then stFind = "Не вычисляется, я долго не мог понять что это, потом понял что под лёгкие люки применяют кирпич, в остальных случаях бетон."
            ' Multi-line string literals keep their line breaks, and each line later gets its own
            ' number.
            If grdItog.CurrentCell.ColumnIndex = colDoborBeton.Index Or grdItog.CurrentCell.ColumnIndex = colDoborObem.Index Then stFind = "If grdData.Rows(e.RowIndex).Cells(26).Value <= 0 Then
grdItog.Item(colDoborBeton.Index, e.RowIndex).Value = 0
Else
grdItog.Item(colDoborBeton.Index, e.RowIndex).Value = grdData.Rows(e.RowIndex).Cells(26).Value
End If
If grdItog.Item(colDoborBeton.Index, e.RowIndex).Value = 0 Then
grdItog.Item(colDoborObem.Index, e.RowIndex).Value = 0
Else
grdItog.Item(colDoborObem.Index, e.RowIndex).Value = FormatNumber(grdItog.Item(colDoborBeton.Index, e.RowIndex).Value * 0.000183, 3)
End If"
            If grdItog.CurrentCell.ColumnIndex = colTipL.Index Or grdItog.CurrentCell.ColumnIndex = colOboznachL.Index Or grdItog.CurrentCell.ColumnIndex = colVesL.Index Then stFind = "Select Case grdVyborka.Rows(e.RowIndex).Cells(34).Value
Case ""Л""
grdItog.Item(colTipL.Index, e.RowIndex).Value = ""Л""
grdItog.Item(colOboznachL.Index, e.RowIndex).Value = ""Люк Л(А15)-К""
grdItog.Item(colVesL.Index, e.RowIndex).Value = 60
Case ""Т""
grdItog.Item(colTipL.Index, e.RowIndex).Value = ""Т""
grdItog.Item(colOboznachL.Index, e.RowIndex).Value = ""Люк Т(С250)-К""
grdItog.Item(colVesL.Index, e.RowIndex).Value = 120
Case ""ТМ""
grdItog.Item(colTipL.Index, e.RowIndex).Value = ""ТМ""
grdItog.Item(colOboznachL.Index, e.RowIndex).Value = ""Люк ТМ(Д400)-К""
grdItog.Item(colVesL.Index, e.RowIndex).Value = 140
End Select"
            If grdItog.CurrentCell.ColumnIndex = colTipS.Index Or grdItog.CurrentCell.ColumnIndex = colMassaS.Index Then stFind = "Select Case grdVyborka.Rows(e.RowIndex).Cells(6).Value
Case 600
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 6.6
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 6.6
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-00""
Case 900
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 9.7
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 9.7
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-01""
Case 1200
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 12.9
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 12.9
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-02""
Case 1500
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 16.2
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 16.2
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-03""
Case 1800
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 19.5
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 19.5
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-04""
Case 2100
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 22.7
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 22.7
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-05""
Case 2400
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 25.9
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 25.9
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-06""
Case 2700
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 29.2
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 29.2
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-07""
Case 3000
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 32.4
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 32.4
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-08""
Case 3300
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 35.7
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 35.7
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-09""
Case 3600
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 38.9
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 38.9
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-10""
Case 3900
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 42.1
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 42.1
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-11""
Case 4200
grdVyborka.Rows(e.RowIndex).Cells(35).Value = 45.4
grdItog.Item(colMassaS.Index, e.RowIndex).Value = 45.4
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-12""
Case > 4200
grdVyborka.Rows(e.RowIndex).Cells(35).Value = FormatNumber(grdVyborka.Rows(e.RowIndex).Cells(6).Value * 19.5 / 1800, 1)
grdItog.Item(colMassaS.Index, e.RowIndex).Value = FormatNumber(grdVyborka.Rows(e.RowIndex).Cells(6).Value * 19.5 / 1800, 1)
grdItog.Item(colTipS.Index, e.RowIndex).Value = ""C1-""
End Select"
            If grdItog.CurrentCell.ColumnIndex = colSkobaS.Index Or grdItog.CurrentCell.ColumnIndex = colSkobaM.Index Then stFind = "Select Case grdVyborka.Rows(e.RowIndex).Cells(7).Value
Case 650 To 850
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 2
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 2 * 1.36
Case 900 To 1050
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 3
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 3 * 1.36
Case 1100 To 1350
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 4
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 4 * 1.36
Case 1400 To 1650
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 5
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 5 * 1.36
Case 1700 To 1850
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 6
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 6 * 1.36
Case 2000 To 2250
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 7
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 7 * 1.36
Case 2350 To 2550
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 8
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 8 * 1.36
Case 2600 To 2750
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 9
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 9 * 1.36
Case 2800 To 2950
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 10
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 10 * 1.36
Case 3000 To 3250
grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 11
grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 11 * 1.36
End Select"
            ' Text such as this uses the word diametr, which the last highlight pass colors red.
            If grdItog.CurrentCell.ColumnIndex = colGidrNar.Index Then stFind = "If grdVyborka.Rows(e.RowIndex).Cells(1).Value = ""I"" Then
grdItog.Item(colGidrNar.Index, e.RowIndex).Value = 0
Else
diametr = (grdVyborka.Rows(e.RowIndex).Cells(4).Value + 80) / 1000
grdItog.Item(colGidrNar.Index, e.RowIndex).Value = Math.PI * (diametr * ((150 + grdVyborka.Rows(e.RowIndex).Cells(5).Value + grdVyborka.Rows(e.RowIndex).Cells(6).Value + grdVyborka.Rows(e.RowIndex).Cells(7).Value) / 1000) + (diametr / 2) * (diametr / 2))
End If"
            If grdItog.CurrentCell.ColumnIndex = colPesokKol.Index Or grdItog.CurrentCell.ColumnIndex = colBetonKol.Index Then stFind = "If grdVyborka.Rows(e.RowIndex).Cells(1).Value = ""I"" Then
grdItog.Item(colPesokKol.Index, e.RowIndex).Value = FormatNumber(((grdVyborka.Rows(e.RowIndex).Cells(4).Value + 700) / 2000) ^ 2 * Math.PI * 0.1, 3)
grdItog.Item(colBetonKol.Index, e.RowIndex).Value = 0
Else
grdItog.Item(colPesokKol.Index, e.RowIndex).Value = 0
grdItog.Item(colBetonKol.Index, e.RowIndex).Value = FormatNumber(((grdVyborka.Rows(e.RowIndex).Cells(4).Value + 700) / 2000) ^ 2 * Math.PI * 0.1, 3)
End If"
            If grdItog.CurrentCell.ColumnIndex = colZamok.Index Then stFind = "If grdVyborka.Rows(e.RowIndex).Cells(1).Value = ""III"" Then
If grdVyborka.Rows(e.RowIndex).Cells(5).Value = 200 Then
diametr = 150
Else
diametr = grdVyborka.Rows(e.RowIndex).Cells(5).Value - 100
End If
diametr = diametr / 1000
grdItog.Item(colZamok.Index, e.RowIndex).Value = FormatNumber(0.6 * (0.3 + diametr + 0.3) * (0.4 + diametr + 0.15) - (diametr / 2) ^ 2 * Math.PI * 0.6, 3)
Select Case grdVyborka.Rows(e.RowIndex).Cells(2).Value
Case ""КСЛ""
grdItog.Item(colZamok.Index, e.RowIndex).Value = grdItog.Item(colZamok.Index, e.RowIndex).Value * 2
Case ""КСП""
grdItog.Item(colZamok.Index, e.RowIndex).Value = grdItog.Item(colZamok.Index, e.RowIndex).Value * 2
Case ""КСУ-1""
grdItog.Item(colZamok.Index, e.RowIndex).Value = grdItog.Item(colZamok.Index, e.RowIndex).Value * 3
Case ""КСУ-2""
grdItog.Item(colZamok.Index, e.RowIndex).Value = grdItog.Item(colZamok.Index, e.RowIndex).Value * 4
End Select
Else
grdItog.Item(colZamok.Index, e.RowIndex).Value = 0
End If"
            If grdItog.CurrentCell.ColumnIndex = colGidrVnutr.Index Then stFind = "If grdVyborka.Rows(e.RowIndex).Cells(1).Value = ""III"" Then
diametr = (grdVyborka.Rows(e.RowIndex).Cells(4).Value) / 1000
grdItog.Item(colGidrVnutr.Index, e.RowIndex).Value = Math.PI * (diametr * (grdVyborka.Rows(e.RowIndex).Cells(6).Value / 1000) + (diametr / 2) * (diametr / 2))
Else
grdItog.Item(colGidrVnutr.Index, e.RowIndex).Value = 0
End If"
            If grdItog.CurrentCell.ColumnIndex = colOtmostB.Index Or grdItog.CurrentCell.ColumnIndex = colOtmostS.Index Then stFind = "If grdData.Rows(e.RowIndex).Cells(14).Value = ""Дорога"" Then
grdItog.Item(colOtmostB.Index, e.RowIndex).Value = 0
grdItog.Item(colOtmostS.Index, e.RowIndex).Value = 0
Else
grdItog.Item(colOtmostB.Index, e.RowIndex).Value = 0.53
grdItog.Item(colOtmostS.Index, e.RowIndex).Value = 0.53
End If"
            ' Built at run time, so the text follows whatever caption the second tab page has.
            If grdItog.CurrentCell.ColumnIndex = colRBeton.Index Or grdItog.CurrentCell.ColumnIndex = colRStal.Index Then stFind = "Сумма по таблице " & TabControl1.TabPages(1).Text
            If grdItog.CurrentCell.ColumnIndex = colLotokB.Index Then stFind = "grdItog.Item(colLotokB.Index, e.RowIndex).Value = grdVyborka.Rows(e.RowIndex).Cells(9).Value"
            If grdItog.CurrentCell.ColumnIndex = colLotokM.Index Then stFind = "Select Case grdVyborka.Rows(e.RowIndex).Cells(4).Value
Case ""1000""
grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0.42 * X / 1000
Case ""1500""
grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0.61 * X / 1000
Case ""2000""
grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0.8 * X / 1000
Case ""2500""
grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0.99 * X / 1000
End Select"

            ' Passed to userFormula together with the chosen text, and highlighted in green
            ' afterwards.
            Dim razdel = "Пользовательская таблица"
            ' The same razdel text is highlighted in green below.
            rtfFormula.Text = M_Vybor.userFormula(stFind, razdel)
            ' Lines returns a copy of the text, so the numbered array has to be assigned back.
            Dim lines() As String = rtfFormula.Lines
            For i As Integer = 0 To lines.Length - 1
                ' Example: a first line "If x Then" becomes "1.<tab>If x Then".
                lines(i) = CStr(i + 1) & "." & vbTab & lines(i)
            Next
            rtfFormula.Lines = lines
            ' The blue keyword passes run first. The green and red passes that follow repaint any
            ' text they overlap.
            HighlightKeywords(rtfFormula, "Если", Color.Blue)
            HighlightKeywords(rtfFormula, "Тогда", Color.Blue)
            HighlightKeywords(rtfFormula, "Или", Color.Blue)
            HighlightKeywords(rtfFormula, "Окончание", Color.Blue)
            HighlightKeywords(rtfFormula, "Выбрать вариант", Color.Blue)
            HighlightKeywords(rtfFormula, "Вариант", Color.Blue)
            HighlightKeywords(rtfFormula, ".", Color.Blue)

            ' Section names, including all three tab captions, are shown in green.
            HighlightKeywords(rtfFormula, razdel, Color.Green)
            HighlightKeywords(rtfFormula, TabControl1.TabPages(0).Text, Color.Green)
            HighlightKeywords(rtfFormula, TabControl1.TabPages(1).Text, Color.Green)
            HighlightKeywords(rtfFormula, TabControl1.TabPages(2).Text, Color.Green)

            ' Operators are colored last, so red wins wherever they overlap earlier highlights.
            HighlightKeywords(rtfFormula, "*", Color.Red)
            HighlightKeywords(rtfFormula, "=", Color.Red)
            HighlightKeywords(rtfFormula, "/", Color.Red)
            HighlightKeywords(rtfFormula, "-", Color.Red)
            HighlightKeywords(rtfFormula, "+", Color.Red)
            HighlightKeywords(rtfFormula, "^", Color.Red)
            ' The variable name that appears in several formula texts is colored like an operator.
            HighlightKeywords(rtfFormula, "diametr", Color.Red)
        End If
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing components throws. When
        ' disposing is False, the component container is left alone.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
