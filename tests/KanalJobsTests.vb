Imports AppMy = F_VyborkaKK.My

''' <summary>
''' Exercises F_Kanal's jobs outside the calculation: the summary and formula text, saving and
''' opening (including from the recent list), export for drawings, find, group edits, undo and redo
''' with the clipboard, row operations across the grids, duplicates, colours, font and layout, the
''' sleeve base file and the help buttons. Most tests start from KanalTests.TwoWells. Tests that
''' change user settings or files reset or delete them in Finally, so nothing carries over to the
''' next test. The shared xUnit collection "forms" keeps these classes from running in parallel,
''' since they share forms, settings and the clipboard.
''' </summary>
<Collection("forms")>
Public Class KanalJobsTests

    <Fact>
    Public Sub SummaryReportsAndFormulaText()
        Dim f = KanalTests.TwoWells()
        f.TabControl1.SelectedTab = f.TabPage6
        Assert.Contains("К06", f.rtfItog.Text)
        ' rtfNullItog lists fewer lines than the full summary in rtfItog.
        Assert.True(f.rtfNullItog.Lines.Length < f.rtfItog.Lines.Length)
        f.TabControl1.SelectedTab = f.TabPage3
        Assert.True(f.grpFormula.Visible)
        ClickCell(f.grdItog, 0, f.colLotokM.Index)
        ' Clicking a colLotokM cell shows its formula, numbered from "1." plus a tab, naming
        ' TabPage1's text.
        Assert.StartsWith("1." & vbTab, f.rtfFormula.Text)
        Assert.Contains(f.TabPage1.Text, f.rtfFormula.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveAsOpenAndOpenFromTheRecentList()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "k_" & Guid.NewGuid().ToString("N") & ".vkk")
        Try
            Dim f = KanalTests.TwoWells()
            Type(f.grdData, 0, 8, True)
            Type(f.grdData, 0, 25, "0,5")
            ' The total is read before saving, so the reopened file can be checked against it.
            Dim total = f.grdBetonStal.Rows(1).Cells(46).Value
            Dim d As New Dialogs(path)
            f.tsSaveAs.PerformClick()
            d.Stop()
            Dim saved = IO.File.ReadAllText(path, Text.Encoding.Default)
            ' The saved file holds exactly two lines.
            Assert.Equal(2, IO.File.ReadAllLines(path, Text.Encoding.Default).Length)
            ' Saving puts the path first in RecentFilesK, which the drop-down open below uses.
            Assert.Equal(path, AppMy.MySettings.Default.RecentFilesK(0))
            Dim header = f.grdData.Rows(1).HeaderCell.Value
            Dim itogRow = Cells(f.grdItog.Rows(1))
            f.Close()
            ' Both ways of opening are tried: the split button's own click, whose file dialog
            ' Dialogs answers with the path, and its first drop-down item.
            For Each open In {Sub(k As F_Kanal) k.tsOpen.PerformButtonClick(), Sub(k As F_Kanal) k.tsOpen.DropDownItems(0).PerformClick()}
                Dim g = KanalTests.OpenKanal()
                d = New Dialogs(path)
                open(g)
                d.Stop()
                Assert.Equal({"К-1", "К-2"}, Col(g.grdData, 0))
                ' Column 8 may come back blank, so a blank counts as False before the values are
                ' compared.
                Assert.Equal({"True", "False"}, Col(g.grdData, 8).Select(Function(v) CStr(CBool(If(v = "", "False", v)))))
                Assert.Equal({"КСЛ", "КСУ-2"}, Col(g.grdVyborka, 2))
                Assert.Equal("0,5", CStr(g.grdData.Rows(0).Cells(25).Value))
                Assert.Equal(total, g.grdBetonStal.Rows(1).Cells(46).Value)
                Assert.Contains(path, g.Text)
                ' The "Дорога" well comes back the same, and saving it again writes the same file.
                Assert.Equal(header, g.grdData.Rows(1).HeaderCell.Value)
                Assert.Equal(itogRow, Cells(g.grdItog.Rows(1)))
                g.tsSave.PerformClick()
                ' Saving the reopened file must write exactly the same text.
                Assert.Equal(saved, IO.File.ReadAllText(path, Text.Encoding.Default))
                g.Close()
            Next
        Finally
            ' Reset runs even when an assertion fails, so RecentFilesK does not leak into other
            ' tests.
            AppMy.MySettings.Default.Reset()
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub CsvAndDwgForAutoCadGoToTheChosenFolder()
        Dim f = KanalTests.TwoWells()
        ' The exported text starts with the first well's name, its ground mark and its type,
        ' joined by semicolons.
        Assert.StartsWith("К-1;I;КСЛ", ExportForAutoCad(f.tsSaveAs, f.tsCSVtoAcad, "vkk", "Связь_канализ.dwg"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FindSelectsTheMatchingRows()
        Dim f = KanalTests.TwoWells()
        ' A width above zero shows that both toolbar boxes were laid out; And evaluates both
        ' sides.
        Assert.True(f.txtFind.Bounds.Width > 0 And f.txtFontSize.Bounds.Width > 0)
        f.cmbColName.SelectedIndex = 7
        ClickOn(f.txtFind.Control)
        Assert.True(f.pnlFind.Visible)
        ' With column 7 chosen, clicking the find box lists that column's values for the two
        ' wells.
        Assert.Equal({"3000", "4500"}, f.lstFind.Items.Cast(Of String))
        f.btnUslovie.PerformClick()
        ' One click on btnUslovie sets the condition to ">".
        Assert.Equal(">", f.btnUslovie.Text)
        f.txtFind.Text = "3500"
        Assert.False(f.pnlFind.Visible)
        f.grdData.ClearSelection()
        Dim d As New Dialogs()
        f.btnFind.PerformClick()
        d.Stop()
        Assert.False(f.grdData.Rows(0).Selected)
        ' Only 4500 is above 3500, so only row 1 is selected.
        Assert.True(f.grdData.Rows(1).Selected)
        ' Typed numbers compare as numbers: 3000 is more than 500.
        f.txtFind.Text = "500"
        f.grdData.ClearSelection()
        d = New Dialogs()
        f.btnFind.PerformClick()
        d.Stop()
        ' Compared as text, "3000" would sort below "500"; here both rows are selected.
        Assert.True(f.grdData.Rows(0).Selected And f.grdData.Rows(1).Selected)
        f.Close()
    End Sub

    <Fact>
    Public Sub GroupEditFromTheMenusAndTheTypedValue()
        Dim f = KanalTests.TwoWells()
        SelectRows(f.grdData, 0, 1)
        f.КСПToolStripMenuItem.PerformClick()
        ' The menu sets column 11 of both selected rows, and grdVyborka column 2 follows.
        Assert.Equal({"КСП", "КСП"}, Col(f.grdData, 11))
        Assert.Equal({"КСП", "КСП"}, Col(f.grdVyborka, 2))
        SelectRows(f.grdData, 0, 1)
        f.ОчиститьToolStripMenuItem.PerformClick()
        Assert.Equal({"", ""}, Col(f.grdData, 2))
        f.grdData.ClearSelection()
        f.grdData.Rows(0).Cells(7).Selected = True
        f.grdData.Rows(1).Cells(7).Selected = True
        Dim d As New Dialogs("5000")
        f.tsEdit.PerformClick()
        d.Stop()
        Assert.Equal({"5000", "5000"}, Col(f.grdData, 7))
        ' The typed 5000 goes into every selected cell of column 7 and on into grdVyborka column
        ' 3.
        Assert.Equal({"5000", "5000"}, Col(f.grdVyborka, 3))
        ' An empty answer, as Cancel gives, changes nothing.
        f.grdData.Rows(0).Cells(7).Selected = True
        d = New Dialogs("")
        f.tsEdit.PerformClick()
        d.Stop()
        Assert.Equal({"5000", "5000"}, Col(f.grdData, 7))
        f.Close()
    End Sub

    <Fact>
    Public Sub UndoRedoCopyCutAndPaste()
        Dim f = KanalTests.TwoWells()
        Type(f.grdData, 0, 7, "3500")
        Press(f.grdData, "ctrl+z")
        Assert.Equal("3000", f.grdData.Rows(0).Cells(7).Value)
        ' Ctrl+H redoes the undone 3500, and EndEdit commits it before it is read.
        Press(f.grdData, "ctrl+h")
        f.grdData.EndEdit()
        Assert.Equal("3500", CStr(f.grdData.Rows(0).Cells(7).Value))
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
        f.tsCopy.PerformClick()
        f.grdData.CurrentCell = f.grdData.Rows(1).Cells(25)
        Press(f.grdData, "ctrl+v")
        Assert.Equal("К-1", f.grdData.Rows(1).Cells(25).Value)
        Press(f.grdData, "ctrl+x")
        Assert.Equal("", "" & f.grdData.Rows(1).Cells(25).Value)
        Assert.Equal("К-1", Clipboard.GetText())
        f.tsCopy.PerformClick()
        ' Copying the emptied cell leaves no text on the clipboard, so GetText returns "".
        Assert.Equal("", Clipboard.GetText())
        f.Close()
    End Sub

    <Fact>
    Public Sub RowsAreAddedDeletedAndMovedInAllFiveGrids()
        Dim f = KanalTests.TwoWells()
        Dim grids = {f.grdData, f.grdVyborka, f.grdBetonStal, f.grdItog, f.GilzaGrid}
        f.grdData.CurrentCell = f.grdData.Rows(1).Cells(0)
        f.tsAddRow.PerformClick()
        ' grdData counts one row more than the other four grids after both the add and the delete.
        Assert.Equal({4, 3, 3, 3, 3}, grids.Select(Function(g) g.RowCount))
        ' The row added at index 1 pushes К-2 down to row 2 of grdVyborka.
        Assert.Equal("К-2", f.grdVyborka.Rows(2).Cells(0).Value)
        f.grdData.CurrentCell = f.grdData.Rows(1).Cells(0)
        f.tsDeleteRow.PerformClick()
        Assert.Equal({3, 2, 2, 2, 2}, grids.Select(Function(g) g.RowCount))
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
        f.tsDown.PerformClick()
        Assert.Equal({"К-2", "К-1"}, Col(f.grdData, 0))
        Assert.Equal({"К-2", "К-1"}, Col(f.grdVyborka, 0))
        f.tsUp.PerformClick()
        Assert.Equal({"К-1", "К-2"}, Col(f.grdVyborka, 0))
        ' The Delete key removes the selected rows from every grid.
        Well(f.grdData, 0, "К-3", 7, "3300")
        f.grdData.CurrentCell = f.grdData.Rows(2).Cells(0)
        SelectRows(f.grdData, 0, 1)
        Press(f.grdData, "Delete")
        Assert.Equal({"К-3"}, Col(f.grdData, 0))
        Assert.Equal("К-3", f.grdVyborka.Rows(0).Cells(0).Value)
        ' The grids after grdVyborka carry the well's name in the row header, so К-3 heads their
        ' first row.
        Assert.All(grids.Skip(2), Sub(g) Assert.Equal("К-3", g.Rows(0).HeaderCell.Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub DuplicatesAreListedAndCopied()
        Dim f = KanalTests.TwoWells()
        f.tsDublUpd.PerformClick()
        Assert.Equal(2, f.chkDubl.Items.Count)
        f.chkDubl.SetItemChecked(1, True)
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
        f.tsDubl.PerformClick()
        ' Checking the second entry and copying onto row 0 gives both rows К-2's type КСУ-2 and,
        ' in grdVyborka column 4, its 2000.
        Assert.Equal({"КСУ-2", "КСУ-2"}, Col(f.grdData, 11))
        Assert.Equal({"2000", "2000"}, Col(f.grdVyborka, 4))
        f.Close()
    End Sub

    <Fact>
    Public Sub ColoursFontLayoutAndDiameterHighlight()
        Try
            Dim f = KanalTests.TwoWells()
            Dim d As New Dialogs()
            f.tsEditColor.PerformClick()
            d.Stop()
            f.grdData.ClearSelection()
            f.grdData.Rows(0).Cells(0).Selected = True
            f.tsCellColor.PerformClick()
            ' tsCellColor paints the selected cells with the button's current back colour.
            Assert.Equal(f.tsCellColor.BackColor, f.grdData.Rows(0).Cells(0).Style.BackColor)
            d = New Dialogs()
            f.tsErrColor.PerformClick()
            d.Stop()
            Assert.Equal(f.tsErrColor.BackColor, AppMy.MySettings.Default.ErrColor)
            f.txtFontSize.Control.Text = "11"
            ' The typed size is stored in the UserFont setting and applied to the form's font.
            Assert.Equal(11.0F, AppMy.MySettings.Default.UserFont.Size)
            Assert.Equal(11.0F, f.Font.Size)
            f.btnHorizont.PerformClick()
            Assert.Equal(Orientation.Horizontal, f.splMain.Orientation)
            f.btnVert.PerformClick()
            Assert.Equal(Orientation.Vertical, f.splMain.Orientation)
            f.tsMainTable.PerformClick()
            Assert.True(f.splMain.Panel1Collapsed)
            f.tsInfo.PerformClick()
            Assert.True(f.SplitContainer1.Panel1Collapsed)
            f.chkDiamKol.Checked = True
            f.TabControl1.SelectedTab = f.TabPage1
            f.numDk10.Value = 1200
            ' Wait lets the highlight be applied before it is read.
            Wait(200)
            Assert.Equal(Color.Yellow, f.grdVyborka.Rows(0).DefaultCellStyle.BackColor)
            ' A 2000 well whose working part is not above the 1500 limit is marked too.
            f.numDk15.Value = 3000
            Wait(200)
            Assert.Equal(Color.Yellow, f.grdVyborka.Rows(1).DefaultCellStyle.BackColor)
            f.Close()
        Finally
            AppMy.MySettings.Default.Reset()
        End Try
    End Sub

    <Fact>
    Public Sub SleeveBaseEditsAreSavedToGilzaCsvOnClosing()
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(F_Kanal).Assembly.Location), "gilza.csv")
        Try
            Dim f = KanalTests.OpenKanal()
            ' The sleeve base grid is edited at row 1; closing the form writes gilza.csv, and
            ' Dialogs accepts any prompt on closing.
            Type(f.grdGData, 1, 1, "Гильза 1")
            Dim d As New Dialogs()
            f.Close()
            d.Stop()
            ' The edited row is written as semicolon-separated fields on the second line of the
            ' file.
            Assert.Equal("110;Гильза 1;ГОСТ 10704-91", IO.File.ReadAllLines(file)(1))
            ' A line break at the end, as an editor leaves it, adds no row.
            IO.File.AppendAllText(file, vbCrLf)
            Dim g = KanalTests.OpenKanal()
            Assert.Equal("Гильза 1", g.grdGData.Rows(1).Cells(1).Value)
            Assert.Equal(IO.File.ReadAllLines(file).Length, g.grdGData.RowCount)
            g.Close()
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub HelpButtonsHandTheirAddressToTheDesktopOpener()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "open_" & Guid.NewGuid().ToString("N"))
        Dim path = Environment.GetEnvironmentVariable("PATH")
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(dir & "/xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & dir & "/opened""" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x " & dir & "/xdg-open") With {.UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
        Try
            Dim k = KanalTests.OpenKanal()
            k.tsHelp.PerformClick()
            k.Close()
            Dim v = VodaTests.OpenVoda()
            v.tsHelp.PerformClick()
            v.Close()
            Dim t = Date.Now.AddSeconds(5)
            ' The opener runs apart from the test, so the test polls for up to five seconds until
            ' both addresses have been written.
            While (Not IO.File.Exists(dir & "/opened") OrElse IO.File.ReadAllLines(dir & "/opened").Length < 2) And Date.Now < t
                Wait(100)
            End While
            Assert.Equal({"http://normativ.go.kg/page/vkk2.php", "http://help.example/page/vkk2.php"}, IO.File.ReadAllLines(dir & "/opened"))
        Finally
            ' PATH is restored and the folder deleted even if the checks fail.
            Environment.SetEnvironmentVariable("PATH", path)
            IO.Directory.Delete(dir, True)
        End Try
    End Sub
End Class
