Imports AppMy = F_VyborkaKK.My

''' <summary>
''' Drives the F_Base table editor through its toolbar buttons and grids, the way a user would, and
''' checks the results in the grids, in the saved file and in what the drawing button writes to the
''' console. OpenSample writes a one-table data set to a fresh temporary file and opens it through
''' the open button; six of the seven tests start from it and close the form at the end. Each button
''' click that raises a modal prompt is wrapped by a Dialogs object, created just before the click
''' and stopped right after, so its queued answers go only to that click's prompts. SentToAutoCad
''' captures the console around a click. Selecting a row of grdData fills grdVal with that row's
''' point list, one point per row.
''' </summary>
<Collection("forms")>
Public Class BaseTests

    ''' <summary>Opens a .trx file with the table "Болт" of the given rows (name, value), or of a sample.</summary>
    Private Shared Function OpenSample(ParamArray rows As String()()) As F_Base
        ' A GUID in the name gives every call its own file, so tests never read a file that
        ' another test wrote.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "base_" & Guid.NewGuid().ToString("N") & ".trx")
        Dim ds As New DataSet
        Dim t = ds.Tables.Add("Болт")
        t.Columns.Add("Наименование") : t.Columns.Add("Значение") : t.Columns.Add("Примечание")
        ' The default sample is the point list 0;0;0, 3;4;12 and a;4; (the third point has a
        ' non-number and an empty last field), plus a Rotate3D row; the point-list tests below
        ' rely on this exact text.
        If rows.Length = 0 Then rows = {({"AddRegion", "0;0;0" & vbNewLine & "3;4;12" & vbNewLine & "a;4;"}), ({"Rotate3D", "1"})}
        For Each r In rows
            t.Rows.Add(r(0), r(1), "")
        Next
        ds.WriteXml(path)
        Dim f As New F_Base()
        f.Show()
        ' The timer starts before the click so that the modal open-file dialog is answered with
        ' the path; Stop keeps it from answering any later dialog.
        Dim d As New Dialogs(path)
        f.tsOpenTable.PerformClick()
        d.Stop()
        ' fName equal to the path shows that the typed answer reached the form.
        Assert.Equal(path, f.fName)
        Return f
    End Function

    <Fact>
    Public Sub OpenAddRemoveAndSaveTables()
        Dim f = OpenSample()
        Assert.Equal({"Болт"}, f.lstTable.Items.Cast(Of String))
        Dim d As New Dialogs("Гайка")
        f.tsAddTable.PerformClick()
        d.Stop()
        Assert.Equal({"Болт", "Гайка"}, f.lstTable.Items.Cast(Of String))
        f.lstTable.SelectedItem = "Гайка"
        f.tsRemoveTable.PerformClick()
        ' Removing the selected table leaves the data grid with no data source.
        Assert.Null(f.grdData.DataSource)
        f.lstTable.SelectedItem = "Болт"
        ' Row 1 is Rotate3D, and cell 2 is the Примечание column, which is saved and then read
        ' back from the file.
        f.grdData.Rows(1).Cells(2).Value = "примечание"
        f.tsSaveTable.PerformClick()
        Dim back As New DataSet
        back.ReadXml(f.fName)
        ' Only Болт is left in the file, so the removal of Гайка was saved too.
        Assert.Equal(1, back.Tables.Count)
        Assert.Equal("примечание", back.Tables("Болт").Rows(1)(2))
        f.Close()
    End Sub

    <Fact>
    Public Sub AnExistingNameIsRefused()
        Dim f = OpenSample()
        ' The first answer goes into the name prompt, and the empty second answer goes to the next
        ' prompt; the list still holding one item shows that nothing was added.
        Dim d As New Dialogs("Бол", "")
        f.tsAddTable.PerformClick()
        d.Stop()
        Assert.Equal(1, f.lstTable.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub PointListShowsSegmentLengthsAndEditsWriteBackWithUndoRedo()
        Dim f = OpenSample()
        f.lstTable.SelectedItem = "Болт"
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
        ' The list is split at line breaks and semicolons: row 1 of grdVal holds 3, 4, 12, so its
        ' cell 0 reads "3".
        Assert.Equal("3", f.grdVal.Rows(1).Cells(0).Value)
        Type(f.grdVal, 0, 0, "0")
        ' Column 3 holds the segment length from the previous point: from 0;0;0 to 3;4;12 it is
        ' √(9+16+144) = 13, and a point with a non-number, like "a;4;", shows "-".
        Assert.Equal(FormatNumber(13, 3), f.grdVal.Rows(1).Cells(3).Value)
        Assert.Equal("-", f.grdVal.Rows(2).Cells(3).Value)
        Type(f.grdVal, 1, 2, "")
        ' With z left blank the length is √(3²+4²+0) = 5, so a blank field counts as 0.
        Assert.Equal(FormatNumber(5, 3), f.grdVal.Rows(1).Cells(3).Value)
        ' The edit is written back into grdData's value cell, with vbNewLine between points and
        ' ";" between fields, and the blank field stays empty.
        Assert.Equal("0;0;0" & vbNewLine & "3;4;" & vbNewLine & "a;4;", f.grdData.Rows(0).Cells(1).Value)
        Type(f.grdVal, 1, 2, "15")
        Press(f.grdVal, "ctrl+z")
        Assert.Equal("", f.grdVal.Rows(1).Cells(2).Value)
        ' Undo and redo reach the table's point list and the segment lengths.
        Assert.Equal("0;0;0" & vbNewLine & "3;4;" & vbNewLine & "a;4;", f.grdData.Rows(0).Cells(1).Value)
        Assert.Equal(FormatNumber(5, 3), f.grdVal.Rows(1).Cells(3).Value)
        ' Ctrl+H redoes the undone edit, and EndEdit commits the cell before its value is read.
        Press(f.grdVal, "ctrl+h")
        f.grdVal.EndEdit()
        Assert.Equal("15", f.grdVal.Rows(1).Cells(2).Value)
        Assert.Equal("0;0;0" & vbNewLine & "3;4;15" & vbNewLine & "a;4;", f.grdData.Rows(0).Cells(1).Value)
        ' A second undo takes the cell back to blank again.
        Press(f.grdVal, "ctrl+z")
        Assert.Equal("", f.grdVal.Rows(1).Cells(2).Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub RowsMoveAndGoAndSelectedCellsGetATypedValueAdded()
        Dim f = OpenSample()
        f.lstTable.SelectedItem = "Болт"
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
        ' The current cell moves with the row, so the next move acts on the same row.
        f.tsRowDown.PerformClick()
        Assert.Equal("AddRegion", f.grdData.Rows(1).Cells(0).Value)
        Assert.Equal(1, f.grdData.CurrentCell.RowIndex)
        f.tsRowUp.PerformClick()
        Assert.Equal("AddRegion", f.grdData.Rows(0).Cells(0).Value)
        f.grdVal.ClearSelection()
        f.grdVal.Rows(0).Cells(1).Selected = True
        f.grdVal.Rows(1).Cells(1).Selected = True
        Dim d As New Dialogs("2,5")
        f.tsUpDown.PerformClick()
        d.Stop()
        ' The cells that were selected held 0 and 4, so adding 2.5 gives 2.5 and 6.5.
        Assert.Equal(2.5, CDbl(f.grdVal.Rows(0).Cells(1).Value))
        Assert.Equal(6.5, CDbl(f.grdVal.Rows(1).Cells(1).Value))
        ' Two cells of one row change it once, and a sum of 0 stays 0; an empty answer (Cancel) changes nothing.
        f.grdVal.ClearSelection()
        f.grdVal.Rows(1).Cells(1).Selected = True
        f.grdVal.Rows(1).Cells(2).Selected = True
        d = New Dialogs("-6,5")
        f.tsUpDown.PerformClick()
        d.Stop()
        Assert.Equal(0, CDbl(f.grdVal.Rows(1).Cells(1).Value))
        d = New Dialogs("")
        f.tsUpDown.PerformClick()
        d.Stop()
        ' 6.5 + (-6.5) is stored as "0", and the empty answer leaves all three cells as they were.
        Assert.Equal({"3", "0", "12"}, {0, 1, 2}.Select(Function(c) CStr(f.grdVal.Rows(1).Cells(c).Value)))
        f.grdData.CurrentCell = f.grdData.Rows(1).Cells(0)
        ' tsRowRemove takes out the current row, here row 1.
        f.tsRowRemove.PerformClick()
        Assert.Equal(2, f.grdData.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub CopyCutAndPasteThroughTheClipboard()
        Dim f = OpenSample()
        f.lstTable.SelectedItem = "Болт"
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(0)
        f.grdVal.ClearSelection()
        f.grdVal.Rows(1).Cells(0).Selected = True
        f.grdVal.Rows(1).Cells(1).Selected = True
        Press(f.grdVal, "ctrl+x")
        Assert.Equal("", f.grdVal.Rows(1).Cells(0).Value)
        ' Cutting blanks both cells of point 1 and writes ";;12" back into the point list.
        Assert.Equal("0;0;0" & vbNewLine & ";;12" & vbNewLine & "a;4;", f.grdData.Rows(0).Cells(1).Value)
        f.grdVal.CurrentCell = f.grdVal.Rows(2).Cells(0)
        Press(f.grdVal, "ctrl+v")
        ' Pasting at row 2, column 0 fills two fields from the clipboard and leaves point 2's
        ' empty third field alone.
        Assert.Equal("3", f.grdVal.Rows(2).Cells(0).Value)
        Assert.Equal("4", f.grdVal.Rows(2).Cells(1).Value)
        Assert.Equal("0;0;0" & vbNewLine & ";;12" & vbNewLine & "3;4;", f.grdData.Rows(0).Cells(1).Value)
        Press(f.grdVal, "ctrl+z")
        ' Undo brings back the "a" that the paste had replaced.
        Assert.Equal("a", f.grdVal.Rows(2).Cells(0).Value)
        ' A spreadsheet's text ends with a line break, which blanks no further row.
        Clipboard.SetText("7" & vbTab & "8" & vbCrLf)
        f.grdVal.CurrentCell = f.grdVal.Rows(1).Cells(0)
        Press(f.grdVal, "ctrl+v")
        ' The pasted 7 and 8 replace only the first two fields of point 1, and point 2 keeps its
        ' text.
        Assert.Equal("0;0;0" & vbNewLine & "7;8;12" & vbNewLine & "a;4;", f.grdData.Rows(0).Cells(1).Value)
        f.Close()
    End Sub

    ''' <summary>Presses a button and returns what AutoCAD was sent, the entity numbers left out.</summary>
    Private Shared Function SentToAutoCad(button As ToolStripButton) As String()
        ' The console is redirected for the click only, and Finally restores it even if the click
        ' throws, so later output is not caught.
        Dim was = Console.Out, sent As New IO.StringWriter
        Console.SetOut(sent)
        Try
            button.PerformClick()
        Finally
            Console.SetOut(was)
        End Try
        ' Lines are split on both CRLF and LF, empty lines are dropped, and each "#" followed by
        ' digits becomes "#", so the checks do not depend on entity numbers.
        Return sent.ToString().Split({vbNewLine, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) Text.RegularExpressions.Regex.Replace(l, "#\d+", "#")).ToArray()
    End Function

    <Fact>
    Public Sub AnElementIsRevolvedFromItsRegionAndRotatedInAutoCad()
        ' A region of three 2-D points is revolved 90 degrees about the Y axis and then rotated
        ' 180 degrees about the X axis.
        Dim f = OpenSample({"AddRegion", "0;0" & vbNewLine & "10;0" & vbNewLine & "10;5"}, {"AddRevolvedSolid", "0;0;0" & vbNewLine & "0;1;0" & vbNewLine & "90"}, {"Rotate3D", "0;0;0" & vbNewLine & "1;0;0" & vbNewLine & "180"})
        f.lstTable.SelectedItem = "Болт"
        Dim sent = SentToAutoCad(f.tsAcad)
        ' Only the lines after the last "Regen -1" count as the drawing, so lines written before
        ' it are not part of these checks.
        Dim drawing = sent.Skip(Array.LastIndexOf(sent, "AutoCAD: Regen -1") + 1).ToArray()
        ' Degrees appear as radians: 90 becomes Math.PI / 2 and 180 becomes Math.PI, written with
        ' the same string conversion as the output.
        Assert.Contains("AutoCAD:   3DSolid # revolved (Region # of (Polyline # 0;0;10;0;10;5), (Polyline # 0;0;10;5)) about 0;0;0 direction 0;1;0 by " & Math.PI / 2 & " rotated about 0;0;0 - 1;0;0 by " & Math.PI, drawing)
        ' The polyline and region that go into the solid must not also show up as separate lines
        ' at the same indent.
        Assert.DoesNotContain(drawing, Function(l) l.StartsWith("AutoCAD:   Polyline") OrElse l.StartsWith("AutoCAD:   Region"))
        Assert.Contains("AutoCAD: Direction -1;-1;1", sent)
        f.Close()
    End Sub

    <Fact>
    Public Sub ATableWithoutRegionIsReportedAndTheViewStillSet()
        Dim f = OpenSample({"Rotate3D", "0;0;0" & vbNewLine & "1;0;0" & vbNewLine & "180"})
        f.lstTable.SelectedItem = "Болт"
        ' No answers are queued: Dialogs just accepts the message that reports the missing region.
        Dim d As New Dialogs()
        Dim sent = SentToAutoCad(f.tsAcad)
        d.Stop()
        Assert.Contains("AutoCAD: Regen -1", sent)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheCylinderIs750HighWithRadius150()
        ' The cylinder button works without any file having been opened.
        Dim f As New F_Base()
        f.Show()
        Dim sent = SentToAutoCad(f.ToolStripButton1)
        Assert.Contains("AutoCAD:   3DSolid # cylinder centre 0;0;0 radius 150 height 750", sent)
        f.Close()
    End Sub
End Class
