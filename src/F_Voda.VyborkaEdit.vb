Partial Public Class F_Voda
    Inherits Form

    ''' <summary>
    ''' Recalculates one row after any cell of grdVyborka changes. Rows of grdVyborka, grdItog,
    ''' grdBetonStal and grdData are matched by index, so all four grids must hold the same rows in
    ''' the same order. Several blocks below can run for one edit. For example, a change in column 5
    ''' rebuilds the bottom slab, the hatch plate, the sand or concrete base, the tray and both
    ''' waterproofing results.
    ''' </summary>
    Private Sub grdVyborka_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdVyborka.CellValueChanged
        ' While BolOpenTable is set nothing is recalculated, so values loaded into the grid keep
        ' what was stored. Setting a grdVyborka cell from code raises this event again for that
        ' column. The columns written here (13–37, 44 and 45) start no block, so a nested call
        ' only redoes the concrete and steel totals, and the outer call's own totals at the end
        ' overwrite them.
        If BolOpenTable Then Exit Sub
        ' Every block below reads and writes row e.RowIndex of grdVyborka, grdItog, grdBetonStal
        ' and grdData. With no rows in grdVyborka nothing runs, and the totals in grdBetonStal 58
        ' and 59 are left as they were. The next step reaches grdData through grdData.CurrentCell,
        ' so grdData needs a current cell whenever a grdVyborka cell changes, even for edits that
        ' never use x.
        If grdVyborka.RowCount > 0 Then
            ' x is read once, before any block runs. Every СМ case and the seal volume in this
            ' call therefore see the same value. A nested call raised by a cell written below
            ' reads it again for itself.
            Dim x As Integer
            ' x comes from column 11 of the grdData row that holds the current cell. It picks the
            ' ring variant inside the СМ cases (0–1, 2–3 or 4–6) and multiplies the seal volume.
            ' For x outside 0–6 none of those inner selects counts a ring.
            x = Kol_vo_Podrkl(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value)
            ' ms(0) is concrete and ms(1) is steel for one piece, as returned by BetonStal. Every
            ' count below is multiplied by this pair.
            Dim ms(1) As Decimal
            ' cl(0) is the number of .9 rings and cl(1) the number of .6 rings for the value in
            ' cell 7. Only the empty-СМ case uses them.
            Dim cl(1) As Integer
            ' msS is the sum of columns 38–41 of this row, and empty or non-numeric cells add
            ' nothing. It is an Integer, so a fractional count is rounded when added. Only the СМ
            ' cases read it, and they run on edits of columns 4, 8 and 9. A later change in 38–41
            ' therefore does not refresh colMS1, colMSGorl or cell 45.
            Dim msS As Integer = 0
            'колонки 38-41 сумма кладок в строке
            For bS = 38 To 41
                ' Empty or non-numeric cells are skipped, so a blank count adds nothing to msS.
                If IsNumeric(grdVyborka.Rows(e.RowIndex).Cells(bS).Value) Then msS += grdVyborka.Rows(e.RowIndex).Cells(bS).Value
            Next
            ' Column 0 takes part in no other block. Renaming a well only relabels the rows and
            ' then reruns the concrete and steel totals at the end, which give the same sums as
            ' before.
            If e.ColumnIndex = 0 Then 'изменилась Марка колодца
                ' The mark is copied to the row headers of grdItog and grdBetonStal so the same
                ' well label shows in all three grids.
                grdItog.Rows(e.RowIndex).HeaderCell.Value = grdVyborka.Rows(e.RowIndex).Cells(0).Value
                ' The mark goes to the row headers by index. A grdVyborka row with no partner row
                ' at the same index in grdItog or grdBetonStal makes these lines fail, so the
                ' grids must grow and shrink together.
                grdBetonStal.Rows(e.RowIndex).HeaderCell.Value = grdVyborka.Rows(e.RowIndex).Cells(0).Value
            End If
            ' Column 9 also starts the ring rebuild and the extra-concrete refresh further down,
            ' so one edit of it runs three blocks. The bracket values written here do not depend
            ' on anything those later blocks write.
            If e.ColumnIndex = 9 Then 'изменилось направление нагрузки
                ' Bracket count and mass are taken from cell 7 but refreshed only when column 9
                ' changes. Values between the ranges (such as 649, 870 or 1900) or above 3250
                ' match no case and leave the earlier values in place.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(7).Value
                    ' This case has no lower bound. A height of 0, a negative height, or anything
                    ' under 649 gives zero brackets and zero mass.
                    Case Is < 649
                        ' Each matched range writes both colSkobaS and colSkobaM, so after this
                        ' block the count and the mass always belong to the same range.
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 0
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 0
                    ' Mass is count × 1.36, so 2 brackets give 2.72 and 11 give 14.96.
                    Case 650 To 850
                        ' From here each range adds one bracket, from 2 at 650–850 up to 11 at
                        ' 3000–3250. The gaps between ranges are 50 to 150 mm wide, and 1900 falls
                        ' in the widest one, between 1850 and 2000.
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 2
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 2.72
                    ' Example: a height of 1000 lands here and gives colSkobaS 3 and colSkobaM 3 ×
                    ' 1.36 = 4.08.
                    Case 900 To 1050
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 3
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 4.08
                    ' Counts are written as whole numbers and masses as Double literals, so both
                    ' columns stay numeric, unlike the three-decimal text that FormatNumber leaves
                    ' further down.
                    Case 1100 To 1350
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 4
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 5.44
                    Case 1400 To 1650
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 5
                        ' 6.800000000000001 is 5 × 1.36 carrying Double rounding.
                        ' 9.520000000000001 and 13.600000000000001 follow the same count × 1.36
                        ' rule.
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 6.800000000000001
                    ' This range is only 150 mm wide, and the next range starts at 2000. A height
                    ' of 1900 or 1950 therefore keeps whatever bracket count and mass the row had
                    ' before.
                    Case 1700 To 1850
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 6
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 8.16
                    ' Example: a height of 2100 gives 7 brackets and 7 × 1.36 = 9.52, written as
                    ' the Double literal below.
                    Case 2000 To 2250
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 7
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 9.520000000000001
                    Case 2350 To 2550
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 8
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 10.88
                    ' Example: a height of 2700 gives 9 brackets and 9 × 1.36 = 12.24.
                    Case 2600 To 2750
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 9
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 12.24
                    Case 2800 To 2950
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 10
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 13.600000000000001
                    ' This is the last range and there is no Case Else. A height of 3300 or more
                    ' keeps the earlier count and mass.
                    Case 3000 To 3250
                        grdItog(colSkobaS.Index, e.RowIndex).Value = 11
                        grdItog(colSkobaM.Index, e.RowIndex).Value = 14.96
                End Select
            End If
            ' A diameter change first blanks slab counts 13–15 and zeroes their concrete and steel
            ' in grdBetonStal 0–5. It then sets one slab for 1000, 1500 or 2000. Any other
            ' diameter, 2500 included, leaves no slab.
            If e.ColumnIndex = 5 Then ' изменился диаметр
                ' The two unused slab counts are written as blank text, not 0, so they show empty.
                ' Only the slab chosen below gets a number.
                For i = 13 To 15
                    grdVyborka.Rows(e.RowIndex).Cells(i).Value = ""
                Next
                For i = 0 To 5
                    ' grdBetonStal cells are reset to 0, not "", because the totals at the end add
                    ' every cell of the row as a number.
                    grdBetonStal.Rows(e.RowIndex).Cells(i).Value = 0
                Next
                ' The diameter is matched against the text labels "1000", "1500" and "2000". The
                ' hatch-plate, sand, tray and waterproofing blocks further down also run for
                ' column 5 and read the same cell.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                    ' Diameter 1000 sets one ПН10 in column 13 and fills pair 0/1. Pairs 2/3 and
                    ' 4/5 keep the 0 written just above.
                    Case "1000"
                        grdVyborka.Rows(e.RowIndex).Cells(13).Value = 1
                        ' BetonStal gets the piece name and grdSeriya and returns the per-piece
                        ' pair. Multiplied by the count of 1 just written, the pair is stored as
                        ' returned: a per-piece concrete of 0.25 stores 0.25 in column 0.
                        ms = BetonStal("ПН10", grdSeriya)
                        ' Slab column c keeps its concrete in grdBetonStal column 2 × (c − 13) and
                        ' its steel in the next column. For example, ПН15 in column 14 goes to 2
                        ' and 3.
                        grdBetonStal.Rows(e.RowIndex).Cells(0).Value = grdVyborka.Rows(e.RowIndex).Cells(13).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(1).Value = grdVyborka.Rows(e.RowIndex).Cells(13).Value * ms(1)
                    ' Diameter 1500 uses ПН15 in column 14 and pair 2/3. Columns 13 and 15 stay
                    ' blank.
                    Case "1500"
                        grdVyborka.Rows(e.RowIndex).Cells(14).Value = 1
                        ms = BetonStal("ПН15", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(2).Value = grdVyborka.Rows(e.RowIndex).Cells(14).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(3).Value = grdVyborka.Rows(e.RowIndex).Cells(14).Value * ms(1)
                    ' Diameter 2000 uses ПН20 in column 15 and pair 4/5. Columns 13 and 14 stay
                    ' blank.
                    Case "2000"
                        grdVyborka.Rows(e.RowIndex).Cells(15).Value = 1
                        ms = BetonStal("ПН20", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(4).Value = grdVyborka.Rows(e.RowIndex).Cells(15).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(5).Value = grdVyborka.Rows(e.RowIndex).Cells(15).Value * ms(1)
                End Select
            End If
            ' Columns 8, 4 and 9 all rebuild the ring set. Every ring count, its colour and
            ' tooltip, its concrete and steel, cell 45 and all colMS columns are cleared first.
            ' Switching СМ therefore never keeps pieces or quantities from the previous choice.
            If e.ColumnIndex = 8 Or e.ColumnIndex = 4 Or e.ColumnIndex = 9 Then 'изменилось направление СМ
                ' Blank text clears every ring count in 16–27 from the earlier choice, counts
                ' typed by hand included, before the new СМ or diameter writes its own.
                For i = 16 To 27
                    grdVyborka.Rows(e.RowIndex).Cells(i).Value = ""
                    ' White and an empty tooltip undo the ErrColor marks that substitute rings
                    ' leave on cells 19, 24 and 26.
                    grdVyborka.Rows(e.RowIndex).Cells(i).Style.BackColor = Color.White
                    grdVyborka.Rows(e.RowIndex).Cells(i).ToolTipText = ""
                Next
                ' Ring column c (16–27) keeps its concrete in grdBetonStal column 2 × (c − 16) + 6
                ' and its steel in the next column. For example, КС15.9 in column 21 goes to 16
                ' and 17, and КС20.9б in column 27 goes to 28 and 29.
                For i = 6 To 29
                    grdBetonStal.Rows(e.RowIndex).Cells(i).Value = 0
                Next
                grdVyborka.Rows(e.RowIndex).Cells(45).Value = 0
                ' Zeroing every colMS column here lets each СМ case write only the columns it
                ' uses. For СМ-1 those are colMS1, colMS2, colMS5, colMS6, colMSSumm and
                ' colMSGorl, while colMS3, colMS4, colMS7 and colMS8 stay 0.
                grdItog(colMS1.Index, e.RowIndex).Value = 0
                grdItog(colMS2.Index, e.RowIndex).Value = 0
                grdItog(colMS3.Index, e.RowIndex).Value = 0
                grdItog(colMS4.Index, e.RowIndex).Value = 0
                grdItog(colMS5.Index, e.RowIndex).Value = 0
                grdItog(colMS6.Index, e.RowIndex).Value = 0
                grdItog(colMS7.Index, e.RowIndex).Value = 0
                grdItog(colMS8.Index, e.RowIndex).Value = 0
                grdItog(colMSSumm.Index, e.RowIndex).Value = 0
                grdItog(colMSGorl.Index, e.RowIndex).Value = 0
                ' Cell 45 starts flagged with ErrColor, and each named СМ case clears the flag.
                ' The flag remains only for an empty СМ or a value that matches no case, and cell
                ' 45 then stays 0.
                grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = ErrColor
                grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = "Без выбранной СМ сложный расчёт"
                ' An empty СМ takes its ring counts from KolichestvoKoloc and places them by
                ' diameter, and a zero count leaves that cell blank. Only 1000, 1500 and 2000 are
                ' handled, and no colMS value is set in this case.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(8).Value
                    Case "" 'сложный расчёт
                        ' Cell 7 drives this ring split as well as the bracket count above.
                        ' Because column 7 is not a trigger of this block, a change in cell 7
                        ' reaches the ring counts only after column 8, 4 or 9 is edited again.
                        cl = KolichestvoKoloc(grdVyborka.Rows(e.RowIndex).Cells(7).Value)
                        ' The diameter picks the ring family. For 2500 or any other value no ring
                        ' is counted, even though cl has been computed.
                        Select Case grdVyborka.Rows(e.RowIndex).Cells(5).Value
                            Case "1000"
                                ' For diameter 1000 the .6 count goes to КС10.6 in column 16 and
                                ' the .9 count to КС10.9 in column 17. The а and б variants and x
                                ' play no part in the empty-СМ case.
                                If cl(1) <> 0 Then
                                    grdVyborka.Rows(e.RowIndex).Cells(16).Value = cl(1)
                                    ms = BetonStal("КС10.6", grdSeriya)
                                    ' Example: cl(1) = 2 stores twice the КС10.6 per-piece
                                    ' concrete in column 6 and twice its steel in column 7.
                                    grdBetonStal.Rows(e.RowIndex).Cells(6).Value = grdVyborka.Rows(e.RowIndex).Cells(16).Value * ms(0)
                                    grdBetonStal.Rows(e.RowIndex).Cells(7).Value = grdVyborka.Rows(e.RowIndex).Cells(16).Value * ms(1)
                                End If
                                If cl(0) <> 0 Then
                                    grdVyborka.Rows(e.RowIndex).Cells(17).Value = cl(0)
                                    ms = BetonStal("КС10.9", grdSeriya)
                                    grdBetonStal.Rows(e.RowIndex).Cells(8).Value = grdVyborka.Rows(e.RowIndex).Cells(17).Value * ms(0)
                                    grdBetonStal.Rows(e.RowIndex).Cells(9).Value = grdVyborka.Rows(e.RowIndex).Cells(17).Value * ms(1)
                                End If
                            ' For diameter 1500 only the plain rings are used: КС15.6 in column 19
                            ' with pair 12/13, and КС15.9 in column 21 with pair 16/17. Columns
                            ' 20, 22 and 23 stay blank.
                            Case "1500"
                                If cl(1) <> 0 Then
                                    grdVyborka.Rows(e.RowIndex).Cells(19).Value = cl(1)
                                    ms = BetonStal("КС15.6", grdSeriya)
                                    grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                    grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                End If
                                If cl(0) <> 0 Then
                                    grdVyborka.Rows(e.RowIndex).Cells(21).Value = cl(0)
                                    ms = BetonStal("КС15.9", grdSeriya)
                                    grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                    grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                                End If
                            ' For diameter 2000 only the plain rings are used: КС20.6 in column 24
                            ' with pair 22/23, and КС20.9 in column 26 with pair 26/27. Columns 25
                            ' and 27 stay blank.
                            Case "2000"
                                If cl(1) <> 0 Then
                                    grdVyborka.Rows(e.RowIndex).Cells(24).Value = cl(1)
                                    ms = BetonStal("КС20.6", grdSeriya)
                                    grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                    grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                End If
                                ' When both counts from cl are zero the row gets no ring at all,
                                ' and cell 45 keeps the 0 and the flag set before this select.
                                If cl(0) <> 0 Then
                                    grdVyborka.Rows(e.RowIndex).Cells(26).Value = cl(0)
                                    ms = BetonStal("КС20.9", grdSeriya)
                                    grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                    grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                                End If
                        End Select
                    ' СМ-1 always counts one КС10.6 and one КС10.9а, whatever x is.
                    Case "СМ-1"
                        ' СМ-1 and СМ-6 are the only named cases that use the 1000 rings. Neither
                        ' reads x, so their ring set does not change with column 11 of grdData.
                        grdVyborka.Rows(e.RowIndex).Cells(16).Value = 1
                        ms = BetonStal("КС10.6", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(6).Value = grdVyborka.Rows(e.RowIndex).Cells(16).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(7).Value = grdVyborka.Rows(e.RowIndex).Cells(16).Value * ms(1)
                        grdVyborka.Rows(e.RowIndex).Cells(18).Value = 1
                        ' КС10.9а goes to column 18 and pair 10/11. Column 17, the plain КС10.9,
                        ' stays blank for СМ-1.
                        ms = BetonStal("КС10.9а", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(10).Value = grdVyborka.Rows(e.RowIndex).Cells(18).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(11).Value = grdVyborka.Rows(e.RowIndex).Cells(18).Value * ms(1)
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' The seismic rating is read from column 8 of the grdData row with the
                        ' same index. Each rating sets fixed colMS values, colMS1 = msS × 4 and
                        ' colMSGorl = msS × 7.76. Any other text leaves the colMS columns and cell
                        ' 45 at 0, with the flag already removed.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            ' At 7 баллов СМ-1 sets colMS2, colMS5 and colMS6 to 4 each. Example:
                            ' msS = 0 gives colMS1 0, colMSGorl 0 and cell 45 = 20.56.
                            Case "7 баллов"
                                grdItog(colMS2.Index, e.RowIndex).Value = 4
                                grdItog(colMS6.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                ' colMS1 scales with the hand-entered counts in 38–41, so msS = 3
                                ' gives 12.
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                ' Example: msS = 3 gives colMSGorl 3 × 7.76 = 23.28, and this
                                ' value feeds cell 45.
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                ' colMSSumm is a literal fixed for each СМ and rating, not a sum
                                ' of the colMS cells above. Changing one of those literals does
                                ' not move colMSSumm.
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 20.56
                                ' Cell 45 is colMSSumm plus colMSGorl; colMS1 is not part of it.
                                ' Example: msS = 2 at 9 баллов gives colMSGorl 15.52 and cell 45 =
                                ' 34.88 + 15.52 = 50.4.
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            ' 8 баллов raises colMS2 and colMS6 from 4 to 6, keeps colMS5 at 4,
                            ' and sets colMSSumm to 27.72. Example: msS = 1 gives cell 45 = 27.72
                            ' + 7.76 = 35.48.
                            Case "8 баллов"
                                grdItog(colMS2.Index, e.RowIndex).Value = 6
                                grdItog(colMS6.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 27.72
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            ' 9 баллов raises colMS2 and colMS6 to 8. With msS = 0, cell 45 is
                            ' 34.88.
                            Case "9 баллов"
                                grdItog(colMS2.Index, e.RowIndex).Value = 8
                                grdItog(colMS6.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 34.88
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select

                    ' СМ-2 always counts one КС15.6. Its .9 ring is КС15.9 for x 0–1, КС15.9а for
                    ' 2–3 and КС15.9б for 4–6.
                    Case "СМ-2"
                        ' The .6 ring of СМ-2 does not follow x. It stays a plain КС15.6 even for
                        ' x 4–6, where СМ-3 uses КС15.6б instead.
                        grdVyborka.Rows(e.RowIndex).Cells(19).Value = 1
                        ms = BetonStal("КС15.6", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                        ' An x outside 0–6 matches no case here, so the row keeps only the КС15.6
                        ' written above and has no .9 ring.
                        Select Case x
                            ' x 0 or 1 adds a plain КС15.9 in column 21 and pair 16/17.
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                            ' x 2 or 3 uses КС15.9а in column 22 and pair 18/19. This ring is not
                            ' flagged, unlike the .6 substitutes in СМ-3 and СМ-8.
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(22).Value = 1
                                ms = BetonStal("КС15.9а", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(18).Value = grdVyborka.Rows(e.RowIndex).Cells(22).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(19).Value = grdVyborka.Rows(e.RowIndex).Cells(22).Value * ms(1)
                            ' x 4–6 uses КС15.9б in column 23 and pair 20/21.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(23).Value = 1
                                ms = BetonStal("КС15.9б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(20).Value = grdVyborka.Rows(e.RowIndex).Cells(23).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(21).Value = grdVyborka.Rows(e.RowIndex).Cells(23).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-2, СМ-3 and СМ-7 share this rating table. colMS3 and colMS7 take 4, 6
                        ' or 8, colMS5 stays 4, and colMSSumm is 20.8, 28.08 or 35.36.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            ' Example: 7 баллов with msS = 2 gives colMS1 8, colMSGorl 15.52 and
                            ' cell 45 = 20.8 + 15.52 = 36.32.
                            Case "7 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 4
                                grdItog(colMS7.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 20.8
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            ' Example: 8 баллов with msS = 0 gives cell 45 = 28.08, since
                            ' colMSGorl is 0.
                            Case "8 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 6
                                grdItog(colMS7.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 28.08
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            ' Example: 9 баллов with msS = 1 gives cell 45 = 35.36 + 7.76 = 43.12.
                            Case "9 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 8
                                grdItog(colMS7.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 35.36
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' No ring is counted outside the x select, so for x outside 0–6 СМ-3 adds no
                    ' pieces.
                    Case "СМ-3"
                        ' Among the named cases, only СМ-3 counts КС15.6б together with КС15.9б,
                        ' both for x 4–6.
                        Select Case x
                            ' x 0 or 1 gives one plain КС15.6 and one plain КС15.9, the same set
                            ' that СМ-2 gives at that x.
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 1
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                            ' The series has no КС15-6а, so for x 2–3 a plain КС15.6 is counted
                            ' and its cell gets ErrColor and a tooltip. The flag stays until the
                            ' next rebuild clears columns 16–27.
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 1
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(19).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(19).ToolTipText = "КС15-6а нет в серии"
                                grdVyborka.Rows(e.RowIndex).Cells(22).Value = 1
                                ms = BetonStal("КС15.9а", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(18).Value = grdVyborka.Rows(e.RowIndex).Cells(22).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(19).Value = grdVyborka.Rows(e.RowIndex).Cells(22).Value * ms(1)
                            ' x 4–6 counts КС15.6б in column 20 with pair 14/15 and КС15.9б in
                            ' column 23 with pair 20/21, leaving columns 19 and 21 blank.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(20).Value = 1
                                ms = BetonStal("КС15.6б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(14).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(15).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(23).Value = 1
                                ms = BetonStal("КС15.9б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(20).Value = grdVyborka.Rows(e.RowIndex).Cells(23).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(21).Value = grdVyborka.Rows(e.RowIndex).Cells(23).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' The rating values match СМ-2, so СМ-3 and СМ-2 give the same cell 45 for
                        ' equal msS and rating.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            Case "7 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 4
                                grdItog(colMS7.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 20.8
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 6
                                grdItog(colMS7.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 28.08
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 8
                                grdItog(colMS7.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 35.36
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' СМ-4 and СМ-5 use the 2000 rings and fill colMS4 and colMS8 instead of
                    ' colMS3 and colMS7.
                    Case "СМ-4"
                        ' СМ-4 counts one .6 ring and one .9 ring of 2000. Nothing is written
                        ' before the x select, so an x outside 0–6 leaves the row with no ring.
                        Select Case x
                            ' x 0 or 1 gives a plain КС20.6 in column 24 with pair 22/23 and a
                            ' plain КС20.9 in column 26 with pair 26/27.
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 1
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                            ' For x 2–3 neither КС20-6а nor КС20-9а exists in the series, so both
                            ' plain rings are counted and both cells are flagged.
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 1
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(24).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(24).ToolTipText = "КС20-6а нет в серии"
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(26).ToolTipText = "КС20-9а нет в серии"
                            ' x 4–6 switches both rings to б: КС20.6б in column 25 with pair
                            ' 24/25, and КС20.9б in column 27 with pair 28/29.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(25).Value = 1
                                ms = BetonStal("КС20.6б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(24).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(25).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(27).Value = 1
                                ms = BetonStal("КС20.9б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(28).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(29).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-4, СМ-5 and СМ-11 share this table. colMS4 and colMS8 take 4, 6 or 8,
                        ' colMS5 stays 4, and colMSSumm is 21.12, 28.56 or 36.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            ' Example: 7 баллов with msS = 1 gives cell 45 = 21.12 + 7.76 = 28.88.
                            Case "7 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 4
                                grdItog(colMS8.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 21.12
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 6
                                grdItog(colMS8.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 28.56
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            ' Example: 9 баллов with msS = 2 gives colMS1 8 and cell 45 = 36 +
                            ' 15.52 = 51.52.
                            Case "9 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 8
                                grdItog(colMS8.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 36
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' СМ-5 always counts one КС20.6. For x 2–3 a plain КС20.9 stands in for the
                    ' missing КС20-9а and is flagged.
                    Case "СМ-5"
                        ' This ring is written outside the x select. An x outside 0–6 therefore
                        ' still leaves one КС20.6, whereas СМ-4 then counts nothing.
                        grdVyborka.Rows(e.RowIndex).Cells(24).Value = 1
                        ms = BetonStal("КС20.6", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                        Select Case x
                            ' x 0 or 1 adds a plain КС20.9 in column 26 and pair 26/27.
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(26).ToolTipText = "КС20-9а нет в серии"
                            ' x 4–6 adds КС20.9б in column 27 and pair 28/29. The .6 ring stays
                            ' plain, unlike СМ-4 at the same x.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(27).Value = 1
                                ms = BetonStal("КС20.9б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(28).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(29).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-5 uses the same rating values as СМ-4. Example: 8 баллов with msS = 0
                        ' gives cell 45 = 28.56.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            Case "7 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 4
                                grdItog(colMS8.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 21.12
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 6
                                grdItog(colMS8.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 28.56
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 8
                                grdItog(colMS8.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 36
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' СМ-6 counts one КС10.9 and one КС10.9а regardless of x and uses the same
                    ' colMS values as СМ-1.
                    Case "СМ-6"
                        ' Both counts are written before either lookup. Each product reads its own
                        ' count cell, so pair 8/9 gets one КС10.9 and pair 10/11 gets one КС10.9а
                        ' whatever the order.
                        grdVyborka.Rows(e.RowIndex).Cells(17).Value = 1
                        grdVyborka.Rows(e.RowIndex).Cells(18).Value = 1
                        ms = BetonStal("КС10.9", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(8).Value = grdVyborka.Rows(e.RowIndex).Cells(17).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(9).Value = grdVyborka.Rows(e.RowIndex).Cells(17).Value * ms(1)
                        ms = BetonStal("КС10.9а", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(10).Value = grdVyborka.Rows(e.RowIndex).Cells(18).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(11).Value = grdVyborka.Rows(e.RowIndex).Cells(18).Value * ms(1)
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' These values equal СМ-1's table: colMS2 and colMS6 take 4, 6 or 8, and
                        ' colMSSumm is 20.56, 27.72 or 34.88. Example: 7 баллов with msS = 1 gives
                        ' cell 45 = 28.32.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            Case "7 баллов"
                                grdItog(colMS2.Index, e.RowIndex).Value = 4
                                grdItog(colMS6.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 20.56
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS2.Index, e.RowIndex).Value = 6
                                grdItog(colMS6.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 27.72
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS2.Index, e.RowIndex).Value = 8
                                grdItog(colMS6.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 34.88
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' Cell 21 is set to 1 first. For x 0–1 it is overwritten with 2 and the КС15.9
                    ' concrete and steel are rewritten, so the row holds 2 КС15.9, not 3. For x
                    ' 2–3 or 4–6 the single КС15.9 stays and one а or б ring is added.
                    Case "СМ-7"
                        ' The single КС15.9 is counted before x is read, so for an x outside 0–6
                        ' СМ-7 keeps that one ring.
                        grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                        ms = BetonStal("КС15.9", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                        Select Case x
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 2
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                            ' x 2 or 3 keeps one КС15.9 and adds one КС15.9а in column 22 with
                            ' pair 18/19.
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(22).Value = 1
                                ms = BetonStal("КС15.9а", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(18).Value = grdVyborka.Rows(e.RowIndex).Cells(22).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(19).Value = grdVyborka.Rows(e.RowIndex).Cells(22).Value * ms(1)
                            ' x 4–6 keeps one КС15.9 and adds one КС15.9б in column 23 with pair
                            ' 20/21.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(23).Value = 1
                                ms = BetonStal("КС15.9б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(20).Value = grdVyborka.Rows(e.RowIndex).Cells(23).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(21).Value = grdVyborka.Rows(e.RowIndex).Cells(23).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-7 reuses СМ-2's table. Example: 8 баллов with msS = 2 gives cell 45 =
                        ' 28.08 + 15.52 = 43.6.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            Case "7 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 4
                                grdItog(colMS7.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 20.8
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 6
                                grdItog(colMS7.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 28.08
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 8
                                grdItog(colMS7.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 35.36
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' Nothing is counted before the x select. For x 4–6 the three plain КС15.6 of
                    ' the other variants become two КС15.6б and one КС15.6.
                    Case "СМ-8"
                        ' СМ-8 has no .9 ring in any branch, and an x outside 0–6 leaves the row
                        ' with no ring at all.
                        Select Case x
                            Case 0 To 1
                                ' Three КС15.6 store three times the per-piece concrete in
                                ' grdBetonStal 12 and three times the steel in 13.
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 3
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                            ' x 2 or 3 counts the same three plain КС15.6 as x 0–1, then flags
                            ' column 19.
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 3
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(19).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(19).ToolTipText = "КС15-6а нет в серии"
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(20).Value = 2
                                ms = BetonStal("КС15.6б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(14).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(15).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 1
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' For СМ-8 and СМ-9, colMS3 grows 8, 12, 16 with the rating while colMS7
                        ' follows 4, 6, 8.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            ' Example: 7 баллов with msS = 0 gives cell 45 = 28.84.
                            Case "7 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 8
                                grdItog(colMS7.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 28.84
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            ' Example: 8 баллов with msS = 1 gives cell 45 = 40.14 + 7.76 = 47.9.
                            Case "8 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 12
                                grdItog(colMS7.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 40.14
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            ' Example: 9 баллов with msS = 2 gives cell 45 = 51.44 + 15.52 =
                            ' 66.96.
                            Case "9 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 16
                                grdItog(colMS7.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 51.44
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' СМ-9 counts two КС15.6 (or two КС15.6б for x 4–6) plus one КС15.9. For x 2–3
                    ' the plain КС15.6 is flagged.
                    Case "СМ-9"
                        ' СМ-9 writes nothing before the x select, so an x outside 0–6 leaves the
                        ' row with no ring.
                        Select Case x
                            Case 0 To 1
                                ' Two КС15.6 put twice the per-piece pair in 12/13, and one КС15.9
                                ' fills 16/17.
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 2
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 2
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(19).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(19).ToolTipText = "КС15-6а нет в серии"
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                            ' For x 4–6 the .9 ring stays a plain КС15.9, while both .6 rings move
                            ' to КС15.6б in column 20 with pair 14/15.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(20).Value = 2
                                ms = BetonStal("КС15.6б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(14).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(15).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-9 uses the same values as СМ-8, so the two give the same cell 45 for
                        ' equal msS and rating.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            Case "7 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 8
                                grdItog(colMS7.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 28.84
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 12
                                grdItog(colMS7.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 40.14
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 16
                                grdItog(colMS7.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 51.44
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' СМ-10 counts three КС15.6 plus one КС15.9. For x 4–6 two of the three become
                    ' КС15.6б.
                    Case "СМ-10"
                        ' СМ-10 writes nothing before the x select, so an x outside 0–6 leaves the
                        ' row with no ring.
                        Select Case x
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 3
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 3
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(19).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(19).ToolTipText = "КС15-6а нет в серии"
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                            Case 4 To 6
                                ' The counts 1 plain and 2 б keep the .6 rings at three, the same
                                ' total as for x 0–3.
                                grdVyborka.Rows(e.RowIndex).Cells(19).Value = 1
                                ms = BetonStal("КС15.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(20).Value = 2
                                ms = BetonStal("КС15.6б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(14).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(15).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(21).Value = 1
                                ms = BetonStal("КС15.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-10 has a table of its own. colMS3 takes 12, 18 or 24, colMS7 takes 4,
                        ' 6 or 8, colMS5 stays 4, and colMSSumm is 36.88, 52.2 or 67.52.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            ' Example: 7 баллов with msS = 1 gives cell 45 = 36.88 + 7.76 = 44.64.
                            Case "7 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 12
                                grdItog(colMS7.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 36.88
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 18
                                grdItog(colMS7.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 52.2
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            ' Example: 9 баллов with msS = 0 gives cell 45 = 67.52.
                            Case "9 баллов"
                                grdItog(colMS3.Index, e.RowIndex).Value = 24
                                grdItog(colMS7.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 67.52
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' Column 26 is set to 1 first and then rewritten by the x select. It becomes 2
                    ' for x 0–3, or stays 1 with one КС20.9б added for x 4–6. For x outside 0–6
                    ' the single КС20.9 remains.
                    Case "СМ-11"
                        grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                        ms = BetonStal("КС20.9", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                        Select Case x
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 2
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 2
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(26).ToolTipText = "КС20-9а нет в серии"
                            ' For x 4–6 the count is written back as 1 and its pair is recomputed,
                            ' though the cell already held 1 from above. The б ring then goes to
                            ' column 27 with pair 28/29.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(27).Value = 1
                                ms = BetonStal("КС20.9б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(28).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(29).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-11 shares СМ-4's table. Example: 9 баллов with msS = 1 gives cell 45
                        ' = 36 + 7.76 = 43.76.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            Case "7 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 4
                                grdItog(colMS8.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 21.12
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 6
                                grdItog(colMS8.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 28.56
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 8
                                grdItog(colMS8.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 36
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' СМ-12 counts two .9 rings of 2000. They are КС20.9 for x 0–3, flagged for
                    ' 2–3, and КС20.9б for 4–6.
                    Case "СМ-12"
                        ' Nothing is written before the x select, so an x outside 0–6 leaves СМ-12
                        ' with no ring.
                        Select Case x
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 2
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 2
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(26).ToolTipText = "КС20-9а нет в серии"
                            ' x 4–6 puts both rings in column 27 as КС20.9б, with twice the
                            ' per-piece pair in 28/29, and leaves column 26 blank.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(27).Value = 2
                                ms = BetonStal("КС20.9б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(28).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(29).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-12 and СМ-13 share this table. colMS4 takes 8, 12 or 16, colMS8 takes
                        ' 4, 6 or 8, colMS5 stays 4, and colMSSumm is 29.32, 40.86 or 52.4.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            ' Example: 7 баллов with msS = 2 gives cell 45 = 29.32 + 15.52 =
                            ' 44.84.
                            Case "7 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 8
                                grdItog(colMS8.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 29.32
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 12
                                grdItog(colMS8.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 40.86
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 16
                                grdItog(colMS8.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 52.4
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' СМ-13 counts two .6 rings and one .9 ring of 2000. For x 4–6 the two .6
                    ' rings become КС20.6б while the .9 ring stays plain.
                    Case "СМ-13"
                        ' Nothing is written before the x select, so an x outside 0–6 leaves СМ-13
                        ' with no ring.
                        Select Case x
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 2
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                            ' x 2 or 3 counts the same plain rings as x 0–1 and flags both columns
                            ' 24 and 26.
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 2
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(24).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(24).ToolTipText = "КС20-6а нет в серии"
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(26).ToolTipText = "КС20-9а нет в серии"
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(25).Value = 2
                                ms = BetonStal("КС20.6б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(24).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(25).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' These are the same values as СМ-12. Example: 8 баллов with msS = 1 gives
                        ' cell 45 = 40.86 + 7.76 = 48.62.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            Case "7 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 8
                                grdItog(colMS8.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 29.32
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 12
                                grdItog(colMS8.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 40.86
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 16
                                grdItog(colMS8.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 52.4
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                    ' СМ-14 counts four КС20.6 and no .9 ring. For x 4–6 two of them become
                    ' КС20.6б.
                    Case "СМ-14"
                        ' Nothing is written before the x select, so an x outside 0–6 leaves СМ-14
                        ' with no ring.
                        Select Case x
                            Case 0 To 1
                                ' Four КС20.6 store four times the per-piece pair in 22/23.
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 4
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 4
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(24).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(24).ToolTipText = "КС20-6а нет в серии"
                            ' x 4–6 splits the four rings into 2 plain in column 24 and 2 б in
                            ' column 25, each count with its own pair.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 2
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(25).Value = 2
                                ms = BetonStal("КС20.6б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(24).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(25).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""
                        ' СМ-14 and СМ-15 share this table. colMS4 takes 12, 18 or 24, colMS8
                        ' takes 4, 6 or 8, colMS5 stays 4, and colMSSumm is 37.52, 53.16 or 68.8.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            ' Example: 7 баллов with msS = 0 gives cell 45 = 37.52.
                            Case "7 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 12
                                grdItog(colMS8.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 37.52
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 18
                                grdItog(colMS8.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 53.16
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 24
                                grdItog(colMS8.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 68.8
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select

                    ' СМ-15 counts three КС20.6 and one КС20.9. For x 4–6 this becomes two КС20.6,
                    ' one КС20.6б and one КС20.9б.
                    Case "СМ-15"

                        ' Nothing is written before the x select, so an x outside 0–6 leaves СМ-15
                        ' with no ring.
                        Select Case x
                            Case 0 To 1
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 3
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                            ' x 2 or 3 counts the same rings as x 0–1 and flags columns 24 and 26.
                            Case 2 To 3
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 3
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(24).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(24).ToolTipText = "КС20-6а нет в серии"
                                grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                                ms = BetonStal("КС20.9", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(26).Style.BackColor = ErrColor
                                grdVyborka.Rows(e.RowIndex).Cells(26).ToolTipText = "КС20-9а нет в серии"
                            ' x 4–6 writes four rings across columns 24, 25 and 27 and leaves
                            ' column 26 blank.
                            Case 4 To 6
                                grdVyborka.Rows(e.RowIndex).Cells(24).Value = 2
                                ms = BetonStal("КС20.6", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(25).Value = 1
                                ms = BetonStal("КС20.6б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(24).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(25).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * ms(1)
                                grdVyborka.Rows(e.RowIndex).Cells(27).Value = 1
                                ms = BetonStal("КС20.9б", grdSeriya)
                                grdBetonStal.Rows(e.RowIndex).Cells(28).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(0)
                                grdBetonStal.Rows(e.RowIndex).Cells(29).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * ms(1)
                        End Select
                        grdVyborka.Rows(e.RowIndex).Cells(45).Style.BackColor = Color.White
                        grdVyborka.Rows(e.RowIndex).Cells(45).ToolTipText = ""

                        ' These are the same values as СМ-14. Example: 9 баллов with msS = 1 gives
                        ' cell 45 = 68.8 + 7.76 = 76.56.
                        Select Case grdData.Rows(e.RowIndex).Cells(8).Value
                            Case "7 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 12
                                grdItog(colMS8.Index, e.RowIndex).Value = 4
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 37.52
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "8 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 18
                                grdItog(colMS8.Index, e.RowIndex).Value = 6
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 53.16
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                            Case "9 баллов"
                                grdItog(colMS4.Index, e.RowIndex).Value = 24
                                grdItog(colMS8.Index, e.RowIndex).Value = 8
                                grdItog(colMS5.Index, e.RowIndex).Value = 4
                                grdItog(colMS1.Index, e.RowIndex).Value = msS * 4
                                grdItog(colMSGorl.Index, e.RowIndex).Value = msS * 7.76
                                grdItog(colMSSumm.Index, e.RowIndex).Value = 68.8
                                grdVyborka.Rows(e.RowIndex).Cells(45).Value = grdItog(colMSSumm.Index, e.RowIndex).Value + grdItog(colMSGorl.Index, e.RowIndex).Value
                        End Select
                End Select
            End If
            ' Columns 4, 5 and 43 rebuild the hatch plate. Counts 28–37 are blanked and their
            ' concrete and steel in grdBetonStal 30–49 are zeroed, so only the plate that matches
            ' the new key remains.
            If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Or e.ColumnIndex = 43 Then 'изменилось кол-во слой гидрофобного слоя
                ' Blank text clears all ten plate counts, whichever one the previous key had set.
                For i = 28 To 37
                    grdVyborka.Rows(e.RowIndex).Cells(i).Value = ""
                Next

                ' Pairs 30/31 through 48/49 belong to the ten plates in columns 28–37, two
                ' grdBetonStal columns per plate.
                For i = 30 To 49
                    grdBetonStal.Rows(e.RowIndex).Cells(i).Value = 0
                Next
                ' The diameter divided by 100 is a Double that becomes text when stored in tp, so
                ' 1500 gives "15". A diameter such as 1250 gives "12.5", and that key matches no
                ' case below.
                Dim tp As String = ""
                ' tp is built as a text key in three parts. First comes diameter / 100 as text
                ' ("10", "15" or "20"). Then comes "0" when column 9 of grdData is True and "1"
                ' otherwise. Last comes "1" for hatch type "Л" and "0" for any other type.
                ' Example: diameter 1500, column 9 False and hatch "Л" give "1511", which counts
                ' one 1ПП15-1.
                tp = grdVyborka.Rows(e.RowIndex).Cells(5).Value / 100
                ' Column 9 is taken from the grdData row that holds the current cell.
                If grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = True Then
                    ' tp is a String, so += appends text: "15" becomes "150" here.
                    tp += "0"
                Else
                    tp += "1"
                End If
                If grdVyborka.Rows(e.RowIndex).Cells(43).Value = "Л" Then
                    tp += "1"
                Else
                    tp += "0"
                End If
                ' A key with no case leaves every hatch plate count blank and its concrete and
                ' steel at 0. This happens for "1000" or "1001" (diameter 1000 with column 9 True)
                ' and for any key built from diameter 2500.
                Select Case tp
                    ' A key reads as diameter, then the column 9 digit, then the hatch digit. For
                    ' diameter 1000 only the middle digit 1 has cases: "1011" gives ПП10-1 and
                    ' "1010" gives ПП10-2.
                    Case "1011"
                        grdVyborka.Rows(e.RowIndex).Cells(28).Value = 1
                        ms = BetonStal("ПП10-1", grdSeriya)
                        ' Plate column c (28–37) keeps its concrete in grdBetonStal column 2 × (c
                        ' − 28) + 30 and its steel in the next column. For example, 1ПП15-1 in
                        ' column 30 goes to 34 and 35.
                        grdBetonStal.Rows(e.RowIndex).Cells(30).Value = grdVyborka.Rows(e.RowIndex).Cells(28).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(31).Value = grdVyborka.Rows(e.RowIndex).Cells(28).Value * ms(1)
                    ' "1010" is diameter 1000 with column 9 False and a hatch other than Л. It
                    ' fills column 29 and pair 32/33.
                    Case "1010"
                        grdVyborka.Rows(e.RowIndex).Cells(29).Value = 1
                        ms = BetonStal("ПП10-2", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(32).Value = grdVyborka.Rows(e.RowIndex).Cells(29).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(33).Value = grdVyborka.Rows(e.RowIndex).Cells(29).Value * ms(1)
                    ' For 1500 and 2000 the middle digit picks the prefix, 1ПП for 1 and 2ПП for
                    ' 0. The last digit picks the suffix, -1 for Л and -2 otherwise.
                    Case "1511"
                        grdVyborka.Rows(e.RowIndex).Cells(30).Value = 1
                        ms = BetonStal("1ПП15-1", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(34).Value = grdVyborka.Rows(e.RowIndex).Cells(30).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(35).Value = grdVyborka.Rows(e.RowIndex).Cells(30).Value * ms(1)
                    Case "1510"
                        grdVyborka.Rows(e.RowIndex).Cells(31).Value = 1
                        ms = BetonStal("1ПП15-2", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(36).Value = grdVyborka.Rows(e.RowIndex).Cells(31).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(37).Value = grdVyborka.Rows(e.RowIndex).Cells(31).Value * ms(1)
                    ' "1501" is diameter 1500 with column 9 True and hatch Л, giving 2ПП15-1 in
                    ' column 32 and pair 38/39.
                    Case "1501"
                        grdVyborka.Rows(e.RowIndex).Cells(32).Value = 1
                        ms = BetonStal("2ПП15-1", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(38).Value = grdVyborka.Rows(e.RowIndex).Cells(32).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(39).Value = grdVyborka.Rows(e.RowIndex).Cells(32).Value * ms(1)
                    ' The key "1500" means diameter 1500 with column 9 True and a hatch other than
                    ' Л. It is not the diameter itself.
                    Case "1500"
                        grdVyborka.Rows(e.RowIndex).Cells(33).Value = 1
                        ms = BetonStal("2ПП15-2", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(40).Value = grdVyborka.Rows(e.RowIndex).Cells(33).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(41).Value = grdVyborka.Rows(e.RowIndex).Cells(33).Value * ms(1)

                    ' "2011" is diameter 2000 with column 9 False and hatch Л, giving 1ПП20-1 in
                    ' column 34 and pair 42/43.
                    Case "2011"
                        grdVyborka.Rows(e.RowIndex).Cells(34).Value = 1
                        ms = BetonStal("1ПП20-1", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(42).Value = grdVyborka.Rows(e.RowIndex).Cells(34).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(43).Value = grdVyborka.Rows(e.RowIndex).Cells(34).Value * ms(1)
                    ' "2010" is diameter 2000 with column 9 False and a hatch other than Л, giving
                    ' 1ПП20-2 in column 35 and pair 44/45.
                    Case "2010"
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 1
                        ms = BetonStal("1ПП20-2", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(44).Value = grdVyborka.Rows(e.RowIndex).Cells(35).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(45).Value = grdVyborka.Rows(e.RowIndex).Cells(35).Value * ms(1)
                    Case "2001"
                        grdVyborka.Rows(e.RowIndex).Cells(36).Value = 1
                        ms = BetonStal("2ПП20-1", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(46).Value = grdVyborka.Rows(e.RowIndex).Cells(36).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(47).Value = grdVyborka.Rows(e.RowIndex).Cells(36).Value * ms(1)
                    ' Likewise "2000" means diameter 2000 with column 9 True and a hatch other
                    ' than Л. It gives 2ПП20-2 in column 37 and pair 48/49.
                    Case "2000"
                        grdVyborka.Rows(e.RowIndex).Cells(37).Value = 1
                        ms = BetonStal("2ПП20-2", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(48).Value = grdVyborka.Rows(e.RowIndex).Cells(37).Value * ms(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(49).Value = grdVyborka.Rows(e.RowIndex).Cells(37).Value * ms(1)
                End Select
            End If

            ' Columns 38–41 hold piece counts entered by hand. Each edit rewrites only its own
            ' concrete and steel pair in 50–57 as count × per-piece value. The same counts feed
            ' msS.
            If e.ColumnIndex = 38 Then 'люк каскадный
                ' Example: a count of 2 in column 38 stores twice the К06 per-piece concrete in
                ' column 50 and twice its steel in 51. No other block zeroes columns 50–57, so
                ' these pairs stay through diameter, СМ or hatch edits.
                ms = BetonStal("К06", grdSeriya)
                grdBetonStal.Rows(e.RowIndex).Cells(50).Value = grdVyborka.Rows(e.RowIndex).Cells(38).Value * ms(0)
                grdBetonStal.Rows(e.RowIndex).Cells(51).Value = grdVyborka.Rows(e.RowIndex).Cells(38).Value * ms(1)
            End If
            If e.ColumnIndex = 39 Then 'люк проходной для покрытия
                ' ПД6 counts in column 39 fill pair 52/53 the same way.
                ms = BetonStal("ПД6", grdSeriya)
                grdBetonStal.Rows(e.RowIndex).Cells(52).Value = grdVyborka.Rows(e.RowIndex).Cells(39).Value * ms(0)
                grdBetonStal.Rows(e.RowIndex).Cells(53).Value = grdVyborka.Rows(e.RowIndex).Cells(39).Value * ms(1)
            End If
            If e.ColumnIndex = 40 Then 'Кольцо опорное
                ' КС7.3 counts in column 40 fill pair 54/55.
                ms = BetonStal("КС7.3", grdSeriya)
                grdBetonStal.Rows(e.RowIndex).Cells(54).Value = grdVyborka.Rows(e.RowIndex).Cells(40).Value * ms(0)
                grdBetonStal.Rows(e.RowIndex).Cells(55).Value = grdVyborka.Rows(e.RowIndex).Cells(40).Value * ms(1)
            End If
            If e.ColumnIndex = 41 Then 'Кольцо опорное
                ' КС7.9 counts in column 41 fill pair 56/57, the last pair before the totals in 58
                ' and 59.
                ms = BetonStal("КС7.9", grdSeriya)
                grdBetonStal.Rows(e.RowIndex).Cells(56).Value = grdVyborka.Rows(e.RowIndex).Cells(41).Value * ms(0)
                grdBetonStal.Rows(e.RowIndex).Cells(57).Value = grdVyborka.Rows(e.RowIndex).Cells(41).Value * ms(1)
            End If
            ' The hatch type sets its designation and mass in grdItog, and any other text keeps
            ' the earlier values. The same column also picks the hatch plate through the last
            ' character of tp.
            If e.ColumnIndex = 43 Then 'люк
                ' The three types set colVesL to 60, 120 or 140, and colTipL gets the same text
                ' that was matched. Only "Л" changes the plate key, so "Т" and "ТМ" pick the same
                ' hatch plate.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(43).Value
                    Case "Л"
                        grdItog(colTipL.Index, e.RowIndex).Value = "Л"
                        grdItog(colOboznachL.Index, e.RowIndex).Value = "Люк Л(А15)-К"
                        grdItog(colVesL.Index, e.RowIndex).Value = 60
                    Case "Т"
                        grdItog(colTipL.Index, e.RowIndex).Value = "Т"
                        grdItog(colOboznachL.Index, e.RowIndex).Value = "Люк Т(С250)-К"
                        grdItog(colVesL.Index, e.RowIndex).Value = 120
                    Case "ТМ"
                        grdItog(colTipL.Index, e.RowIndex).Value = "ТМ"
                        grdItog(colOboznachL.Index, e.RowIndex).Value = "Люк ТМ(Д400)-К"
                        grdItog(colVesL.Index, e.RowIndex).Value = 140
                End Select
            End If
            ' Bracket type and mass are picked by the exact value of cell 7. A value that is not
            ' listed, such as 1300, keeps the earlier type and mass.
            If e.ColumnIndex = 7 Then ' cкоба
                ' Masses rise by about 3.2 per 300 mm: 13.84, 17.08, 20.3, 23.52, 26.74 and 30 for
                ' 1200 to 2700. Each case writes the same value to cell 44 and colMassaS. Column 7
                ' also drives the extra concrete and both waterproofing blocks, but not the
                ' bracket count.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(7).Value
                    Case 1200
                        grdVyborka.Rows(e.RowIndex).Cells(44).Value = 13.84
                        grdItog(colMassaS.Index, e.RowIndex).Value = 13.84
                        grdItog(colTipS.Index, e.RowIndex).Value = "C-1"
                    Case 1500
                        grdVyborka.Rows(e.RowIndex).Cells(44).Value = 17.08
                        grdItog(colMassaS.Index, e.RowIndex).Value = 17.08
                        grdItog(colTipS.Index, e.RowIndex).Value = "C-2"
                    Case 1800
                        grdVyborka.Rows(e.RowIndex).Cells(44).Value = 20.3
                        grdItog(colMassaS.Index, e.RowIndex).Value = 20.3
                        grdItog(colTipS.Index, e.RowIndex).Value = "C-3"
                    ' 2400 is listed before 2100. Each case is an exact value, so the order does
                    ' not change which one matches: 2400 gives C-5 and 2100 gives C-6.
                    Case 2400
                        grdVyborka.Rows(e.RowIndex).Cells(44).Value = 26.74
                        grdItog(colMassaS.Index, e.RowIndex).Value = 26.74
                        grdItog(colTipS.Index, e.RowIndex).Value = "C-5"
                    Case 2100
                        grdVyborka.Rows(e.RowIndex).Cells(44).Value = 23.52
                        grdItog(colMassaS.Index, e.RowIndex).Value = 23.52
                        grdItog(colTipS.Index, e.RowIndex).Value = "C-6"
                    Case 2700
                        grdVyborka.Rows(e.RowIndex).Cells(44).Value = 30
                        grdItog(colMassaS.Index, e.RowIndex).Value = 30
                        grdItog(colTipS.Index, e.RowIndex).Value = "C-7"
                End Select
            End If
            ' ms still holds the last BetonStal result of this call, so it is zeroed before being
            ' reused as the running totals.
            ms(0) = 0
            ms(1) = 0
            ' The step of 2 walks the concrete and steel pairs. ColumnCount − 3 stops before the
            ' last two columns, which hold the totals in 58 and 59, so the totals never add
            ' themselves. For example, 60 columns give i = 0, 2, …, 56, covering pairs 0/1 through
            ' 56/57.
            For i = 0 To grdBetonStal.ColumnCount - 3 Step 2
                ' Each cell read here must hold a number. The blocks above only ever put 0 or a
                ' count × BetonStal product into columns 0–57.
                ms(0) += grdBetonStal.Rows(e.RowIndex).Cells(i).Value
                ms(1) += grdBetonStal.Rows(e.RowIndex).Cells(i + 1).Value
            Next
            ' Columns 58 and 59 hold the row totals, also shown as colRBeton and colRStal in
            ' grdItog. They are recomputed on every call, whichever column changed.
            grdBetonStal.Rows(e.RowIndex).Cells(58).Value = ms(0)
            grdBetonStal.Rows(e.RowIndex).Cells(59).Value = ms(1)
            ' grdItog receives the same Decimal sums, so colRBeton and colRStal equal grdBetonStal
            ' 58 and 59 after any edit that reaches this line.
            grdItog(colRBeton.Index, e.RowIndex).Value = ms(0) 'Бетон расход
            grdItog(colRStal.Index, e.RowIndex).Value = ms(1) 'Сталь расход
            ' This is the base layer under the well: a disc of diameter cell 5 + 700 mm, 0.1 m
            ' thick. Example: diameter 1000 gives (1700 / 2000)² × π × 0.1 = 0.227. Lining "I"
            ' books it as sand and any other lining as concrete. FormatNumber stores text with
            ' three decimals in the current culture's format.
            If e.ColumnIndex = 1 Or e.ColumnIndex = 5 Then 'Песок в колодце
                ' The lining is matched as exact text. "I" books the base as sand, and anything
                ' else, an empty cell included, books it as concrete. The other column is set to
                ' 0, so at most one of the two is nonzero.
                If grdVyborka.Rows(e.RowIndex).Cells(1).Value = "I" Then
                    ' Example: diameter 1500 gives (2200 / 2000)² × π × 0.1 = 1.21 × 0.314 =
                    ' 0.380.
                    grdItog(colPesokKol.Index, e.RowIndex).Value = FormatNumber((((grdVyborka.Rows(e.RowIndex).Cells(5).Value + 700) / 2000) ^ 2) * Math.PI * 0.1, 3)
                    grdItog(colBetonKol.Index, e.RowIndex).Value = 0
                Else
                    grdItog(colPesokKol.Index, e.RowIndex).Value = 0
                    grdItog(colBetonKol.Index, e.RowIndex).Value = FormatNumber((((grdVyborka.Rows(e.RowIndex).Cells(5).Value + 700) / 2000) ^ 2) * Math.PI * 0.1, 3)
                End If
            End If
            ' The seal is computed only for lining "III" with a numeric cell 2, read as
            ' millimetres. Example: cell 2 = 500 gives 0.6 × 1.1 × 1.05 − π × 0.25² × 0.6 = 0.693
            ' − 0.118 = 0.575, which is then multiplied by x, so x = 0 gives 0. It is refreshed
            ' only on edits of columns 1 and 6, although it also reads cell 2 and x.
            If e.ColumnIndex = 1 Or e.ColumnIndex = 6 Then 'замок
                ' A lining other than exactly "III", or a non-numeric cell 2, sets colZamok to 0.
                If grdVyborka.Rows(e.RowIndex).Cells(1).Value = "III" And IsNumeric(grdVyborka.Rows(e.RowIndex).Cells(2).Value) Then
                    ' diametr is not declared in this method, and the waterproofing blocks below
                    ' overwrite it with their own values.
                    diametr = grdVyborka.Rows(e.RowIndex).Cells(2).Value / 1000
                    ' The seal is a block 0.6 deep, diametr + 0.6 wide and diametr + 0.55 long,
                    ' less a cylinder of diameter diametr and length 0.6. Example: cell 2 = 1000
                    ' gives 0.6 × 1.6 × 1.55 − π × 0.25 × 0.6 = 1.488 − 0.471 = 1.017.
                    grdItog(colZamok.Index, e.RowIndex).Value = FormatNumber(0.6 * (0.3 + diametr + 0.3) * (0.4 + diametr + 0.15) - ((diametr / 2) ^ 2) * Math.PI * 0.6, 3)
                    ' The stored text is turned back into a number for the product, so colZamok
                    ' ends as a number without three-decimal formatting. Example: 0.575 with x = 2
                    ' gives 1.15.
                    grdItog(colZamok.Index, e.RowIndex).Value = grdItog(colZamok.Index, e.RowIndex).Value * x
                Else
                    grdItog(colZamok.Index, e.RowIndex).Value = 0
                End If
            End If
            ' Tray length uses zhss, which is grdData columns 6 + 10 + 160 mm held as an Integer,
            ' times a metre factor per diameter. Example: columns 6 and 10 summing to 840 give
            ' zhss 1000, so diameter 1500 yields 0.61 × 1000 / 1000 = 0.61. A diameter that is not
            ' listed keeps the earlier value.
            If e.ColumnIndex = 2 Or e.ColumnIndex = 5 Then 'Лоток кол-во метров
                ' zhss is an Integer, so a fractional sum is rounded when stored. Sums of whole
                ' millimetres are kept exactly.
                Dim zhss As Integer
                zhss = grdData.Rows(e.RowIndex).Cells(6).Value + grdData.Rows(e.RowIndex).Cells(10).Value + 160
                ' The factor grows by 0.19 for each 500 mm of diameter, from 0.42 at 1000 to 0.99
                ' at 2500. 2500 is handled here even though the slab and hatch-plate blocks have
                ' no case for it.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(5).Value
                    Case "1000"
                        ' Example: zhss 1000 at diameter 1000 gives 0.42 × 1000 / 1000 = 0.42.
                        grdItog(colLotokM.Index, e.RowIndex).Value = 0.42 * zhss / 1000
                    Case "1500"
                        grdItog(colLotokM.Index, e.RowIndex).Value = 0.61 * zhss / 1000
                    Case "2000"
                        grdItog(colLotokM.Index, e.RowIndex).Value = 0.8 * zhss / 1000
                    ' Example: zhss 2000 at diameter 2500 gives 0.99 × 2000 / 1000 = 1.98.
                    Case "2500"
                        grdItog(colLotokM.Index, e.RowIndex).Value = 0.99 * zhss / 1000
                End Select
            End If
            ' Extra concrete comes from grdData column 26, but only edits of the listed grdVyborka
            ' columns refresh it.
            If e.ColumnIndex = 10 Or e.ColumnIndex = 7 Or e.ColumnIndex = 9 Or e.ColumnIndex = 6 Or e.ColumnIndex = 38 Or e.ColumnIndex = 39 Or e.ColumnIndex = 40 Or e.ColumnIndex = 41 Then 'Добор бетон
                ' The grdData value is copied only when it is positive, so zero or negative gives
                ' 0.
                If grdData.Rows(e.RowIndex).Cells(26).Value <= 0 Then grdItog(colDoborBeton.Index, e.RowIndex).Value = 0 Else grdItog(colDoborBeton.Index, e.RowIndex).Value = grdData.Rows(e.RowIndex).Cells(26).Value
                ' colDoborBeton now holds either 0 or the positive grdData value, so this test
                ' splits exactly on whether extra concrete applies.
                If grdItog(colDoborBeton.Index, e.RowIndex).Value = 0 Then
                    grdItog(colDoborObem.Index, e.RowIndex).Value = 0
                Else
                    ' The volume is amount × 0.000183, so 1000 gives 0.183.
                    grdItog(colDoborObem.Index, e.RowIndex).Value = FormatNumber(grdItog(colDoborBeton.Index, e.RowIndex).Value * 0.000183, 3)
                End If
            End If
            ' Outer waterproofing applies to any lining but "I". It is the side of a cylinder of
            ' diameter cell 5 + 80 mm and height 150 + cell 7 + cell 6 mm, plus one end disc.
            ' Example: cell 5 = 1000 and cell 7 + cell 6 = 1850 give d = 1.08 and h = 2.0, so π ×
            ' (2.16 + 0.2916) = 7.702.
            If e.ColumnIndex = 1 Or e.ColumnIndex = 5 Or e.ColumnIndex = 7 Or e.ColumnIndex = 6 Then 'гидроизоляция наружная
                ' Lining "I" gets 0 here, to match the sand base chosen for it above.
                If grdVyborka.Rows(e.RowIndex).Cells(1).Value = "I" Then
                    grdItog(colGidrNar.Index, e.RowIndex).Value = 0
                Else
                    ' The diameter is in millimetres, and 80 is added before converting to metres,
                    ' so 1500 gives 1.58.
                    diametr = (grdVyborka.Rows(e.RowIndex).Cells(5).Value + 80) / 1000
                    ' The height adds 150 mm to cells 7 and 6. diametr × height is the side area
                    ' divided by π, and (diametr / 2)² is one end disc divided by π, so π is
                    ' applied once to their sum.
                    grdItog(colGidrNar.Index, e.RowIndex).Value = Math.PI * ((diametr * ((150 + grdVyborka.Rows(e.RowIndex).Cells(7).Value + grdVyborka.Rows(e.RowIndex).Cells(6).Value) / 1000)) + (((diametr / 2) * (diametr / 2))))
                    ' After this line the cell holds formatted text, not a Double.
                    grdItog(colGidrNar.Index, e.RowIndex).Value = FormatNumber(grdItog(colGidrNar.Index, e.RowIndex).Value, 3)
                End If
            End If
            ' Inner waterproofing applies to lining "III" only. It is the side of a cylinder of
            ' diameter cell 5 and height cell 7, plus one end disc. Example: 1000 and 2000 give π
            ' × (1 × 2 + 0.25) = 7.069.
            If e.ColumnIndex = 1 Or e.ColumnIndex = 5 Or e.ColumnIndex = 7 Or e.ColumnIndex = 6 Then 'гидроизоляция внутренняя
                ' A lining that is neither "I" nor "III" gets outer waterproofing and a concrete
                ' base, but no seal and no inner waterproofing.
                If grdVyborka.Rows(e.RowIndex).Cells(1).Value = "III" Then
                    ' No 80 mm is added here, unlike the outer layer, so 1500 gives 1.5.
                    diametr = grdVyborka.Rows(e.RowIndex).Cells(5).Value / 1000
                    ' The height is cell 7 alone, without cell 6 and without the 150 mm of the
                    ' outer layer. Example: 1500 and 2500 give π × (1.5 × 2.5 + 0.5625) = 13.548.
                    grdItog(colGidrVnutr.Index, e.RowIndex).Value = Math.PI * ((diametr * (grdVyborka.Rows(e.RowIndex).Cells(7).Value / 1000)) + (((diametr / 2) * (diametr / 2))))
                    grdItog(colGidrVnutr.Index, e.RowIndex).Value = FormatNumber(grdItog(colGidrVnutr.Index, e.RowIndex).Value, 3)
                Else
                    grdItog(colGidrVnutr.Index, e.RowIndex).Value = 0
                End If
            End If
        End If
    End Sub
End Class
