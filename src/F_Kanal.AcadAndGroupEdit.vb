' Exports four result grids to semicolon-separated CSV files next to a linked drawing, and adds
' group editing, colour settings, row duplication, row hover highlighting and undo/redo to grdData
' and the other grids of F_Kanal. The many menu handlers all go through GroupEdit, and tsEdit
' writes one typed value into every selected row of a single column. updDubl fills chkDubl with
' the filled-in rows of grdData, and tsDubl parses those item texts back into row indexes, so
' tsDubl depends on updDubl having been run. Undo_Spec and Redo_Spec share undoStack and
' redoStack, whose entries are "grid^row^col^value" strings, and each one feeds the other stack.
Imports System.IO

Partial Public Class F_Kanal
    Inherits Form

    ''' <summary>
    ''' Asks for a target folder and writes Выборка.csv, БетонСталь.csv, Итог.csv and Гильзы.csv
    ''' there, each replacing any earlier file. It also writes the drawing Связь_канализ.dwg from
    ''' resources if that file is absent, then tells the user to open it and refresh its links.
    ''' </summary>
    Private Sub tsCSVtoAcad_Click(sender As Object, e As EventArgs) Handles tsCSVtoAcad.Click
        Dim fldDial As New FolderBrowserDialog
        fldDial.Description = "Выберите папку для экспорта"
        ' Whenever fName is set, its directory replaces the remembered folder. Otherwise the
        ' folder from the previous export is offered again.
        If fName <> "" Then
            folder = Path.GetDirectoryName(fName)
        End If

        If folder <> "" Then
            fldDial.SelectedPath = folder
        End If
        If fldDial.ShowDialog = DialogResult.OK Then
            folder = fldDial.SelectedPath

            'csvVyborka

            Dim csvVyborka As String = ""
            Dim csvbetonstal As String = ""
            Dim csvitog As String = ""
            Dim csvgilza As String = ""
            ' A single row loop serves all four grids, so the row count of grdVyborka sets how
            ' many rows are read from each of the others.
            For i As Integer = 0 To grdVyborka.RowCount - 1
                ' Cells 0 to ColumnCount-2 are each followed by ";", and the last cell is added
                ' below without one, so a row never ends in a separator.
                For j As Integer = 1 To grdVyborka.ColumnCount - 1
                    csvVyborka &= grdVyborka.Rows(i).Cells(j - 1).Value & ";"
                Next
                ' Rows are joined by CrLf, and the final row gets none, so the file has no
                ' trailing line break.
                If i = grdVyborka.RowCount - 1 Then
                    csvVyborka &= grdVyborka.Rows(i).Cells(grdVyborka.ColumnCount - 1).Value
                Else
                    csvVyborka &= grdVyborka.Rows(i).Cells(grdVyborka.ColumnCount - 1).Value & vbCrLf
                End If

                For j As Integer = 1 To grdBetonStal.ColumnCount - 1
                    ' These three grids also write the row header in front of the first cell. With
                    ' header "H" and cells a, b, c a row becomes "H;a;b;c", while grdVyborka rows
                    ' have no header field.
                    If j = 1 Then
                        csvbetonstal &= grdBetonStal.Rows(i).HeaderCell.Value & ";"
                    End If
                    csvbetonstal &= grdBetonStal.Rows(i).Cells(j - 1).Value & ";"
                Next
                If i = grdBetonStal.RowCount - 1 Then
                    csvbetonstal &= grdBetonStal.Rows(i).Cells(grdBetonStal.ColumnCount - 1).Value
                Else
                    csvbetonstal &= grdBetonStal.Rows(i).Cells(grdBetonStal.ColumnCount - 1).Value & vbCrLf
                End If

                For j As Integer = 1 To grdItog.ColumnCount - 1
                    If j = 1 Then
                        csvitog &= grdItog.Rows(i).HeaderCell.Value & ";"
                    End If
                    csvitog &= grdItog.Rows(i).Cells(j - 1).Value & ";"
                Next
                If i = grdItog.RowCount - 1 Then
                    csvitog &= grdItog.Rows(i).Cells(grdItog.ColumnCount - 1).Value
                Else
                    csvitog &= grdItog.Rows(i).Cells(grdItog.ColumnCount - 1).Value & vbCrLf
                End If

                For j As Integer = 1 To GilzaGrid.ColumnCount - 1
                    If j = 1 Then
                        csvgilza &= GilzaGrid.Rows(i).HeaderCell.Value & ";"
                    End If
                    csvgilza &= GilzaGrid.Rows(i).Cells(j - 1).Value & ";"
                Next
                If i = GilzaGrid.RowCount - 1 Then
                    csvgilza &= GilzaGrid.Rows(i).Cells(GilzaGrid.ColumnCount - 1).Value
                Else
                    csvgilza &= GilzaGrid.Rows(i).Cells(GilzaGrid.ColumnCount - 1).Value & vbCrLf
                End If
            Next

            ' String.Replace does not find overlapping matches, so the pass runs twice. ";0;0;0;"
            ' becomes ";;0;;" after the first pass and ";;;;" after the second. A 0 in the first
            ' or last field of a row has no ";" on both sides, so it stays.
            csvVyborka = csvVyborka.Replace(";0;", ";;")
            csvVyborka = csvVyborka.Replace(";0;", ";;")
            csvbetonstal = csvbetonstal.Replace(";0;", ";;")
            csvbetonstal = csvbetonstal.Replace(";0;", ";;")

            csvitog = csvitog.Replace(";0;", ";;")
            csvitog = csvitog.Replace(";0;", ";;")
            csvgilza = csvgilza.Replace(";0;", ";;")
            csvgilza = csvgilza.Replace(";0;", ";;")

            File.WriteAllText(folder & "\Выборка.csv", csvVyborka, System.Text.Encoding.Default)
            File.WriteAllText(folder & "\БетонСталь.csv", csvbetonstal, System.Text.Encoding.Default)
            File.WriteAllText(folder & "\Итог.csv", csvitog, System.Text.Encoding.Default)
            File.WriteAllText(folder & "\Гильзы.csv", csvgilza, System.Text.Encoding.Default)
            ' An existing drawing is kept, so links already set up in it are not overwritten by a
            ' later export.
            If Not File.Exists(folder & "\Связь_канализ.dwg") Then
                File.WriteAllBytes(folder & "\Связь_канализ.dwg", My.Resources.svyaz)
            End If

            MsgBox("Откройте файл " & folder & "\Связь_канализ.dwg и обновите связи" & vbCrLf & "Перемещайте dwg вместе с таблицами csv для сохранения связей")
        End If

    End Sub

    Private Sub F_Kanal_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Every resize moves the splitter one pixel further, so repeated resizes add up.
        SplitContainer1.SplitterDistance = SplitContainer1.SplitterDistance + 1
    End Sub

    'групповое редактирование

    Private Sub МеталToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles МеталToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(МеталToolStripMenuItem, grdData, 2)
        ResumeLayout()
    End Sub

    Private Sub МуфтаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles МуфтаToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(МуфтаToolStripMenuItem, grdData, 2)
        ResumeLayout()
    End Sub

    Private Sub ППToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ППToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(ППToolStripMenuItem, grdData, 2)
        ResumeLayout()
    End Sub

    Private Sub ПЭToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПЭToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(ПЭToolStripMenuItem, grdData, 2)
        ResumeLayout()
    End Sub

    Private Sub СальникToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СальникToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(СальникToolStripMenuItem, grdData, 2)
        ResumeLayout()
    End Sub

    Private Sub ts1_Click(sender As Object, e As EventArgs) Handles ts1.Click
        SuspendLayout()
        GroupEdit(ts1, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub ts2_Click(sender As Object, e As EventArgs) Handles ts2.Click
        SuspendLayout()
        GroupEdit(ts2, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub ts3_Click(sender As Object, e As EventArgs) Handles ts3.Click
        SuspendLayout()
        GroupEdit(ts3, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub ts4_Click(sender As Object, e As EventArgs) Handles ts4.Click
        SuspendLayout()
        GroupEdit(ts4, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub ts5_Click(sender As Object, e As EventArgs) Handles ts5.Click
        SuspendLayout()
        GroupEdit(ts5, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub ts6_Click(sender As Object, e As EventArgs) Handles ts6.Click
        SuspendLayout()
        GroupEdit(ts6, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub ts7_Click(sender As Object, e As EventArgs) Handles ts7.Click
        SuspendLayout()
        GroupEdit(ts7, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub ts8_Click(sender As Object, e As EventArgs) Handles ts8.Click
        SuspendLayout()
        GroupEdit(ts8, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub ts9_Click(sender As Object, e As EventArgs) Handles ts9.Click
        SuspendLayout()
        GroupEdit(ts9, grdData, 10)
        ResumeLayout()
    End Sub

    Private Sub КСЛToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КСЛToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(КСЛToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub КСПToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КСПToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(КСПToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub КСУ1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КСУ1ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(КСУ1ToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub КСУ2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КСУ2ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(КСУ2ToolStripMenuItem, grdData, 11)
        ResumeLayout()
    End Sub

    Private Sub tsI_Click(sender As Object, e As EventArgs) Handles tsI.Click
        SuspendLayout()
        GroupEdit(tsI, grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub tsII_Click(sender As Object, e As EventArgs) Handles tsII.Click
        SuspendLayout()
        GroupEdit(tsII, grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub tsIII_Click(sender As Object, e As EventArgs) Handles tsIII.Click
        SuspendLayout()
        GroupEdit(tsIII, grdData, 12)
        ResumeLayout()
    End Sub

    Private Sub КПаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КПаToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(КПаToolStripMenuItem, grdData, 13)
        ResumeLayout()
    End Sub

    Private Sub Н30ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Н30ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(Н30ToolStripMenuItem, grdData, 13)
        ResumeLayout()
    End Sub

    Private Sub НК80ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles НК80ToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(НК80ToolStripMenuItem, grdData, 13)
        ResumeLayout()
    End Sub

    Private Sub ЗеленаяЗонаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗеленаяЗонаToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(ЗеленаяЗонаToolStripMenuItem, grdData, 14)
        ResumeLayout()
    End Sub

    Private Sub ДорогаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ДорогаToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(ДорогаToolStripMenuItem, grdData, 14)
        ResumeLayout()
    End Sub

    Private Sub ДорогагрунтToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ДорогагрунтToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(ДорогагрунтToolStripMenuItem, grdData, 14)
        ResumeLayout()
    End Sub

    Private Sub НезастроеннаяТерриторияToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles НезастроеннаяТерриторияToolStripMenuItem.Click
        SuspendLayout()
        GroupEdit(НезастроеннаяТерриторияToolStripMenuItem, grdData, 14)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem6, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem7, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem8, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem9, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem10, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem11, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem12, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem13, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem14, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem15, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem16, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem17, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem18, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem19, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem20, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem21.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem21, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem22_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem22.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem22, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem23, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem24, grdData, 15)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem2, grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem3, grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem4, grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        SuspendLayout()
        GroupEdit(ToolStripMenuItem5, grdData, 16)
        ResumeLayout()
    End Sub

    Private Sub tsEdit_Click(sender As Object, e As EventArgs) Handles tsEdit.Click
        SuspendLayout()
        ' InputBox returns a String, which the Object holds, so the comparison with "" is a string
        ' comparison.
        Dim res As Object = InputBox("Укажите значение для ввода")
        ' Cancel gives an empty answer too, and changes nothing.
        If res = "" Then ResumeLayout() : Exit Sub
        ' The row indexes are copied before any writing, because moving CurrentCell below changes
        ' SelectedCells. At least one selected cell is needed, since SelectedCells(0) is read
        ' next.
        Dim cells(grdData.SelectedCells.Count - 1) As Integer
        ' Only the first selected cell's column is used. A selection that spans columns still
        ' writes into that one column, once for each selected cell, so a row selected in two
        ' columns is written twice.
        Dim Column = grdData.SelectedCells(0).ColumnIndex
        For i As Integer = 0 To grdData.SelectedCells.Count - 1
            cells(i) = grdData.SelectedCells(i).RowIndex
        Next
        For i As Integer = 0 To cells.Length - 1
            ' Each value is written while its cell is current and in edit mode, and the edit is
            ' ended right after. The write therefore goes through the grid's begin and end edit
            ' steps, the same way a typed edit would.
            grdData.CurrentCell = grdData.Rows(cells(i)).Cells(Column)
            grdData.BeginEdit(True)

            grdData.Rows(cells(i)).Cells(Column).Value = res
            grdData.EndEdit()

        Next
        ' Setting CurrentCell in the loop above moved the selection, so the edited cells are
        ' selected again here.
        For i As Integer = 0 To cells.Length - 1
            grdData.Rows(cells(i)).Cells(Column).Selected = True
        Next
        ResumeLayout()
    End Sub

    Private Sub tsCellColor_Click(sender As Object, e As EventArgs) Handles tsCellColor.Click
        ' Only selected cells in column 0 take the marking colour. Cells selected in other columns
        ' are skipped.
        For i As Integer = 0 To grdData.SelectedCells.Count - 1
            If grdData.SelectedCells(i).ColumnIndex = 0 Then
                grdData.SelectedCells(i).Style.BackColor = CellColor
            End If
        Next
    End Sub

    ''' <summary>
    ''' The chosen error colour is saved to the user settings, so it is kept between sessions. It is
    ''' then copied into the ErrColor field and the toolbar button, and the three grids are
    ''' refreshed so they repaint with it.
    ''' </summary>
    Private Sub tsErrColor_Click(sender As Object, e As EventArgs) Handles tsErrColor.Click
        Dim dlg As New ColorDialog()
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            My.Settings.ErrColor = dlg.Color
            My.Settings.Save()
            tsErrColor.BackColor = dlg.Color
            ErrColor = dlg.Color

            grdData.Refresh()
            grdVyborka.Refresh()
            grdBetonStal.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' The chosen colour is saved to the settings and is used by grdData_CellMouseMove to highlight
    ''' the row under the mouse. Refreshing TabControl1 repaints the controls it holds.
    ''' </summary>
    Private Sub tsDefColor_Click(sender As Object, e As EventArgs) Handles tsDefColor.Click
        Dim dlg As New ColorDialog()
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            My.Settings.DefColor = dlg.Color
            My.Settings.Save()
            tsDefColor.BackColor = dlg.Color
            DefColor = dlg.Color
            TabControl1.Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Unlike the error and default colours, CellColor is not written to My.Settings, so it lasts
    ''' only for the current session. tsCellColor_Click applies it.
    ''' </summary>
    Private Sub tsEditColor_Click(sender As Object, e As EventArgs) Handles tsEditColor.Click
        Dim dlg As New ColorDialog()
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            CellColor = dlg.Color
            tsCellColor.BackColor = dlg.Color
            CellColor = dlg.Color
        End If
    End Sub

    'процедуры дублирования крышек
    Private Sub updDubl()
        chkDubl.Items.Clear()
        Dim str = ""
        For i As Integer = 0 To grdData.RowCount - 2

            ' Each item starts with the 1-based row number, so row index 4 gives "5 позиция, ...".
            ' tsDubl_Click splits on " позиция, " to recover it.
            str = i + 1
            ' A row is listed only when columns 15, 16, 7 and 11 are all non-empty. Len of an
            ' empty cell (Nothing) is 0, so such a row is left out.
            If Len(grdData.Rows(i).Cells(15).Value) > 0 And Len(grdData.Rows(i).Cells(16).Value) > 0 And
                Len(grdData.Rows(i).Cells(7).Value) > 0 And Len(grdData.Rows(i).Cells(11).Value) > 0 Then
                str &= " позиция, " & grdData.Rows(i).Cells(0).Value
                str &= ", Hp=" & grdData.Rows(i).Cells(15).Value
                str &= ", Дк=" & grdData.Rows(i).Cells(16).Value
                str &= ", Н по профилю=" & grdData.Rows(i).Cells(7).Value
                str &= ", тип колодца=" & grdData.Rows(i).Cells(11).Value
                chkDubl.Items.Add(str, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies every checked row of chkDubl into consecutive rows of grdData, starting at the row of
    ''' the current cell. Columns 1 and up are copied, and column 0 of the target is left as it was.
    ''' </summary>
    Private Sub tsDubl_Click(sender As Object, e As EventArgs) Handles tsDubl.Click
        Try
            SuspendLayout()
            Dim targetRow As Integer = grdData.CurrentCell.RowIndex

            For i As Integer = 0 To chkDubl.CheckedItems.Count - 1
                ' The number before " позиция, " is the 1-based row number that updDubl wrote. If
                ' the grid changed after the last update, it may point to a different row.
                Dim piece As String() = Split(chkDubl.CheckedItems(i), " позиция, ")
                Dim sourceRow As Integer = CInt(piece(0))
                sourceRow -= 1
                '-1 т.к. сравнивает по индексу, а не по номеру
                For j As Integer = 1 To grdData.ColumnCount - 1
                    grdData.CurrentCell = grdData.Rows(targetRow).Cells(j)
                    grdData.BeginEdit(True)

                    ' Only non-empty source values are copied, so an empty source cell leaves the
                    ' target's existing value in place.
                    If Len(grdData.Rows(sourceRow).Cells(j).Value) > 0 Then
                        grdData.Rows(targetRow).Cells(j).Value = grdData.Rows(sourceRow).Cells(j).Value
                    End If
                    grdData.EndEdit()

                Next
                targetRow += 1
                'проверка, чтобы не выйти за пределы датагрида
                If targetRow + 2 > grdData.RowCount Then
                    MsgBox("Кончились пустые строки, процедура прервана", vbInformation)
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Any error during copying, such as no current cell or a row number that cannot be
            ' parsed, is shown as a message. Layout is then resumed after the Try block on both
            ' paths.
            MsgBox(ex.Message)
        End Try
        ResumeLayout()
    End Sub

    Private Sub tsDublUpd_Click(sender As Object, e As EventArgs) Handles tsDublUpd.Click
        updDubl()
    End Sub

    ''' <summary>
    ''' Together with CellMouseMove this gives a hover effect: the row under the pointer gets
    ''' DefColor and goes back to white when the pointer leaves a cell. Header cells (index -1) are
    ''' ignored.
    ''' </summary>
    Private Sub grdData_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles grdData.CellMouseLeave
        If e.ColumnIndex <> -1 And e.RowIndex <> -1 Then
            grdData.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
        End If
    End Sub

    Private Sub grdData_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdData.CellMouseMove
        If e.ColumnIndex <> -1 And e.RowIndex <> -1 Then
            grdData.Rows(e.RowIndex).DefaultCellStyle.BackColor = DefColor
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the latest undone cell edit taken from redoStack, and does nothing on an empty stack.
    ''' The grid named in the entry is searched for among all nested controls. The value written
    ''' back is the text after the third "^", so the cell receives a String whatever it held before.
    ''' </summary>
    Public Sub Redo_Spec()
        If redoStack.Count > 0 Then
            Dim entry As String = redoStack.Pop
            ' Controls.Find with True also searches nested controls, and the first control with
            ' the stored grid name is used.
            Dim grid As DataGridView = Me.Controls.Find(entry.Split("^").First, True).FirstOrDefault()
            Dim ind As IEnumerable(Of String) = entry.Split("^").Skip(1).Take(2)
            ' The row and column fields are text, and they are converted to Integer when assigned
            ' here.
            Dim row As Integer = ind.FirstOrDefault()
            Dim col As Integer = ind.LastOrDefault
            ' DataGridView.Item takes the column first, so in an entry "grid^a^b^value" the field
            ' a is the row index and b the column index. For example, "grdData^3^15^abc" puts
            ' "abc" into row 3, column 15. The current value is pushed onto undoStack in the same
            ' format before it is overwritten, so Undo_Spec can reverse this step.
            undoStack.Push(grid.Name & "^" & row & "^" & col & "^" & grid.Item(col, row).Value)
            ' The value is all that follows the third "^", carets of its own included.
            grid.Item(col, row).Value = entry.Split({"^"c}, 4).Last

        End If

    End Sub

    ''' <summary>
    ''' Restores the latest recorded cell edit from undoStack, and does nothing on an empty stack.
    ''' </summary>
    Public Sub Undo_Spec()
        If undoStack.Count > 0 Then
            Dim entry As String = undoStack.Pop
            ' The grid is looked up by the name stored in the entry, the same way as in Redo_Spec,
            ' so entries for any named grid can be undone.
            Dim grid As DataGridView = Me.Controls.Find(entry.Split("^").First, True).FirstOrDefault()
            Dim ind As IEnumerable(Of String) = entry.Split("^").Skip(1).Take(2)
            Dim row As Integer = ind.FirstOrDefault()
            Dim col As Integer = ind.LastOrDefault
            ' This mirrors Redo_Spec. The current value goes onto redoStack before the older value
            ' from undoStack is written back, so each undo can be redone.
            redoStack.Push(grid.Name & "^" & row & "^" & col & "^" & grid.Item(col, row).Value)
            ' The value is everything after the third caret, so a value that contains "^" is
            ' restored whole, and the cell receives it as a String.
            grid.Item(col, row).Value = entry.Split({"^"c}, 4).Last

        End If
    End Sub

End Class
