Imports ClosedXML.Excel

''' <summary>
''' Checks that the Kanal and Voda forms export their wells into workbook templates, reading the
''' result with ClosedXML. Export clicks the export button while a Dialogs object accepts any
''' prompt, then opens the named workbook from the folder of the form's assembly. Each test deletes
''' that file before its first export and after its last, so a workbook left by an earlier run
''' cannot pass the checks. Three exports in a row show that each one rewrites the file from the
''' current grids: a changed value appears, and a deleted well leaves no trace.
''' </summary>
<Collection("forms")>
Public Class ExcelTests

    Private Shared Function Export(form As Form, button As ToolStripButton, name As String) As XLWorkbook
        Dim d As New Dialogs()
        button.PerformClick()
        d.Stop()
        ' The workbook is read from beside the application's assembly, and the caller's Using
        ' disposes it.
        Return New XLWorkbook(IO.Path.Combine(IO.Path.GetDirectoryName(form.GetType().Assembly.Location), name))
    End Function

    <Fact>
    Public Sub KanalExportFillsTheTemplateAndASecondExportShowsTheChange()
        Dim f = KanalTests.TwoWells()
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(f.GetType().Assembly.Location), "Export_k.xlsx")
        IO.File.Delete(file)
        Using book = Export(f, f.tsExcel, "Export_k.xlsx")
            Assert.Equal("К-1", book.Worksheet("Расчётные данные").Cell(3, 1).GetString())
            Assert.Equal("КСУ-2", book.Worksheet("Выборка").Cell(7, 3).GetString())
            ' The cell holds a double, so it is compared to six decimal places.
            Assert.Equal(0.11, book.Worksheet("Бетон - Сталь").Cell(4, 1).GetDouble(), 6)
            ' Worksheet columns count from 1 and grid column indices from 0, hence Index + 1.
            Assert.Equal(f.colMSSumm.HeaderText, book.Worksheet("Итог").Cell(1, f.colMSSumm.Index + 1).GetString())
            Assert.Equal("Л", book.Worksheet("Итог").Cell(3, f.colTipL.Index + 1).GetString())
            Assert.Equal("Патрубок ПП 110", book.Worksheet("Гильзы").Cell(2, 3).GetString())
        End Using
        Type(f.grdData, 0, 7, "3300")
        Using book = Export(f, f.tsExcel, "Export_k.xlsx")
            ' Worksheet row 3 is the first well, and column 8 matches grid column 7 (7 + 1), which
            ' was just set to 3300.
            Assert.Equal(3300, book.Worksheet("Расчётные данные").Cell(3, 8).GetDouble())
        End Using
        ' The workbook exported before keeps nothing of a well that has gone.
        f.grdData.CurrentCell = f.grdData.Rows(1).Cells(0)
        ' Deleting the second well and then putting the current cell back on row 0 sets up the
        ' export of one well.
        f.tsDeleteRow.PerformClick()
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
        Using book = Export(f, f.tsExcel, "Export_k.xlsx")
            ' Row 4, which held the second well, must now be empty, while the first well's sleeve
            ' stays in Гильзы row 2.
            Assert.Equal("", book.Worksheet("Расчётные данные").Cell(4, 1).GetString())
            Assert.Equal("", book.Worksheet("Выборка").Cell(7, 3).GetString())
            Assert.Equal("", book.Worksheet("Гильзы").Cell(3, 3).GetString())
            Assert.Equal("Патрубок ПП 110", book.Worksheet("Гильзы").Cell(2, 3).GetString())
        End Using
        f.Close()
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub VodaExportFillsTheTemplate()
        Dim f = VodaTests.TwoWells()
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(f.GetType().Assembly.Location), "Export_v.xlsx")
        IO.File.Delete(file)
        Using book = Export(f, f.tsExcel, "Export_v.xlsx")
            ' Wells start at worksheet row 3, so the second well, В-2, is on row 4.
            Assert.Equal("В-2", book.Worksheet("Расчётные данные").Cell(4, 1).GetString())
            Assert.Equal("СМ-13", book.Worksheet("Выборка").Cell(7, 9).GetString())
            Assert.Equal(f.colOboznachL.HeaderText, book.Worksheet("Итог").Cell(1, f.colOboznachL.Index + 1).GetString())
            Assert.Equal("Гильза стальная 377х9", book.Worksheet("Гильзы").Cell(3, 3).GetString())
        End Using
        ' The workbook exported before keeps nothing of a well that has gone.
        f.grdData.CurrentCell = f.grdData.Rows(1).Cells(0)
        f.tsDeleteRow.PerformClick()
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
        Using book = Export(f, f.tsExcel, "Export_v.xlsx")
            Assert.Equal("", book.Worksheet("Расчётные данные").Cell(4, 1).GetString())
            Assert.Equal("", book.Worksheet("Выборка").Cell(7, 9).GetString())
            Assert.Equal("", book.Worksheet("Гильзы").Cell(3, 3).GetString())
        End Using
        f.Close()
        IO.File.Delete(file)
    End Sub
End Class
