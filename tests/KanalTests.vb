Imports AppMy = F_VyborkaKK.My

<Collection("forms")>
Public Class KanalTests

    ''' <summary>Opens F_Kanal from the main menu, as the user does.</summary>
    Friend Shared Function OpenKanal() As F_Kanal
        ' Setting a My.Forms default instance to Nothing disposes it, so the menu builds a fresh
        ' form instead of reusing the last test's one.
        AppMy.MyProject.Forms.F_Kanal = Nothing
        Dim main As New F_Main()
        main.Show()
        main.mnuVKK.PerformClick()
        ' The wait lets the menu's form finish opening before the default instance is read.
        Wait(300)
        Return AppMy.MyProject.Forms.F_Kanal
    End Function

    Friend Shared Function TwoWells() As F_Kanal
        Dim f = OpenKanal()
        Well(f.grdData, 0, "К-1", 1, "160", 2, "ПП", 3, "110", 7, "3000", 11, "КСЛ", 12, "I - сухие грунты", 13, "4,9кПа", 14, "Зеленая зона", 15, "1500", 16, "1000")
        Well(f.grdData, 0, "К-2", 1, "315", 2, "Метал", 3, "200", 4, "160", 7, "4500", 10, "8 баллов", 11, "КСУ-2", 12, "III - мокрые грунты с напором", 13, "Н-30", 14, "Дорога", 15, "2400", 16, "2000")
        Return f
    End Function

    Private Shared Function Itog(f As F_Kanal, col As DataGridViewColumn, row As Integer) As Object
        Return f.grdItog.Rows(row).Cells(col.Index).Value
    End Function

    <Fact>
    Public Sub TwoWellsGetTheirSelection()
        Dim f = TwoWells()
        ' grdData counts one row more than the other grids for the same two wells.
        Assert.Equal(3, f.grdData.RowCount)
        Assert.All({f.grdVyborka, f.grdBetonStal, f.grdItog, f.GilzaGrid}, Sub(g) Assert.Equal(2, g.RowCount))
        ' Derived columns of grdData: hatch height, tray height, the pieces of the neck.
        Assert.Equal({"50", "200", "2", "0", "0", "1"}, {17, 18, 21, 22, 23, 24}.Select(Function(c) CStr(f.grdData.Rows(0).Cells(c).Value)))
        Dim v = f.grdVyborka.Rows(0)
        Assert.Equal({"К-1", "I", "КСЛ", "1000"}, {0, 1, 2, 4}.Select(Function(c) CStr(v.Cells(c).Value)))
        Assert.Equal({1, 1, 1, 1}, {10, 14, 15, 22}.Select(Function(c) CInt(v.Cells(c).Value)))
        Dim v2 = f.grdVyborka.Rows(1)
        Assert.Equal({1, 1, 2, 1}, {12, 18, 19, 27}.Select(Function(c) CInt(v2.Cells(c).Value)))
        ' Concrete and steel of a КС10.6 ring come from grdSeriya; the last two columns are the totals.
        Assert.Equal(0.16D, CDec(f.grdBetonStal.Rows(0).Cells(8).Value))
        Assert.Equal(3.9D, CDec(f.grdBetonStal.Rows(0).Cells(9).Value))
        Assert.Equal(0.86D, CDec(f.grdBetonStal.Rows(0).Cells(46).Value))
        ' The summary's concrete for row 1 equals the last column of grdBetonStal, its total.
        Assert.Equal(CDec(f.grdBetonStal.Rows(1).Cells(46).Value), CDec(Itog(f, f.colRBeton, 1)))
        Assert.Equal({"Л", "Люк Л(А15)-К"}, {Itog(f, f.colTipL, 0), Itog(f, f.colOboznachL, 0)})
        Assert.Equal("Т", Itog(f, f.colTipL, 1))
        Assert.Equal(0, CDec(Itog(f, f.colOtmostB, 1)))
        Assert.True(CDec(Itog(f, f.colMSSumm, 1)) > 0)
        Assert.Equal({"ПП", "Патрубок ПП 110"}, {f.GilzaGrid.Rows(0).Cells(0).Value, f.GilzaGrid.Rows(0).Cells(1).Value})
        Assert.Equal({"Гильза стальная 273х7", "Гильза стальная 219х6"}, {f.GilzaGrid.Rows(1).Cells(1).Value, f.GilzaGrid.Rows(1).Cells(2).Value})
        ' A well without tray leaves column 5 blank; its waterproofing takes the blank as 0, and the next well follows.
        Type(f.grdData, 1, 8, True)
        Assert.Equal("", v2.Cells(5).Value)
        ' Worked from the same cells: 2400 is К-2's column 15 value, added to 150 and to column 7
        ' of grdVyborka, then scaled and formatted to three decimals.
        Assert.Equal(FormatNumber(Math.PI * (2.08 * (150 + 2400 + CDbl(v2.Cells(7).Value)) / 1000 + 1.04 ^ 2), 3), Itog(f, f.colGidrNar, 1))
        ' A third well entered after the tray-less one also gets a blank column 5.
        Well(f.grdData, 0, "К-3")
        Assert.Equal("", f.grdVyborka.Rows(2).Cells(5).Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub RingCountsDriveTheConnectingElementsAndTheConcrete()
        Dim f = TwoWells()
        ' Load class, hatch place and tray box change the rings of К-2, and colMS1 is 4 per joint.
        Dim joints = Function() {21, 23, 24}.Sum(Function(c) CInt(f.grdData.Rows(1).Cells(c).Value)) - 1
        ' Each pair is a column and a value: load class (13), place (14) and the tray flag (8).
        For Each edit In {({13, "НК-80"}), ({14, "Зеленая зона"}), ({8, True})}
            Type(f.grdData, 1, edit(0), edit(1))
            Assert.Equal(4 * joints(), CInt(Itog(f, f.colMS1, 1)))
        Next
        ' A count cleared by hand, here by pasting an empty cell, takes its concrete and steel away.
        Type(f.grdData, 0, 20, True)
        Dim total = CDec(f.grdBetonStal.Rows(0).Cells(46).Value)
        ' Column 25 of К-1 is empty, so copying it and pasting into column 24 clears that count.
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(25)
        f.tsCopy.PerformClick()
        f.grdData.CurrentCell = f.grdData.Rows(0).Cells(24)
        f.tsPaste.PerformClick()
        Assert.Equal({0D, 0D}, {CDec(f.grdBetonStal.Rows(0).Cells(44).Value), CDec(f.grdBetonStal.Rows(0).Cells(45).Value)})
        ' Clearing the count sets both of its columns (44 and 45) to 0 and lowers the total by
        ' exactly 0.15.
        Assert.Equal(total - 0.15D, CDec(f.grdBetonStal.Rows(0).Cells(46).Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub MistakesGetTheErrorColourAndTooltip()
        Dim f = OpenKanal()
        ' Column 6 is below the 200 in column 3, so it gets the error colour and a tooltip; column
        ' 9 is flagged until a number is typed.
        Well(f.grdData, 0, "К-1", 3, "200", 6, "160")
        Type(f.grdData, 0, 8, True)
        Assert.Equal(AppMy.MySettings.Default.ErrColor, f.grdData.Rows(0).Cells(6).Style.BackColor)
        Assert.Equal("Диаметр должен быть не менее 200", f.grdData.Rows(0).Cells(6).ToolTipText)
        Assert.Equal("Значение должно быть числом", f.grdData.Rows(0).Cells(9).ToolTipText)
        Assert.Equal("Выберите тип гильзы", f.grdData.Rows(0).Cells(2).ToolTipText)
        Type(f.grdData, 0, 9, "500")
        Assert.Equal("", f.grdData.Rows(0).Cells(9).ToolTipText)
        f.Close()
    End Sub

    <Fact>
    Public Sub TrayConcreteSubtractsTheChannelOfEveryWellType()
        ' The same inputs give different tray concrete for each well type: 0.32 for КСЛ, 0.29 for
        ' КСУ-2 and 0.31 for КСУ-1.
        Assert.Equal(0.32D, Beton_Lotok(1D, "КСЛ", 0.1D, 0.2D))
        Assert.Equal(0.29D, Beton_Lotok(1D, "КСУ-2", 0.1D, 0.2D))
        Assert.Equal(0.31D, Beton_Lotok(1D, "КСУ-1", 0.1D, 0.2D))
    End Sub

    <Fact>
    Public Sub MonolithicTrayIsTakenFromTheRowBeingRecalculated()
        Dim f = OpenKanal()
        Well(f.grdData, 0, "К-1", 1, "160", 16, "1000")
        Well(f.grdData, 0, "К-2", 1, "400", 8, True, 9, "500", 16, "1000")
        f.grdVyborka.CurrentCell = f.grdVyborka.Rows(0).Cells(0)
        Type(f.grdData, 1, 16, "1500")
        ' The current cell stays on row 0 while row 1 is edited; 0.61 × 660 / 1000 = 0.4026 must
        ' come from row 1.
        Assert.Equal(0.61 * 660 / 1000, CDbl(Itog(f, f.colLotokM, 1)), 6)
        f.Close()
    End Sub

    <Fact>
    Public Sub DiameterEditOnAWellWithoutTrayRecomputesTheConnectingElements()
        Dim f = OpenKanal()
        Well(f.grdData, 0, "К-1", 1, "160", 8, True, 9, "500", 7, "4000", 10, "8 баллов", 15, "1500", 16, "1000")
        Dim at1000 = CDec(Itog(f, f.colMSSumm, 0))
        f.grdVyborka.CurrentCell = f.grdVyborka.Rows(0).Cells(0)
        Type(f.grdData, 0, 16, "1500")
        Assert.NotEqual(at1000, CDec(Itog(f, f.colMSSumm, 0)))
        ' Changing column 16 from 1000 to 1500 on a tray-less well moves colMSSumm to 37.86.
        Assert.Equal(37.86D, CDec(Itog(f, f.colMSSumm, 0)))
        f.Close()
    End Sub
    <Fact>
    Public Sub PostsBracketsAndGroundWorksFollowHeightsAndMark()
        Dim f = TwoWells()
        Assert.Equal({"C1-03", "C1-06"}, {Itog(f, f.colTipS, 0), Itog(f, f.colTipS, 1)})
        Assert.Equal({4, 5}, {CInt(Itog(f, f.colSkobaS, 0)), CInt(Itog(f, f.colSkobaS, 1))})
        ' Five brackets at 1.36 each give 6.8.
        Assert.Equal(5 * 1.36, CDbl(Itog(f, f.colSkobaM, 1)), 6)
        ' Mark I: sand under the well and no waterproofing; mark III: concrete base, clay lock, both waterproofings.
        Assert.True(CDec(Itog(f, f.colPesokKol, 0)) > 0 And CDec(Itog(f, f.colBetonKol, 0)) = 0)
        Assert.Equal({0D, 0D, 0D}, {CDec(Itog(f, f.colZamok, 0)), CDec(Itog(f, f.colGidrNar, 0)), CDec(Itog(f, f.colGidrVnutr, 0))})
        Assert.True(CDec(Itog(f, f.colPesokKol, 1)) = 0 And CDec(Itog(f, f.colBetonKol, 1)) > 0)
        Assert.All({f.colZamok, f.colGidrNar, f.colGidrVnutr}, Sub(c) Assert.True(CDec(Itog(f, c, 1)) > 0))
        f.Close()
    End Sub
End Class
