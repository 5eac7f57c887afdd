Imports AppMy = F_VyborkaKK.My

''' <summary>
''' Shares the "forms" collection with MainTests, because both rely on the same default form
''' instances and settings.
''' </summary>
<Collection("forms")>
Public Class VodaTests

    ''' <summary>Opens F_Voda from the main menu, as the user does.</summary>
    Friend Shared Function OpenVoda() As F_Voda
        ' Clearing the default instance makes the menu build a new F_Voda, so rows from an earlier
        ' test never carry over.
        AppMy.MyProject.Forms.F_Voda = Nothing
        Dim main As New F_Main()
        main.Show()
        main.mnuVVK.PerformClick()
        ' Pumps the loop so the form finishes loading before it is returned.
        Wait(300)
        Return AppMy.MyProject.Forms.F_Voda
    End Function

    ''' <summary>
    ''' Two wells that differ in almost every input: pipe material and sizes, seismic rating, node,
    ''' СМ, ground and zone. Most tests start from this pair.
    ''' </summary>
    Friend Shared Function TwoWells() As F_Voda
        Dim f = OpenVoda()
        Well(f.grdData, 0, "В-1", 1, "ПП", 2, "110", 7, "2500", 11, "У-1", 12, "СМ-1", 13, "I - сухие грунты", 14, "4,9кПа", 15, "Зеленая зона")
        Well(f.grdData, 0, "В-2", 1, "Метал", 2, "300", 3, "200", 7, "3800", 8, "8 баллов", 11, "У-10г", 12, "СМ-13", 13, "III - мокрые грунты с напором", 14, "Н-30", 15, "Дорога")
        Return f
    End Function

    ''' <summary>
    ''' Reads a summary cell through the column object, so tests do not depend on column positions
    ''' in grdItog.
    ''' </summary>
    Private Shared Function Itog(f As F_Voda, col As DataGridViewColumn, row As Integer) As Object
        Return f.grdItog.Rows(row).Cells(col.Index).Value
    End Function

    <Fact>
    Public Sub TwoWellsGetTheirSelection()
        Dim f = TwoWells()
        ' Each derived grid holds exactly one row per well.
        Assert.All({f.grdVyborka, f.grdBetonStal, f.grdItog, f.GilzaGrid}, Sub(g) Assert.Equal(2, g.RowCount))
        ' The neck stack and its remainder in the row header; the СМ sets Hр and Дк.
        Assert.Equal({"1500", "1000", "1", "0", "0", "1"}, {16, 17, 21, 22, 23, 24}.Select(Function(c) "" & f.grdData.Rows(0).Cells(c).Value))
        ' The header text starts with a space. A shortfall instead starts with "-", as the zeroing
        ' test relies on.
        Assert.Equal(" 70", f.grdData.Rows(0).HeaderCell.Value)
        Assert.Equal(" 10", f.grdData.Rows(1).HeaderCell.Value)
        ' The ring set follows the СМ: КС10.6 and КС10.9а for СМ-1, two КС20.6 and a КС20.9 for СМ-13.
        Assert.Equal({"СМ-1", "СМ-13"}, Col(f.grdVyborka, 8))
        Assert.Equal({"1", ""}, Col(f.grdVyborka, 16))
        Assert.Equal({"1", ""}, Col(f.grdVyborka, 18))
        Assert.Equal({"", "2"}, Col(f.grdVyborka, 24))
        Assert.Equal({"", "1"}, Col(f.grdVyborka, 26))
        ' The depth typed in grdData column 7 is carried to grdVyborka column 10.
        Assert.Equal({"2500", "3800"}, Col(f.grdVyborka, 10))
        Assert.Equal(0.8D, CDec(f.grdBetonStal.Rows(0).Cells(58).Value))
        ' The concrete total of grdBetonStal column 58 reappears in the summary's colRBeton.
        Assert.Equal(CDec(f.grdBetonStal.Rows(1).Cells(58).Value), CDec(Itog(f, f.colRBeton, 1)))
        ' Seismic connecting elements only for the well with "8 баллов".
        Assert.Equal(0D, CDec(Itog(f, f.colMSSumm, 0)))
        Assert.True(CDec(Itog(f, f.colMSSumm, 1)) > 0)
        ' grdVyborka column 45 is the seismic sum plus the neck part.
        Assert.Equal(CDec(Itog(f, f.colMSSumm, 1)) + CDec(Itog(f, f.colMSGorl, 1)), CDec(f.grdVyborka.Rows(1).Cells(45).Value))
        ' The zone picks the hatch: Зеленая зона gives the А15 hatch and Дорога gives the С250
        ' one.
        Assert.Equal({"Люк Л(А15)-К", "Люк Т(С250)-К"}, {Itog(f, f.colOboznachL, 0), Itog(f, f.colOboznachL, 1)})
        ' Row 0 of GilzaGrid gives one ПП branch pipe for the 110 pipe and nothing for the absent
        ' second pipe. Row 1 gives steel sleeves for the 300 and 200 pipes.
        Assert.Equal({"ПП", "Патрубок ПП 110", ""}, {0, 1, 2}.Select(Function(c) "" & f.GilzaGrid.Rows(0).Cells(c).Value))
        Assert.Equal({"Гильза стальная 377х9", "Гильза стальная 273х7"}, {1, 2}.Select(Function(c) "" & f.GilzaGrid.Rows(1).Cells(c).Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub SmNotAllowedForTheNodeGetsTheErrorColourAndTooltip()
        Dim f = OpenVoda()
        Well(f.grdData, 0, "В-1", 11, "У-1", 12, "СМ-13")
        Type(f.grdData, 0, 11, "У-1")
        Type(f.grdData, 0, 12, "СМ-13")
        Assert.Equal(AppMy.MySettings.Default.ErrColor, f.grdData.Rows(0).Cells(12).Style.BackColor)
        Assert.Equal("Недопустимая СМ для выбранного узла", f.grdData.Rows(0).Cells(12).ToolTipText)
        ' Replacing the СМ with an allowed one clears the tooltip again.
        Type(f.grdData, 0, 12, "СМ-6")
        Assert.Equal("", f.grdData.Rows(0).Cells(12).ToolTipText)
        f.Close()
    End Sub

    <Fact>
    Public Sub SelectedRowShadesItsPicturesAndFramesTheAllowedOnes()
        Dim f = TwoWells()
        ' Selecting the second well gives its node and СМ pictures DefColor and leaves the other
        ' unit picture white. Only the СМ pictures allowed for that node get a Fixed3D frame.
        f.grdData.CurrentCell = f.grdData.Rows(1).Cells(0)
        Dim def = AppMy.MySettings.Default.DefColor
        Assert.Equal(def, f.picU10.BackColor)
        Assert.Equal(def, f.picCM13.BackColor)
        Assert.Equal(Color.White, f.UnitPicture1.BackColor)
        Assert.Equal(BorderStyle.Fixed3D, f.picCM14.BorderStyle)
        Assert.Equal(BorderStyle.None, f.CmPicture2.BorderStyle)
        f.tsInfo.PerformClick()
        Assert.True(f.SplitContainer1.Panel1Collapsed)
        f.Close()
    End Sub

    <Fact>
    Public Sub SummaryBuildsBothReports()
        Dim f = TwoWells()
        ' Selecting the summary tab builds both reports. rtfItog names the КС20.9 ring of СМ-13,
        ' and rtfNullItog comes out shorter.
        f.TabControl1.SelectedTab = f.TabPage6
        Assert.Contains("КС20.9", f.rtfItog.Text)
        Assert.True(f.rtfNullItog.Lines.Length > 0)
        Assert.True(f.rtfNullItog.Lines.Length < f.rtfItog.Lines.Length)
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveAsOpenAndOpenFromTheRecentList()
        ' A unique temp path keeps runs apart. The Finally deletes the file and resets the
        ' settings that hold the recent-file list.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "v_" & Guid.NewGuid().ToString("N") & ".vvk")
        Try
            Dim f = TwoWells()
            ' Sets a non-default value in column 25 so the save and reopen can be shown to keep
            ' it.
            Type(f.grdData, 0, 25, "0,5")
            Dim total = f.grdBetonStal.Rows(1).Cells(58).Value
            Dim ms = Itog(f, f.colMSSumm, 1)
            ' The Dialogs object is created with the path before the click and stopped after it,
            ' bracketing the file dialog the click opens.
            Dim d As New Dialogs(path)
            f.tsSaveAs.PerformClick()
            d.Stop()
            Dim saved = IO.File.ReadAllText(path)
            ' One line per well.
            Assert.Equal(2, IO.File.ReadAllLines(path).Length)
            Dim header = f.grdData.Rows(1).HeaderCell.Value
            Dim itogRow = Cells(f.grdItog.Rows(1))
            f.Close()
            ' Both ways of opening are checked: the button's own dialog, and the first entry of
            ' its recent-file drop-down.
            For Each open In {Sub(v As F_Voda) v.tsOpen.PerformButtonClick(), Sub(v As F_Voda) v.tsOpen.DropDownItems(0).PerformClick()}
                Dim g = OpenVoda()
                d = New Dialogs(path)
                open(g)
                d.Stop()
                Assert.Equal({"В-1", "В-2"}, Col(g.grdData, 0))
                Assert.Equal({"СМ-1", "СМ-13"}, Col(g.grdVyborka, 8))
                Assert.Equal("0,5", CStr(g.grdData.Rows(0).Cells(25).Value))
                ' Derived values recomputed after opening match those taken before saving.
                Assert.Equal(total, g.grdBetonStal.Rows(1).Cells(58).Value)
                Assert.Equal(ms, Itog(g, g.colMSSumm, 1))
                ' The "Дорога" well comes back the same, and saving it again writes the same file.
                Assert.Equal(header, g.grdData.Rows(1).HeaderCell.Value)
                Assert.Equal(itogRow, Cells(g.grdItog.Rows(1)))
                g.tsSave.PerformClick()
                ' Saving the reopened file with tsSave must reproduce the first file's text
                ' exactly.
                Assert.Equal(saved, IO.File.ReadAllText(path))
                g.Close()
            Next
        Finally
            AppMy.MySettings.Default.Reset()
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub CsvAndDwgForAutoCadGoToTheChosenFolder()
        Dim f = TwoWells()
        ' The first export line starts with the well name, the ground class and the pipe diameter,
        ' separated by semicolons.
        Assert.StartsWith("В-1;I;110", ExportForAutoCad(f.tsSaveAs, f.tsCSVtoAcad, "vvk", "Связь_вода.dwg"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FindGroupEditAndZeroTheShortfall()
        Dim f = TwoWells()
        ' Both toolstrip text boxes must be laid out with a real width.
        Assert.True(f.txtFind.Bounds.Width > 0 And f.txtFontSize.Bounds.Width > 0)
        ' Column 11 is the node. Clicking the find box opens the panel and lists that column's
        ' distinct values.
        f.cmbColName.SelectedIndex = 11
        ClickOn(f.txtFind.Control)
        Assert.True(f.pnlFind.Visible)
        Assert.Equal({"У-1", "У-10г"}, f.lstFind.Items.Cast(Of String))
        f.txtFind.Text = "У-10г"
        f.grdData.ClearSelection()
        Dim d As New Dialogs()
        f.btnFind.PerformClick()
        d.Stop()
        Assert.True(f.grdData.Rows(1).Selected)
        Assert.False(f.grdData.Rows(0).Selected)
        ' Typed numbers compare as numbers: 2500 is more than 500.
        f.cmbColName.SelectedIndex = 7
        ' btnUslovie switches the search from an exact match to a comparison, so 500 selects both
        ' wells (2500 and 3800).
        f.btnUslovie.PerformClick()
        f.txtFind.Text = "500"
        f.grdData.ClearSelection()
        d = New Dialogs()
        f.btnFind.PerformClick()
        d.Stop()
        Assert.True(f.grdData.Rows(0).Selected And f.grdData.Rows(1).Selected)
        SelectRows(f.grdData, 0, 1)
        ' ts9 sets the rating of every selected row, so the first well now gets seismic elements
        ' too.
        f.ts9.PerformClick()
        Assert.Equal({"9 баллов", "9 баллов"}, Col(f.grdData, 8))
        Assert.True(CDec(Itog(f, f.colMSSumm, 0)) > 0)
        Type(f.grdData, 1, 12, "СМ-10")
        ' After the СМ changes, the second well's seismic sum is recomputed to this value.
        Assert.Equal(67.52D, CDec(Itog(f, f.colMSSumm, 1)))
        SelectRows(f.grdData, 0)
        f.tsI.PerformClick()
        Assert.Equal("I", f.grdVyborka.Rows(0).Cells(1).Value)
        f.grdData.ClearSelection()
        f.grdData.Rows(0).Cells(7).Selected = True
        f.grdData.Rows(1).Cells(7).Selected = True
        ' tsEdit writes the one answer into every selected cell.
        d = New Dialogs("1000")
        f.tsEdit.PerformClick()
        d.Stop()
        Assert.Equal({"1000", "1000"}, Col(f.grdData, 7))
        ' An empty answer, as Cancel gives, changes nothing.
        f.grdData.Rows(0).Cells(7).Selected = True
        d = New Dialogs("")
        f.tsEdit.PerformClick()
        d.Stop()
        Assert.Equal({"1000", "1000"}, Col(f.grdData, 7))
        ' A depth of 1000 leaves the first well short, which its header marks with a leading "-".
        Assert.StartsWith("-", CStr(f.grdData.Rows(0).HeaderCell.Value))
        SelectRows(f.grdData, 0)
        f.mnuZeroNull.PerformClick()
        ' Commits any edit still open, so the header is recomputed before the check.
        f.grdData.EndEdit()
        Assert.DoesNotContain("-", CStr(f.grdData.Rows(0).HeaderCell.Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub UndoRedoClipboardRowsDuplicatesColoursFontAndLayout()
        Try
            Dim f = TwoWells()
            Type(f.grdData, 0, 7, "2600")
            ' Ctrl+Z restores 2500, and Ctrl+H then reapplies the edit.
            Press(f.grdData, "ctrl+z")
            Assert.Equal("2500", "" & f.grdData.Rows(0).Cells(7).Value)
            Press(f.grdData, "ctrl+h")
            f.grdData.EndEdit()
            Assert.Equal("2600", "" & f.grdData.Rows(0).Cells(7).Value)
            f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
            f.tsCopy.PerformClick()
            f.grdData.CurrentCell = f.grdData.Rows(1).Cells(25)
            f.tsPaste.PerformClick()
            Assert.Equal("В-1", f.grdData.Rows(1).Cells(25).Value)
            Press(f.grdData, "ctrl+x")
            ' Ctrl+X empties the cell. Copying that empty cell leaves empty clipboard text.
            Assert.Equal("", "" & f.grdData.Rows(1).Cells(25).Value)
            f.tsCopy.PerformClick()
            Assert.Equal("", Clipboard.GetText())
            Dim grids = {f.grdData, f.grdVyborka, f.grdBetonStal, f.grdItog, f.GilzaGrid}
            f.grdData.CurrentCell = f.grdData.Rows(1).Cells(0)
            ' Adding a row before the second well inserts one row in every grid. grdData counts
            ' its new row too, hence 4 against 3.
            f.tsAddRow.PerformClick()
            Assert.Equal({4, 3, 3, 3, 3}, grids.Select(Function(g) g.RowCount))
            f.grdData.CurrentCell = f.grdData.Rows(1).Cells(0)
            f.tsDeleteRow.PerformClick()
            Assert.Equal({3, 2, 2, 2, 2}, grids.Select(Function(g) g.RowCount))
            f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
            ' Moving a row in grdData moves the matching row in grdVyborka.
            f.tsDown.PerformClick()
            Assert.Equal({"В-2", "В-1"}, Col(f.grdVyborka, 0))
            f.tsUp.PerformClick()
            Assert.Equal({"В-1", "В-2"}, Col(f.grdVyborka, 0))
            f.tsDublUpd.PerformClick()
            Assert.Equal(2, f.chkDubl.Items.Count)
            f.chkDubl.SetItemChecked(1, True)
            f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
            ' With the second entry checked, tsDubl leaves У-10г in column 11 of both wells.
            f.tsDubl.PerformClick()
            Assert.Equal({"У-10г", "У-10г"}, Col(f.grdData, 11))
            Dim d As New Dialogs()
            f.tsDefColor.PerformClick()
            d.Stop()
            Assert.Equal(f.tsDefColor.BackColor, AppMy.MySettings.Default.DefColor)
            ' Typing a size into the font box applies it to the whole form at once.
            f.txtFontSize.Control.Text = "11"
            Assert.Equal(11.0F, f.Font.Size)
            f.btnHorizont.PerformClick()
            Assert.Equal(Orientation.Horizontal, f.splMain.Orientation)
            ' The Delete key removes the selected rows from every grid.
            Well(f.grdData, 0, "В-3", 7, "3000")
            ' The current cell is placed on the third row, away from the two rows being deleted.
            f.grdData.CurrentCell = f.grdData.Rows(2).Cells(0)
            SelectRows(f.grdData, 0, 1)
            Press(f.grdData, "Delete")
            Assert.Equal({"В-3"}, Col(f.grdData, 0))
            Assert.Equal("В-3", f.grdVyborka.Rows(0).Cells(0).Value)
            ' The last three grids show the well name in their row headers, and these follow the
            ' deletion.
            Assert.All(grids.Skip(2), Sub(g) Assert.Equal("В-3", g.Rows(0).HeaderCell.Value))
            f.tsMainTable.PerformClick()
            Assert.True(f.splMain.Panel1Collapsed)
            f.Close()
        Finally
            AppMy.MySettings.Default.Reset()
        End Try
    End Sub

    <Fact>
    Public Sub SleeveTypeChangeLooksUpEachPipeItsOwnSleeve()
        Dim f = TwoWells()
        ' Changing the sleeve type of a row looks up ПП sleeves again for each of its pipes, 300
        ' and 200, separately.
        f.GilzaGrid.Rows(1).Cells(0).Value = "ПП"
        Assert.Equal({"Патрубок ПП 315", "Патрубок ПП 225"}, {1, 2}.Select(Function(c) "" & f.GilzaGrid.Rows(1).Cells(c).Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub TrayBandOfTheU10gNode()
        Dim f = TwoWells()
        ' With node У-10г the tray band depends on the flow in column 2: 300 gives 0,24 and 100
        ' gives 0,1.
        Type(f.grdData, 1, 11, "У-10г")
        Assert.Equal("0,24", "" & f.grdVyborka.Rows(1).Cells(11).Value)
        ' The band follows the flow it is keyed on.
        Type(f.grdData, 1, 2, "100")
        Assert.Equal("0,1", "" & f.grdVyborka.Rows(1).Cells(11).Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub SleeveBaseEditsAreSavedToGilzaCsvOnClosing()
        ' gilza.csv is kept beside the program. Deleting it in the Finally lets later runs start
        ' from the built-in base.
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(F_Voda).Assembly.Location), "gilza.csv")
        Try
            Dim f = OpenVoda()
            Type(f.grdGData, 1, 1, "Гильза 1")
            Dim d As New Dialogs()
            f.Close()
            d.Stop()
            ' Closing the form writes the edited sleeve base. Its second line holds diameter, name
            ' and standard, separated by semicolons.
            Assert.Equal("110;Гильза 1;ГОСТ 10704-91", IO.File.ReadAllLines(file)(1))
            ' A line break at the end, as an editor leaves it, adds no row.
            IO.File.AppendAllText(file, vbCrLf)
            Dim g = OpenVoda()
            Assert.Equal(IO.File.ReadAllLines(file).Length, g.grdGData.RowCount)
            g.Close()
        Finally
            IO.File.Delete(file)
        End Try
    End Sub
    <Fact>
    Public Sub WorkingPartAndDiameterPickTheSmAndLaddersAndBracketsFollowTheHeights()
        Dim f = TwoWells()
        ' A working part of 1800 with a diameter of 1500 selects СМ-7 in both grdData and
        ' grdVyborka.
        Type(f.grdData, 0, 16, "1800")
        Type(f.grdData, 0, 17, "1500")
        Assert.Equal("СМ-7", f.grdData.Rows(0).Cells(12).Value)
        Assert.Equal("СМ-7", f.grdVyborka.Rows(0).Cells(8).Value)
        ' СМ-8 has the sizes of СМ-7: an edit of them keeps the mark the row holds.
        Type(f.grdData, 0, 12, "СМ-8")
        Type(f.grdData, 0, 16, "1800")
        Assert.Equal("СМ-8", f.grdData.Rows(0).Cells(12).Value)
        ' For the wet-ground well, the bracket mass is the bracket count times 1.36, to 6 places.
        ' colPesokKol is zero while colZamok and colGidrVnutr are positive.
        Assert.Equal("C-6", Itog(f, f.colTipS, 1))
        Assert.Equal(CInt(Itog(f, f.colSkobaS, 1)) * 1.36, CDbl(Itog(f, f.colSkobaM, 1)), 6)
        Assert.True(CDec(Itog(f, f.colPesokKol, 1)) = 0 And CDec(Itog(f, f.colZamok, 1)) > 0 And CDec(Itog(f, f.colGidrVnutr, 1)) > 0)
        f.Close()
    End Sub
End Class
