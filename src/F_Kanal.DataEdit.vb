' Recomputes one row of a channel form after a cell in grdData is edited. It coerces numeric
' entries and mirrors values into grdVyborka, GilzaGrid, grdBetonStal and grdItog at the same row
' index. It then derives the free height, the ring counts and the reinforcement quantities, and
' marks suspect inputs with ErrColor and tooltips. The grids are tied only by row index, so each
' edited grdData row must exist at that index in the other grids. Order matters: cells 6 and 18
' are settled before the height in cell 19, which drives the ring fill. The ring counts feed
' joints and the reinforcement tables, validation runs after that, and CommitCellValue ends the
' pass.
Partial Public Class F_Kanal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the end of an edit in grdData for row e.RowIndex. Each call runs the whole chain for
    ''' that row, not only the part for the edited column: mirrored values first, then heights, ring
    ''' counts, reinforcement and the input checks. Many derived cells therefore depend on values
    ''' left by earlier edits of the same row.
    ''' </summary>
    Private Sub grdData_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdData.CellEndEdit
        ' With this setting a failing statement is skipped and the next one runs. That covers
        ' arithmetic on a text or empty cell, or a row index past the end of one of the other
        ' grids. Later steps still execute with whatever earlier steps managed to write.
        On Error Resume Next
        Dim r As Integer
        Dim joints As Integer
        ' The column tests down to the diameter check use col from the current cell, while the
        ' checks near the end read e.ColumnIndex.
        Dim col As Integer = grdData.CurrentCell.ColumnIndex
        ' For these numeric columns a non-numeric entry is replaced by Val of it, which keeps only
        ' a leading number: "150мм" becomes 150 and "abc" becomes 0.
        If col = 1 Or col = 3 Or col = 4 Or col = 5 Or col = 6 Or col = 7 Or col = 9 Then
            If IsNumeric(grdData.CurrentCell.Value) = True Then
            Else
                grdData.CurrentCell.Value = Val(grdData.CurrentCell.Value)
            End If
        End If
        ' The first column names the row. It is copied to grdVyborka and to the row headers of the
        ' three other grids, whose rows line up with grdData by index only.
        If col = 0 Then
            grdVyborka.Rows(e.RowIndex).Cells(0).Value = grdData.CurrentCell.Value
            grdBetonStal.Rows(e.RowIndex).HeaderCell.Value = grdData.CurrentCell.Value
            grdItog.Rows(e.RowIndex).HeaderCell.Value = grdData.CurrentCell.Value
            GilzaGrid.Rows(e.RowIndex).HeaderCell.Value = grdData.CurrentCell.Value
        End If

        'Тип гильзы
        If col = 2 Then
            ' Column 2 is mirrored into GilzaGrid column 0, the same cell the step below copies
            ' down from the row above.
            GilzaGrid.Rows(e.RowIndex).Cells(0).Value = grdData.CurrentCell.Value
        End If

        'Заполнение таблицы сборки гильзы
        If col = 1 Or col = 3 Or col = 4 Or col = 5 Or col = 6 Or col = 8 Then

            If IsNumeric(grdData.Rows(e.RowIndex).Cells(6).Value) = True Then
            Else
                grdData.Rows(e.RowIndex).Cells(6).Value = 0
            End If
            ' Only columns 1, 3, 4 and 5 raise cell 6: a larger new value replaces it, so cell 6
            ' stays at least the largest of these entries. Example: cell 6 = 1000 and 1200 typed
            ' in column 3 gives cell 6 = 1200. Editing cell 6 itself or cell 8 leaves it untouched
            ' here.
            If col = 2 Or col = 6 Or col = 8 Then
            Else
                If grdData.CurrentCell.Value > grdData.Rows(e.RowIndex).Cells(6).Value Then
                    grdData.Rows(e.RowIndex).Cells(6).Value = grdData.CurrentCell.Value
                End If
            End If
            ' Cell 18 is cell 6 cut down to a multiple of 50 and raised by 100, with one
            ' exception. A quotient of exactly 3 (cell 6 from 150 to 199) gives 200 rather than
            ' 250. Example: cell 6 = 1230 gives 1230 \ 50 = 24, then (24 + 2) * 50 = 1300; cell 6
            ' = 0 gives 100.
            If grdData.Rows(e.RowIndex).Cells(6).Value \ 50 = 3 Then
                grdData.Rows(e.RowIndex).Cells(18).Value = 200
            Else
                grdData.Rows(e.RowIndex).Cells(18).Value = ((grdData.Rows(e.RowIndex).Cells(6).Value \ 50) + 2) * 50
            End If
            ' A checked cell 8 overrides the value just computed and sets cell 18 to 0. That
            ' empties grdVyborka column 5 below and skips the Beton_Lotok call further down.
            If grdData.Rows(e.RowIndex).Cells(8).Value = True Then
                grdData.Rows(e.RowIndex).Cells(18).Value = 0
            End If

            If grdData.Rows(e.RowIndex).Cells(18).Value <> 0 Then
                grdVyborka.Rows(e.RowIndex).Cells(5).Value = grdData.Rows(e.RowIndex).Cells(18).Value
            Else
                grdVyborka.Rows(e.RowIndex).Cells(5).Value = ""
            End If
            ' For columns 3, 4 and 5 the value goes to GilzaGrid column col - 2, that is columns
            ' 1, 2 and 3. First, an empty type in GilzaGrid column 0 is filled from the row above,
            ' so a run of rows inherits the first type given. The row index check keeps the first
            ' row from reading row -1.
            If col = 3 Or col = 4 Or col = 5 Then
                If grdData.CurrentCell.RowIndex > 0 Then
                    If GilzaGrid.Rows(e.RowIndex - 1).Cells(0).Value <> "" Then
                        If GilzaGrid.Rows(e.RowIndex).Cells(0).Value = "" Then
                            GilzaGrid.Rows(e.RowIndex).Cells(0).Value = GilzaGrid.Rows(e.RowIndex - 1).Cells(0).Value
                        End If
                    End If
                End If
                GilzaGrid.Rows(e.RowIndex).Cells(col - 2).Value = grdData.Rows(e.RowIndex).Cells(col).Value
            End If
        End If

        ' Columns 7 and 11 are plain copies into grdVyborka columns 3 and 2.
        If col = 7 Then
            grdVyborka.Rows(e.RowIndex).Cells(3).Value = grdData.CurrentCell.Value
        End If
        If col = 11 Then
            grdVyborka.Rows(e.RowIndex).Cells(2).Value = grdData.CurrentCell.Value
        End If
        If col = 12 Then
            ' The first three characters decide the class written to grdVyborka column 1. Three
            ' are needed because "I", "II" and "III" share leading letters; the dash in "I -" and
            ' the space in "II " tell them apart. Any other prefix leaves column 1 as it was.
            Select Case Mid(grdData.CurrentCell.Value, 1, 3)
                Case "I -"
                    grdVyborka.Rows(e.RowIndex).Cells(1).Value = "I"
                Case "II "
                    grdVyborka.Rows(e.RowIndex).Cells(1).Value = "II"
                Case "III"
                    grdVyborka.Rows(e.RowIndex).Cells(1).Value = "III"
            End Select
        End If
        ' Cell 22 is multiplied by _pd6Height in every stack sum below, so an empty or
        ' non-numeric value is set to 0 before use.
        If IsNumeric(grdData.Rows(e.RowIndex).Cells(22).Value) = False Then
            grdData.Rows(e.RowIndex).Cells(22).Value = 0
        End If
        ' Each of the three listed values sets the code in grdVyborka column 34, the ПД6 count in
        ' cell 22 and the height in cell 28. All of these feed the stack sums below. A value not
        ' listed leaves all three unchanged.
        If col = 13 Then
            Select Case grdData.CurrentCell.Value
                Case "4,9кПа"
                    grdVyborka.Rows(e.RowIndex).Cells(34).Value = "Л"
                    grdData.Rows(e.RowIndex).Cells(22).Value = 0
                    grdData.Rows(e.RowIndex).Cells(28).Value = 100
                Case "Н-30"
                    grdVyborka.Rows(e.RowIndex).Cells(34).Value = "Т"
                    grdData.Rows(e.RowIndex).Cells(22).Value = 0
                    grdData.Rows(e.RowIndex).Cells(28).Value = 120
                Case "НК-80"
                    grdVyborka.Rows(e.RowIndex).Cells(34).Value = "ТМ"
                    grdData.Rows(e.RowIndex).Cells(22).Value = 1
                    grdData.Rows(e.RowIndex).Cells(28).Value = 120
            End Select
        End If

        If col = 14 Then
            ' Only the first letter matters for cell 17: З gives 50, Д gives 0, Н gives 200, and
            ' any other letter keeps the old value. Cell 17 is added to cell 7 when cell 19 is
            ' computed below.
            Select Case Mid(grdData.CurrentCell.Value, 1, 1)
                Case "З"
                    grdData.Rows(e.RowIndex).Cells(17).Value = 50
                Case "Д"
                    grdData.Rows(e.RowIndex).Cells(17).Value = 0
                Case "Н"
                    grdData.Rows(e.RowIndex).Cells(17).Value = 200
            End Select
            ' The two grdItog columns depend on an exact match of the whole text "Дорога", which
            ' gives 0. Any other text, including an empty cell, gives 0.53.
            If grdData.Rows(e.RowIndex).Cells(14).Value = "Дорога" Then
                grdItog(colOtmostB.Index, e.RowIndex).Value = 0
                grdItog(colOtmostS.Index, e.RowIndex).Value = 0
            Else
                grdItog(colOtmostB.Index, e.RowIndex).Value = 0.53
                grdItog(colOtmostS.Index, e.RowIndex).Value = 0.53
            End If

        End If

        If col = 15 Then
            ' Column 15 is mirrored to grdVyborka column 6, one of the three terms of its column 8
            ' sum.
            grdVyborka.Rows(e.RowIndex).Cells(6).Value = grdData.CurrentCell.Value
        End If

        ' Column 16 is mirrored to grdVyborka column 4 and sets cell 27 from a fixed table: 150
        ' for 1000 and 1500, 160 for 2000, 180 for 2500. Any other value keeps cell 27, which is
        ' part of every stack sum below.
        If col = 16 Then
            grdVyborka.Rows(e.RowIndex).Cells(4).Value = grdData.CurrentCell.Value
            Select Case grdData.CurrentCell.Value
                Case 1000
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case 1500
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case 2000
                    grdData.Rows(e.RowIndex).Cells(27).Value = 160
                Case 2500
                    grdData.Rows(e.RowIndex).Cells(27).Value = 180
            End Select
        End If

        ' Cell 19 is the height left for the ring stack, recomputed on every edit. With cell 8
        ' unchecked it is cell 7 + cell 17 - cell 15 - cell 18; for example 3000 + 50 - 600 - 1000
        ' = 1450, the value used in the fill example below. With cell 8 checked, cell 9 is added
        ' back in place of subtracting cell 18.
        If grdData.Rows(e.RowIndex).Cells(8).Value = True Then
            grdData.Rows(e.RowIndex).Cells(19).Value = (grdData.Rows(e.RowIndex).Cells(7).Value + grdData.Rows(e.RowIndex).Cells(17).Value) - (grdData.Rows(e.RowIndex).Cells(15).Value - grdData.Rows(e.RowIndex).Cells(9).Value)
        Else
            grdData.Rows(e.RowIndex).Cells(19).Value = (grdData.Rows(e.RowIndex).Cells(7).Value + grdData.Rows(e.RowIndex).Cells(17).Value - grdData.Rows(e.RowIndex).Cells(15).Value) - grdData.Rows(e.RowIndex).Cells(18).Value
        End If
        grdVyborka.Rows(e.RowIndex).Cells(7).Value = grdData.Rows(e.RowIndex).Cells(19).Value
        ' A zero count in cell 21 becomes one before either branch uses it.
        If grdData.Rows(e.RowIndex).Cells(21).Value = 0 Then grdData.Rows(e.RowIndex).Cells(21).Value = 1
        If grdData.Rows(e.RowIndex).Cells(20).Value <> True Then
            grdData.Rows(e.RowIndex).Cells(21).Value = 1
            ' Automatic ring fill, used while cell 20 is unchecked. Cell 21 is first reset to one
            ' 80 ring. The other fixed parts are then added: cell 27, cell 28, and cell 22 ПД6 slabs
            ' of _pd6Height each. After that the remaining height of cell 19 is filled greedily
            ' with 900 pieces, then 300 pieces, then extra 80 rings. Example: cell 19 = 1450, cell
            ' 27 = 150, cell 22 = 0, cell 28 = 100 gives r = 330. That yields one 900 piece, no
            ' 300 piece and two more 80 rings, so cell 21 = 3.
            r = grdData.Rows(e.RowIndex).Cells(27).Value + (grdData.Rows(e.RowIndex).Cells(21).Value * 80) + (grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height) + grdData.Rows(e.RowIndex).Cells(28).Value
            ' The \ operator truncates, so each count is the largest whole number of pieces that
            ' fits in the height still uncovered at that step.
            grdData.Rows(e.RowIndex).Cells(24).Value = (grdData.Rows(e.RowIndex).Cells(19).Value - r) \ 900
            r = r + (grdData.Rows(e.RowIndex).Cells(24).Value * 900)
            grdData.Rows(e.RowIndex).Cells(23).Value = (grdData.Rows(e.RowIndex).Cells(19).Value - r) \ 300
            r = r + (grdData.Rows(e.RowIndex).Cells(23).Value * 300)
            grdData.Rows(e.RowIndex).Cells(21).Value = grdData.Rows(e.RowIndex).Cells(21).Value + ((grdData.Rows(e.RowIndex).Cells(19).Value - r) \ 80)
            ' r is rebuilt from all parts with the grown cell 21, so the header shows what is
            ' still uncovered. In the example above r = 150 + 3 * 80 + 900 + 100 = 1390 and the
            ' header reads " 60"; Str puts a leading space before non-negative numbers.
            r = grdData.Rows(e.RowIndex).Cells(27).Value + (grdData.Rows(e.RowIndex).Cells(21).Value * 80) + (grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height) + (grdData.Rows(e.RowIndex).Cells(23).Value * 300) + (grdData.Rows(e.RowIndex).Cells(24).Value * 900) + grdData.Rows(e.RowIndex).Cells(28).Value
            grdData.Rows(e.RowIndex).HeaderCell.Value = Str(grdData.Rows(e.RowIndex).Cells(19).Value - r)
        Else
            ' With cell 20 checked, the counts in cells 21, 23 and 24 are kept as typed. The
            ' header shows cell 7 + cell 17 - cell 18 - cell 15 minus the stack height, with cell
            ' 9 added when cell 8 is checked. A negative header means the typed stack is taller
            ' than that height. Example: 3000 + 50 - 1000 - 600 - 1500 gives " -50"... written as
            ' -50.
            grdVyborka.Rows(e.RowIndex).Cells(7).Value = (grdData.Rows(e.RowIndex).Cells(21).Value * 80) + (grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height) + (grdData.Rows(e.RowIndex).Cells(23).Value * 300) + (grdData.Rows(e.RowIndex).Cells(24).Value * 900) + grdData.Rows(e.RowIndex).Cells(27).Value + grdData.Rows(e.RowIndex).Cells(28).Value
            If grdData.Rows(e.RowIndex).Cells(8).Value = True Then
                grdData.Rows(e.RowIndex).HeaderCell.Value = Str(grdData.Rows(e.RowIndex).Cells(7).Value + grdData.Rows(e.RowIndex).Cells(17).Value + grdData.Rows(e.RowIndex).Cells(9).Value - grdData.Rows(e.RowIndex).Cells(18).Value - grdData.Rows(e.RowIndex).Cells(15).Value - grdVyborka.Rows(e.RowIndex).Cells(7).Value)
            Else
                grdData.Rows(e.RowIndex).HeaderCell.Value = Str(grdData.Rows(e.RowIndex).Cells(7).Value + grdData.Rows(e.RowIndex).Cells(17).Value - grdData.Rows(e.RowIndex).Cells(18).Value - grdData.Rows(e.RowIndex).Cells(15).Value - grdVyborka.Rows(e.RowIndex).Cells(7).Value)
            End If
        End If
        ' Column 7 of grdVyborka always ends up as the full stack height, whichever branch ran: 80
        ' rings, ПД6 slabs, 300 and 900 pieces, plus cells 27 and 28.
        grdVyborka.Rows(e.RowIndex).Cells(7).Value = (grdData.Rows(e.RowIndex).Cells(21).Value * 80) + (grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height) + (grdData.Rows(e.RowIndex).Cells(23).Value * 300) + (grdData.Rows(e.RowIndex).Cells(24).Value * 900) + grdData.Rows(e.RowIndex).Cells(27).Value + grdData.Rows(e.RowIndex).Cells(28).Value

        ' grdVyborka column 8 adds its columns 5, 6 and 7, that is cell 18, cell 15 and the stack
        ' height.
        grdVyborka.Rows(e.RowIndex).Cells(8).Value = grdVyborka.Rows(e.RowIndex).Cells(5).Value + grdVyborka.Rows(e.RowIndex).Cells(6).Value + grdVyborka.Rows(e.RowIndex).Cells(7).Value
        ' Cell 26 takes the header gap but never goes below zero: a header of -50 gives 0, and "
        ' 60" is copied as it stands.
        If grdData.Rows(e.RowIndex).HeaderCell.Value <= 0 Then
            grdData.Rows(e.RowIndex).Cells(26).Value = 0
        Else
            grdData.Rows(e.RowIndex).Cells(26).Value = grdData.Rows(e.RowIndex).HeaderCell.Value
        End If
        ' Cell 29 is the same stack sum as grdVyborka column 7 but without cell 27. Example: 3
        ' rings, one 900 piece and cell 28 = 100 give 240 + 900 + 100 = 1240.
        grdData.Rows(e.RowIndex).Cells(29).Value = (grdData.Rows(e.RowIndex).Cells(21).Value * 80) + (grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height) + (grdData.Rows(e.RowIndex).Cells(23).Value * 300) + (grdData.Rows(e.RowIndex).Cells(24).Value * 900) + grdData.Rows(e.RowIndex).Cells(28).Value
        ' joints is the total count of 80, 300 and 900 pieces minus one. The reinforcement tables
        ' below multiply it by 4 for colMS1 and by 7.76 for colMSGorl. Example: 3 rings plus one
        ' 900 piece gives joints = 3, so colMS1 = 12 and colMSGorl = 23.28.
        joints = grdData.Rows(e.RowIndex).Cells(21).Value + grdData.Rows(e.RowIndex).Cells(23).Value + grdData.Rows(e.RowIndex).Cells(24).Value - 1
        ' The four piece counts go to grdVyborka columns 29 to 32 in the order 80 rings, ПД6, 300
        ' pieces, 900 pieces.
        grdVyborka.Rows(e.RowIndex).Cells(29).Value = grdData.Rows(e.RowIndex).Cells(21).Value
        grdVyborka.Rows(e.RowIndex).Cells(30).Value = grdData.Rows(e.RowIndex).Cells(22).Value
        grdVyborka.Rows(e.RowIndex).Cells(31).Value = grdData.Rows(e.RowIndex).Cells(23).Value
        grdVyborka.Rows(e.RowIndex).Cells(32).Value = grdData.Rows(e.RowIndex).Cells(24).Value

        ' Beton_Lotok runs only when cell 18 is non-zero. It receives cell 16 and cell 18 divided
        ' by 1000, cell 6 divided by 2000, and cell 11 unchanged. For example, cell 16 = 1000,
        ' cell 6 = 1200 and cell 18 = 1300 pass 1, 0.6 and 1.3.
        If grdData.Rows(e.RowIndex).Cells(18).Value <> 0 Then
            grdVyborka.Rows(e.RowIndex).Cells(9).Value = Beton_Lotok(grdData.Rows(e.RowIndex).Cells(16).Value / 1000, grdData.Rows(e.RowIndex).Cells(11).Value, grdData.Rows(e.RowIndex).Cells(6).Value / 2000, grdData.Rows(e.RowIndex).Cells(18).Value / 1000)
        Else
            grdVyborka.Rows(e.RowIndex).Cells(9).Value = ""
        End If

        ' Reinforcement is recalculated only when one of these columns is the one edited. Every
        ' quantity is zeroed first, so any combination the tables do not list keeps zeros in
        ' grdItog and in grdVyborka column 36. That covers cell 16 = 2500, a cell 15 value outside
        ' 600-900, 1200-1800 and 2100-2700 (for example 1000 or 2000), and a rating other than the
        ' three listed.
        ' The tray box, sump depth, load class, hatch place and the heights they set change the ring
        ' counts in joints too.
        If col = 1 Or col = 2 Or col = 3 Or col = 4 Or col = 5 Or col = 6 Or col = 7 Or col = 10 Or col = 15 Or col = 16 Or col = 20 Or col = 21 Or col = 23 Or col = 24 Or col = 8 Or col = 9 Or col = 13 Or col = 14 Or col = 17 Or col = 18 Or col = 22 Or col = 27 Or col = 28 Then
            grdVyborka.Rows(e.RowIndex).Cells(36).Value = 0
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
            ' Cell 16 selects the column pair. 1000 uses colMS6 and colMS2, 1500 uses colMS7 and
            ' colMS3, and 2000 uses colMS8 and colMS4. Within each, the rating 7, 8 or 9 sets the
            ' first column to 8, 12 or 16, and colMS5 is always 4. The cell 15 range sets the
            ' second column: nothing for 600-900, 4, 6 or 8 for 1200-1800, and 8, 12 or 16 for
            ' 2100-2700. Column 36 always equals colMSSumm plus colMSGorl. Example: 1000, 600-900,
            ' 7 баллов with joints = 3 gives 19.04 + 23.28 = 42.32.
            Select Case grdData.Rows(e.RowIndex).Cells(16).Value
                Case 1000
                    ' Cell 15 is matched against inclusive ranges, so 600 and 900 both fall in the
                    ' first band.
                    Select Case grdData.Rows(e.RowIndex).Cells(15).Value
                        Case 600 To 900
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 8
                                    ' In every combination colMS1 and colMSGorl scale with joints,
                                    ' while colMSSumm is a fixed number from the table. colMS1 is
                                    ' not part of grdVyborka column 36.
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 19.04
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 25.44
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 31.84
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select

                        ' In this band the second column of the pair is colMS2, with 4, 6 or 8 for
                        ' the three ratings. The fixed colMSSumm rises with it: 26.96, 37.32 and
                        ' 47.68.
                        Case 1200 To 1800
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS2.Index, e.RowIndex).Value = 4
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 8
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 26.96
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS2.Index, e.RowIndex).Value = 6
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 37.32
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS2.Index, e.RowIndex).Value = 8
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 47.68
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select

                        ' Example for this band: 9 баллов with joints = 5 gives colMS1 = 20,
                        ' colMSGorl = 38.8 and grdVyborka column 36 = 63.52 + 38.8 = 102.32.
                        Case 2100 To 2700
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS2.Index, e.RowIndex).Value = 8
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 8
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 34.88
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS2.Index, e.RowIndex).Value = 12
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 49.2
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS2.Index, e.RowIndex).Value = 16
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS6.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 63.52
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select
                    End Select
                ' The 1500 tables repeat the 1000 layout with colMS7 and colMS3 in place of colMS6
                ' and colMS2; only the colMSSumm constants differ.
                Case 1500
                    Select Case grdData.Rows(e.RowIndex).Cells(15).Value
                        Case 600 To 900
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 8
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 19.28
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 25.8
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 32.32
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select

                        ' Example: 8 баллов with joints = 2 gives colMSGorl = 15.52 and grdVyborka
                        ' column 36 = 37.86 + 15.52 = 53.38.
                        Case 1200 To 1800
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS3.Index, e.RowIndex).Value = 4
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 8
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 27.32
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS3.Index, e.RowIndex).Value = 6
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 37.86
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS3.Index, e.RowIndex).Value = 8
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 48.4
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select

                        Case 2100 To 2700
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS3.Index, e.RowIndex).Value = 8
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 8
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 35.36
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS3.Index, e.RowIndex).Value = 12
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 49.92
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS3.Index, e.RowIndex).Value = 16
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS7.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 64.48
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select
                    End Select
                ' The 2000 tables use colMS8 and colMS4 with the same counts as the 1000 and 1500
                ' tables, and their own colMSSumm constants.
                Case 2000
                    Select Case grdData.Rows(e.RowIndex).Cells(15).Value
                        Case 600 To 900
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 8
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 19.6
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 26.28
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 32.96
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select

                        Case 1200 To 1800
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS4.Index, e.RowIndex).Value = 4
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 8
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 27.8
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS4.Index, e.RowIndex).Value = 6
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 38.58
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS4.Index, e.RowIndex).Value = 8
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 49.36
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select

                        ' Example: 7 баллов with a single ring and no other pieces gives joints =
                        ' 0. Then colMS1 and colMSGorl are 0 and grdVyborka column 36 = 36.
                        Case 2100 To 2700
                            Select Case grdData.Rows(e.RowIndex).Cells(10).Value
                                Case "7 баллов"
                                    grdItog(colMS4.Index, e.RowIndex).Value = 8
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 8
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 36
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "8 баллов"
                                    grdItog(colMS4.Index, e.RowIndex).Value = 12
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 12
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 50.88
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                                Case "9 баллов"
                                    grdItog(colMS4.Index, e.RowIndex).Value = 16
                                    grdItog(colMS5.Index, e.RowIndex).Value = 4
                                    grdItog(colMS8.Index, e.RowIndex).Value = 16
                                    grdItog(colMS1.Index, e.RowIndex).Value = joints * 4
                                    grdItog(colMSGorl.Index, e.RowIndex).Value = joints * 7.76
                                    grdItog(colMSSumm.Index, e.RowIndex).Value = 65.76
                                    grdVyborka.Rows(e.RowIndex).Cells(36).Value = grdItog.Rows(e.RowIndex).Cells(colMSSumm.Index).Value + grdItog.Rows(e.RowIndex).Cells(colMSGorl.Index).Value
                            End Select
                    End Select
                Case 2500
            End Select
        End If
        ' Editing any of columns 1 to 6 re-checks cell 6 against the largest numeric value in
        ' cells 1 to 5. IsNumeric skips text such as the type name in cell 2. The colour and
        ' tooltip are cleared first, so a corrected value loses the warning on the next such edit.
        If col = 1 Or col = 2 Or col = 3 Or col = 4 Or col = 5 Or col = 6 Then
            grdData.Rows(e.RowIndex).Cells(6).Style.BackColor = Color.White
            grdData.Rows(e.RowIndex).Cells(6).ToolTipText = ""
            diametr = 0
            For i = 1 To 5
                If IsNumeric(grdData.Rows(e.RowIndex).Cells(i).Value) = True Then
                    If diametr < grdData.Rows(e.RowIndex).Cells(i).Value Then diametr = grdData.Rows(e.RowIndex).Cells(i).Value
                End If
            Next
            ' For example, cell 3 = 1200 with cell 6 then edited to 1100 colours cell 6 with
            ' ErrColor and names 1200 in the tooltip.
            If diametr > grdData.Rows(e.RowIndex).Cells(6).Value Then
                grdData.Rows(e.RowIndex).Cells(6).Style.BackColor = ErrColor
                grdData.Rows(e.RowIndex).Cells(6).ToolTipText = "Диаметр должен быть не менее " & diametr
            End If
        End If
        ' The mark on cell 9 is cleared on every edit but set again only when column 8 or 9 is
        ' edited, so an edit elsewhere in the row removes it.
        grdData.Rows(e.RowIndex).Cells(9).Style.BackColor = Color.White
        grdData.Rows(e.RowIndex).Cells(9).ToolTipText = ""
        If col = 8 Or col = 9 Then
            ' With cell 8 checked, cell 9 must be a number above zero. With it unchecked, any
            ' non-empty cell 9 is flagged as having no effect. This matches the cell 19 formula,
            ' where cell 9 counts only when cell 8 is checked.
            If grdData.Rows(e.RowIndex).Cells(8).Value = True Then
                If IsNumeric(grdData.Rows(e.RowIndex).Cells(9).Value) = False Then
                    grdData.Rows(e.RowIndex).Cells(9).Style.BackColor = ErrColor
                    grdData.Rows(e.RowIndex).Cells(9).ToolTipText = "Значение должно быть числом"
                Else
                    If grdData.Rows(e.RowIndex).Cells(9).Value <= 0 Then
                        grdData.Rows(e.RowIndex).Cells(9).Style.BackColor = ErrColor
                        grdData.Rows(e.RowIndex).Cells(9).ToolTipText = "Значение должно бытm больше нуля"
                    End If
                End If
            Else
                If Len(grdData.Rows(e.RowIndex).Cells(9).Value) > 0 Then
                    grdData.Rows(e.RowIndex).Cells(9).Style.BackColor = ErrColor
                    grdData.Rows(e.RowIndex).Cells(9).ToolTipText = "Значение ни на что не влияет"
                End If
            End If
        End If
        ' Cell 14 follows the same pattern as cell 9: it is cleared on every edit and checked
        ' again only when column 13 or 14 is edited.
        grdData.Rows(e.RowIndex).Cells(14).Style.BackColor = Color.White
        grdData.Rows(e.RowIndex).Cells(14).ToolTipText = ""
        If e.ColumnIndex = 13 Or e.ColumnIndex = 14 Then
            ' The load classes "Н-30" and "НК-80" require cell 14 to contain "Дорога" somewhere in
            ' its text. The check is skipped when cell 14 is Nothing, so an empty cell is not
            ' flagged.
            If grdData.Rows(e.RowIndex).Cells(13).Value = "Н-30" Or grdData.Rows(e.RowIndex).Cells(13).Value = "НК-80" Then
                If IsNothing(grdData.Rows(e.RowIndex).Cells(14).Value) = False Then
                    If grdData.Rows(e.RowIndex).Cells(14).Value.ToString.Contains("Дорога") = False Then
                        grdData.Rows(e.RowIndex).Cells(14).Style.BackColor = ErrColor
                        grdData.Rows(e.RowIndex).Cells(14).ToolTipText = "Данная нагрузка допустима только на дороге"
                    End If
                End If
            End If
        End If

        ' Cell 7 is cleared and checked on every edit, since cell 19 depends on several columns. A
        ' cell 19 under 300 colours cell 7; for example 3000 + 0 - 900 - 1900 = 200 with cell 8
        ' unchecked.
        grdData.Rows(e.RowIndex).Cells(7).Style.BackColor = Color.White
        grdData.Rows(e.RowIndex).Cells(7).ToolTipText = ""
        If grdData.Rows(e.RowIndex).Cells(19).Value < 300 Then
            grdData.Rows(e.RowIndex).Cells(7).Style.BackColor = ErrColor
            grdData.Rows(e.RowIndex).Cells(7).ToolTipText = "Возможно глубины колодца не досточно для сбора горловины"
        End If
        ' Editing cell 2 or any of cells 3 to 5 checks the type. When at least one of cells 3, 4
        ' or 5 holds text, an empty cell 2 is flagged. When all three are empty, the style of cell
        ' 2 is left as it was.
        If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then
            If Len(grdData.Rows(e.RowIndex).Cells(3).Value) > 0 Or Len(grdData.Rows(e.RowIndex).Cells(4).Value) > 0 Or Len(grdData.Rows(e.RowIndex).Cells(5).Value) > 0 Then
                If grdData.Rows(e.RowIndex).Cells(2).Value = "" Then
                    grdData.Rows(e.RowIndex).Cells(2).Style.BackColor = ErrColor
                    grdData.Rows(e.RowIndex).Cells(2).ToolTipText = "Выберите тип гильзы"
                Else
                    grdData.Rows(e.RowIndex).Cells(2).Style.BackColor = Color.White
                    grdData.Rows(e.RowIndex).Cells(2).ToolTipText = ""
                End If
            End If
        End If
        ' Called last, once every derived cell in grdData and the linked grids has been written
        ' for this row.
        CommitCellValue(sender.CurrentCell)
    End Sub

End Class
