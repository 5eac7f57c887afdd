' Exports the form's result grids to AutoCAD-linked CSV files and to an Excel template, and
' manages the grid colours and toolbar state. The CSV export writes four semicolon-separated
' tables next to a drawing unpacked from resources, and that drawing must stay beside them to keep
' its links. The Excel export attaches to a running Excel or starts one, then fills five named
' sheets of the template one after another, starting each below its fixed header rows. The error,
' hover and cell colours chosen here are kept in shared fields that the grid paint and hover
' handlers read.
Imports System.IO
Imports Microsoft.Office.Interop
Partial Public Class F_Voda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Remembers the last export folder, so the folder dialog reopens there on the next click
    ''' unless a loaded file's directory replaces it.
    ''' </summary>
    Dim folder As String

    Private Sub tsCSVtoAcad_Click(sender As Object, e As EventArgs) Handles tsCSVtoAcad.Click
        Dim FBD As New FolderBrowserDialog
        FBD.Description = "Выберите папку для экспорта"
        ' A loaded file's directory takes precedence over the remembered folder as the dialog's
        ' starting point.
        If fName <> "" Then folder = Path.GetDirectoryName(fName)
        If folder <> "" Then FBD.SelectedPath = folder
        If FBD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            folder = FBD.SelectedPath
            Dim csvVyborka As String = ""
            Dim csvbetonstal As String = ""
            Dim csvitog As String = ""
            Dim csvgilza As String = ""
            ' One pass over the rows of grdVyborka builds all four CSV texts. The inner loops
            ' write every column but the last, each followed by ";". The last column then ends the
            ' line with a line break, or with nothing on the final row. For example, three columns
            ' with values a, b, c give "a;b;c".
            For i As Integer = 0 To grdVyborka.RowCount - 1
                For j As Integer = 1 To grdVyborka.ColumnCount - 1
                    csvVyborka = csvVyborka & grdVyborka.Rows(i).Cells(j - 1).Value & ";"
                Next
                If i = grdVyborka.RowCount - 1 Then
                    csvVyborka = csvVyborka & grdVyborka.Rows(i).Cells(grdVyborka.ColumnCount - 1).Value
                Else
                    csvVyborka = csvVyborka & grdVyborka.Rows(i).Cells(grdVyborka.ColumnCount - 1).Value & vbCrLf
                End If

                For j As Integer = 1 To grdBetonStal.ColumnCount - 1
                    ' These three grids also put their row header text in front of the first cell.
                    ' The row then reads as header;cell0;...;cellN.
                    If j = 1 Then csvbetonstal = csvbetonstal & grdBetonStal.Rows(i).HeaderCell.Value & ";"
                    csvbetonstal = csvbetonstal & grdBetonStal.Rows(i).Cells(j - 1).Value & ";"
                Next
                If i = grdBetonStal.RowCount - 1 Then
                    csvbetonstal = csvbetonstal & grdBetonStal.Rows(i).Cells(grdBetonStal.ColumnCount - 1).Value
                Else
                    csvbetonstal = csvbetonstal & grdBetonStal.Rows(i).Cells(grdBetonStal.ColumnCount - 1).Value & vbCrLf
                End If

                For j As Integer = 1 To grdItog.ColumnCount - 1
                    If j = 1 Then csvitog = csvitog & grdItog.Rows(i).HeaderCell.Value & ";"
                    csvitog = csvitog & grdItog.Rows(i).Cells(j - 1).Value & ";"
                Next
                If i = grdItog.RowCount - 1 Then
                    csvitog = csvitog & grdItog.Rows(i).Cells(grdItog.ColumnCount - 1).Value
                Else
                    csvitog = csvitog & grdItog.Rows(i).Cells(grdItog.ColumnCount - 1).Value & vbCrLf
                End If

                For j As Integer = 1 To GilzaGrid.ColumnCount - 1
                    If j = 1 Then csvgilza = csvgilza & GilzaGrid.Rows(i).HeaderCell.Value & ";"
                    csvgilza = csvgilza & GilzaGrid.Rows(i).Cells(j - 1).Value & ";"
                Next
                If i = GilzaGrid.RowCount - 1 Then
                    csvgilza = csvgilza & GilzaGrid.Rows(i).Cells(GilzaGrid.ColumnCount - 1).Value
                Else
                    csvgilza = csvgilza & GilzaGrid.Rows(i).Cells(GilzaGrid.ColumnCount - 1).Value & vbCrLf
                End If
            Next
            ' Replace skips overlapping matches, so ";0;0;0;" becomes ";;0;;" after one pass and
            ' ";;;;" after the second. Together the two passes blank runs of zero fields. A zero
            ' in the first or last field of a line has no semicolon on both sides and stays.
            csvVyborka = csvVyborka.Replace(";0;", ";;")
            csvVyborka = csvVyborka.Replace(";0;", ";;")
            csvbetonstal = csvbetonstal.Replace(";0;", ";;")
            csvbetonstal = csvbetonstal.Replace(";0;", ";;")
            csvitog = csvitog.Replace(";0;", ";;")
            csvitog = csvitog.Replace(";0;", ";;")
            csvgilza = csvgilza.Replace(";0;", ";;")
            csvgilza = csvgilza.Replace(";0;", ";;")
            ' System.Text.Encoding.Default writes in the system's ANSI code page, not UTF-8.
            IO.File.WriteAllText(folder & "\Выборка.csv", csvVyborka, System.Text.Encoding.Default)
            IO.File.WriteAllText(folder & "\БетонСталь.csv", csvbetonstal, System.Text.Encoding.Default)
            IO.File.WriteAllText(folder & "\Итог.csv", csvitog, System.Text.Encoding.Default)
            IO.File.WriteAllText(folder & "\Гильзы.csv", csvgilza, System.Text.Encoding.Default)
            ' The drawing is unpacked from resources only when it is absent. An existing drawing,
            ' whose links may already have been updated, is never overwritten.
            If Not IO.File.Exists(folder & "\Связь_вода.dwg") Then
                IO.File.WriteAllBytes(folder & "\Связь_вода.dwg", My.Resources.svyaz_v)
            End If
            MsgBox("Откройте файл " & folder & "\Связь_вода.dwg и обновите связи" & vbCrLf &
                   "Перемещайте dwg вместе с таблицами csv для сохранения связей")
        End If

    End Sub

    ''' <summary>
    ''' The editing buttons are enabled both when grdData gets focus and when the mouse enters it.
    ''' They are disabled again only when it loses focus.
    ''' </summary>
    Private Sub grdData_Enter(sender As Object, e As EventArgs) Handles grdData.MouseEnter, grdData.Enter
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
    ''' The error colour is saved to settings and copied into ErrColor. The grids are then refreshed
    ''' so that they repaint with the new colour.
    ''' </summary>
    Private Sub tsErrColor_Click(sender As Object, e As EventArgs) Handles tsErrColor.Click
        Dim cd As New ColorDialog
        If cd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            My.Settings.ErrColor = cd.Color
            My.Settings.Save()
            tsErrColor.BackColor = cd.Color
            ErrColor = cd.Color
            grdData.Refresh()
            grdVyborka.Refresh()
            grdBetonStal.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' DefColor is the row hover highlight used by grdData_CellMouseMove, so refreshing the tab
    ''' control repaints with the new colour.
    ''' </summary>
    Private Sub tsDefColor_Click(sender As Object, e As EventArgs) Handles tsDefColor.Click
        Dim cd As New ColorDialog
        If cd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            My.Settings.DefColor = cd.Color
            My.Settings.Save()
            tsDefColor.BackColor = cd.Color
            DefColor = cd.Color
            TabControl1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' This handler sets the colour only in the CellColor field and shows it on the tsCellColor
    ''' button. It does not save it to My.Settings.
    ''' </summary>
    Private Sub tsEditColor_Click(sender As Object, e As EventArgs) Handles tsEditColor.Click
        Dim cd As New ColorDialog
        If cd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            CellColor = cd.Color
            tsCellColor.BackColor = cd.Color
            CellColor = cd.Color
        End If
    End Sub

    Private Sub tsCellColor_Click(sender As Object, e As EventArgs) Handles tsCellColor.Click
        ' Only selected cells in column 0 are painted. Selected cells in other columns are
        ' ignored.
        For i As Integer = 0 To grdData.SelectedCells.Count - 1
            If grdData.SelectedCells(i).ColumnIndex = 0 Then grdData.SelectedCells(i).Style.BackColor = CellColor
        Next
    End Sub

    Private Sub grdData_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles grdData.CellMouseLeave
        ' An index of -1 means a header cell, which has no data row to restyle. Hovering paints
        ' the row's DefaultCellStyle, and leaving resets it to white. A colour set on a cell's own
        ' Style still shows over both.
        If Not e.ColumnIndex = -1 And Not e.RowIndex = -1 Then
            grdData.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
        End If
    End Sub

    Private Sub grdData_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdData.CellMouseMove
        If Not e.ColumnIndex = -1 And Not e.RowIndex = -1 Then
            grdData.Rows(e.RowIndex).DefaultCellStyle.BackColor = DefColor
        End If
    End Sub

    Private Sub tsExcel_Click(sender As Object, e As EventArgs) Handles tsExcel.Click
        ' The Excel template is copied into the program directory only the first time. After that
        ' the file on disk is reused, with whatever it holds.
        If Not IO.File.Exists(My.Application.Info.DirectoryPath & "\Export_v.xlsx") Then My.Computer.FileSystem.WriteAllBytes(My.Application.Info.DirectoryPath & "\Export_v.xlsx", My.Resources.exp_v, False)
        Dim appExcel As Object
        Dim appWBook As Object
        Try
            ' GetObject attaches to an already running Excel. If none is running, or there is no
            ' active workbook, the exception leads to the Catch block, which starts a new Excel
            ' and opens the template there.
            appExcel = GetObject(, "Excel.Application")
            appWBook = appExcel.ActiveWorkbook
            ' The template is opened again only when the active sheet is none of the five.
            If appWBook.ActiveSheet.Name <> "Расчётные данные" And appWBook.ActiveSheet.Name <> "Выборка" _
                 And appWBook.ActiveSheet.Name <> "Бетон - Сталь" And appWBook.ActiveSheet.Name <> "Итог" _
                 And appWBook.ActiveSheet.Name <> "Гильзы" Then
                appWBook = appExcel.Workbooks.Open(My.Application.Info.DirectoryPath & "\Export_v.xlsx")
            End If
        Catch ex As Exception
            MsgBox("Можете заранее запустить Excel тогда связь стабильнее" & vbCrLf & ex.Message)
            appExcel = CreateObject("Excel.Application")
            appWBook = appExcel.Workbooks.Open(My.Application.Info.DirectoryPath & "\Export_v.xlsx")
        End Try

        appExcel.Visible = True
        appWBook.Sheets("Расчётные данные").Select()
        ' The workbook objects are late-bound, and the assignment to a typed Worksheet depends on
        ' implicit conversion.
        Dim WorkSheetVyp As Excel.Worksheet = appWBook.ActiveSheet

        tsProg.Value = 0
        tsProg.Visible = True
        lblProg.Text = ""
        lblProg.Visible = True
        Try
            lblProg.Text = "Отправка таблицы (Расчётные данные)"
            ' Each sheet's data rows are cleared first, so a workbook exported before keeps none of
            ' its old values where zeros, now skipped, or fewer rows come.
            WorkSheetVyp.Rows("3:" & WorkSheetVyp.Rows.Count).ClearContents()
            ' The last row of grdData is never sent, so the progress maximum is RowCount - 1 to
            ' match the loop.
            tsProg.Maximum = grdData.RowCount - 1
            For i As Integer = 0 To grdData.RowCount - 2
                For j As Integer = 0 To grdData.ColumnCount - 1
                    ' Numeric zeros are skipped, so they show as empty cells. Text and other
                    ' values are written as they are. Grid cell (i, j) lands in sheet row i + 3,
                    ' column j + 1, so cell (0, 0) goes to A3.
                    If IsNumeric(grdData.Rows(i).Cells(j).Value) Then
                        If grdData.Rows(i).Cells(j).Value <> 0 Then
                            WorkSheetVyp.Cells(i + 3, j + 1) = grdData.Rows(i).Cells(j).Value
                            ' DoEvents after each written cell lets the form repaint the progress
                            ' bar and label during the slow COM calls.
                            My.Application.DoEvents()
                        End If
                    Else
                        WorkSheetVyp.Cells(i + 3, j + 1) = grdData.Rows(i).Cells(j).Value
                        My.Application.DoEvents()
                    End If
                Next
                tsProg.Value = i + 1
            Next
            appWBook.Sheets("Выборка").Select()
            WorkSheetVyp = appWBook.ActiveSheet
            tsProg.Value = 0
            lblProg.Text = "Отправка таблицы (Выборка ж/б элементов)"
            ' On the Выборка sheet the data starts at row 6, so rows 1 to 5 keep the template's
            ' header.
            WorkSheetVyp.Rows("6:" & WorkSheetVyp.Rows.Count).ClearContents()
            tsProg.Maximum = grdVyborka.RowCount
            For i As Integer = 0 To grdVyborka.RowCount - 1
                For j As Integer = 0 To grdVyborka.ColumnCount - 1
                    If IsNumeric(grdVyborka.Rows(i).Cells(j).Value) Then
                        If grdVyborka.Rows(i).Cells(j).Value <> 0 Then
                            WorkSheetVyp.Cells(i + 6, j + 1) = grdVyborka.Rows(i).Cells(j).Value
                            My.Application.DoEvents()
                        End If
                    Else
                        WorkSheetVyp.Cells(i + 6, j + 1) = grdVyborka.Rows(i).Cells(j).Value
                        My.Application.DoEvents()
                    End If
                Next
                tsProg.Value = i + 1
            Next

            appWBook.Sheets("Бетон - Сталь").Select()
            WorkSheetVyp = appWBook.ActiveSheet
            tsProg.Value = 0
            lblProg.Text = "Отправка таблицы (Бетон - Сталь)"
            ' On the Бетон - Сталь sheet the data starts at row 4. Row i of the grid goes to sheet
            ' row i + 4.
            WorkSheetVyp.Rows("4:" & WorkSheetVyp.Rows.Count).ClearContents()
            tsProg.Maximum = grdBetonStal.RowCount
            For i As Integer = 0 To grdBetonStal.RowCount - 1
                For j As Integer = 0 To grdBetonStal.ColumnCount - 1
                    If IsNumeric(grdBetonStal.Rows(i).Cells(j).Value) Then
                        If grdBetonStal.Rows(i).Cells(j).Value <> 0 Then
                            WorkSheetVyp.Cells(i + 4, j + 1) = grdBetonStal.Rows(i).Cells(j).Value
                            My.Application.DoEvents()
                        End If
                    Else
                        WorkSheetVyp.Cells(i + 4, j + 1) = grdBetonStal.Rows(i).Cells(j).Value
                        My.Application.DoEvents()
                    End If
                Next
                tsProg.Value = i + 1
            Next

            appWBook.Sheets("Итог").Select()
            WorkSheetVyp = appWBook.ActiveSheet
            tsProg.Value = 0
            lblProg.Text = "Отправка таблицы (Итог)"
            WorkSheetVyp.Rows("3:" & WorkSheetVyp.Rows.Count).ClearContents()
            ' Row 1 of the Итог sheet is overwritten with the grid's column header texts, so the
            ' column titles match the grid. The data starts at row 3.
            For j As Integer = 0 To grdItog.ColumnCount - 1
                WorkSheetVyp.Cells(1, j + 1) = grdItog.Columns(j).HeaderText
                My.Application.DoEvents()
            Next
            tsProg.Maximum = grdItog.RowCount
            For i As Integer = 0 To grdItog.RowCount - 1
                For j As Integer = 0 To grdItog.ColumnCount - 1
                    If IsNumeric(grdItog.Rows(i).Cells(j).Value) Then
                        If grdItog.Rows(i).Cells(j).Value <> 0 Then
                            WorkSheetVyp.Cells(i + 3, j + 1) = grdItog.Rows(i).Cells(j).Value
                            My.Application.DoEvents()
                        End If
                    Else
                        WorkSheetVyp.Cells(i + 3, j + 1) = grdItog.Rows(i).Cells(j).Value
                        My.Application.DoEvents()
                    End If
                Next
                tsProg.Value = i + 1
            Next

            appWBook.Sheets("Гильзы").Select()
            WorkSheetVyp = appWBook.ActiveSheet
            tsProg.Value = 0
            lblProg.Text = "Отправка таблицы (Гильзы)"
            WorkSheetVyp.Rows("2:" & WorkSheetVyp.Rows.Count).ClearContents()
            tsProg.Maximum = GilzaGrid.RowCount
            ' The Гильзы sheet uses fixed columns: the row header goes in column A and cells 0 to
            ' 3 go in columns B to E, starting at row 2. Zero values are not skipped here.
            For i As Integer = 0 To GilzaGrid.RowCount - 1
                WorkSheetVyp.Cells(i + 2, 1) = GilzaGrid.Rows(i).HeaderCell.Value
                WorkSheetVyp.Cells(i + 2, 2) = GilzaGrid.Rows(i).Cells(0).Value
                WorkSheetVyp.Cells(i + 2, 3) = GilzaGrid.Rows(i).Cells(1).Value
                WorkSheetVyp.Cells(i + 2, 4) = GilzaGrid.Rows(i).Cells(2).Value
                WorkSheetVyp.Cells(i + 2, 5) = GilzaGrid.Rows(i).Cells(3).Value
                My.Application.DoEvents()
                tsProg.Value = i + 1
            Next
            ' Excel is left showing the Выборка sheet when the export ends.
            appWBook.Sheets("Выборка").Select()
        Catch ex As Exception
            ' On any failure the workbook is closed without saving and Excel is quit. This happens
            ' even when Excel had been attached from an already running instance.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
            appWBook.Close(False)
            appExcel.Quit()
            appExcel = Nothing
            appWBook = Nothing
            WorkSheetVyp = Nothing
        End Try
        tsProg.Visible = False
        lblProg.Visible = False
    End Sub

    Private Sub GroupBox4_Resize(sender As Object, e As EventArgs) Handles grpInfo.Resize
        ' The group box's height is kept at five times its width. For example, a width of 120
        ' gives a height of 600.
        grpInfo.Height = grpInfo.Width * 5
    End Sub

    Private Sub grdVyborka_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdVyborka.CellFormatting
        ' In column 9, a value below 300 is shown in ErrColor and other values are shown white.
        ' For example, 250 is highlighted and 300 is not.
        If e.ColumnIndex = 9 Then
            If grdVyborka.Rows(e.RowIndex).Cells(9).Value < 300 Then
                grdVyborka.Rows(e.RowIndex).Cells(9).Style.BackColor = ErrColor
            Else
                grdVyborka.Rows(e.RowIndex).Cells(9).Style.BackColor = Color.White
            End If
        End If
    End Sub

    Private Sub tsDublUpd_Click(sender As Object, e As EventArgs) Handles tsDublUpd.Click
        ' The toolbar button only delegates to updDubl.
        updDubl()
    End Sub

End Class
