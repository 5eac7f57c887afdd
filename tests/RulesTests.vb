''' <summary>
''' Unit tests of the program's shared helpers, run without any form: ring counts split from a
''' height, semicolon text parsed into numbers, sleeve lookup in a grid split into sections, and
''' concrete and steel read by row header. They also cover rows moved up and down. Grid builds
''' three-column grids in the shape these helpers read.
''' </summary>
Public Class RulesTests

    <Theory>
    <InlineData(2100, 1, 2)>
    <InlineData(1500, 1, 1)>
    <InlineData(1800, 2, 0)>
    <InlineData(1200, 0, 2)>
    <InlineData(600, 0, 1)>
    Public Sub RingsSplitIntoNineHundredAndSixHundred(height As Integer, big As Integer, small As Integer)
        ' 2100 splits as 900 + 2×600, giving {1, 2}. 1800 is two 900 rings, and 1200 is two 600
        ' rings.
        Assert.Equal({big, small}, KolichestvoKoloc(height))
    End Sub

    <Fact>
    Public Sub SemicolonTableSkipsEmptyFieldsAndExtraColumns()
        ' "1,5" is read with a comma decimal. The third field "9" lies beyond the 2 columns and is
        ' dropped. The empty field is skipped, so 4 fills the next slot and the last of the 2×2
        ' slots stays 0.
        Assert.Equal({1.5, 2, 4, 0}, ParseSemicolonTable("1,5;2;9" & vbNewLine & ";4", 2))
        Assert.Throws(Of InvalidCastException)(Sub() ParseSemicolonTable("a;1", 2))
    End Sub

    Private Shared Function Grid(ParamArray rows()() As String) As DataGridView
        ' With AllowUserToAddRows off, no empty new row is ever scanned by the helpers.
        Dim g As New DataGridView With {.AllowUserToAddRows = False}
        g.Columns.Add("a", "a") : g.Columns.Add("b", "b") : g.Columns.Add("c", "c")
        For Each r In rows
            g.Rows.Add(r)
        Next
        Return g
    End Function

    <Fact>
    Public Sub SleeveIsTheFirstOfItsTypeLargeEnoughForThePipe()
        ' A row with "-" in column 0 opens a section named in column 1. The rows under it pair a
        ' diameter limit with a sleeve type.
        Dim g = Grid({"-", "Метал", ""}, {"110", "Г-159", ""}, {"160", "Г-219", ""}, {"-", "ПП", ""}, {"110", "П-110", ""})
        ' 150 is above 110 but not above 160, so the first large enough row in the Метал section
        ' gives Г-219. A limit equal to the pipe (110) still counts.
        Assert.Equal("Г-219", LookupSleeveType("Метал", 150, g))
        Assert.Equal("Г-159", LookupSleeveType("Метал", 110, g))
        Assert.Equal("П-110", LookupSleeveType("ПП", 100, g))
        ' A zero pipe, a pipe larger than every limit in its section (200 for ПП, 170 for Метал)
        ' all give "0".
        Assert.Equal("0", LookupSleeveType("Метал", 0, g))
        Assert.Equal("0", LookupSleeveType("ПП", 200, g))
        Assert.Equal("0", LookupSleeveType("Метал", 170, g))
    End Sub

    <Fact>
    Public Sub ConcreteAndSteelComeFromTheFirstRowOfTheElement()
        Dim g = Grid({"0,24", "5,8", "B15"}, {"x", "y", ""}, {"1", "2", ""})
        g.Rows(0).HeaderCell.Value = "КС10.9"
        g.Rows(1).HeaderCell.Value = "ПН10"
        g.Rows(2).HeaderCell.Value = "КС10.9"
        ' Only the first row whose header matches is read. The later КС10.9 row is ignored, the
        ' ПН10 row's non-numeric cells give zeros, and an unknown element gives zeros.
        Assert.Equal({0.24D, 5.8D}, BetonStal("КС10.9", g))
        Assert.Equal({0D, 0D}, BetonStal("ПН10", g))
        Assert.Equal({0D, 0D}, BetonStal("К06", g))
    End Sub

    <Fact>
    Public Sub RowsMoveUpAndDownWithAllTheirCells()
        Dim g = Grid({"1", "a", ""}, {"2", "b", "x"})
        ' MoveUp swaps the whole row, the third cell "x" included. MoveDown puts it back.
        MoveUp(g, 1)
        Assert.Equal({"2", "b", "x"}, g.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
        MoveDown(g, 0)
        Assert.Equal({"1", "a", ""}, g.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
        Assert.Equal("x", g.Rows(1).Cells(2).Value)
    End Sub
End Class
