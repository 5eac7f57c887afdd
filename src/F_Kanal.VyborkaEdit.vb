' Recomputes the derived quantities of one grdVyborka row each time one of its cells changes.
' Results go to the same row index of grdItog and grdBetonStal, and element counts and stand mass
' go back into grdVyborka itself. The changed column index picks which blocks run, while the
' concrete and steel totals near the end are redone on every call. Per-unit values of each element
' code come from M_Vybor.BetonStal for the series in grdSeriya, and ring counts come from
' M_Vybor.KolichestvoKoloc. grdData is read at the same row index, so all four grids must keep
' their rows aligned.
Imports System.Math

Partial Public Class F_Kanal
    Inherits System.Windows.Forms.Form

    Private Sub grdVyborka_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdVyborka.CellValueChanged
        ' While BolOpenTable is True the handler returns at once, so changes made then leave
        ' grdItog, grdBetonStal and the derived grdVyborka columns as they are. Setting a
        ' grdVyborka cell from code raises this handler again; those nested calls come from
        ' columns 10 to 28 and 35, which no block below listens to, so they only rerun the totals.
        If BolOpenTable = True Then Exit Sub
        If grdVyborka.RowCount > 0 Then
            ' elem receives the pair returned by M_Vybor.BetonStal: index 0 feeds the even columns
            ' of grdBetonStal that sum into colRBeton, and index 1 the odd ones that sum into
            ' colRStal.
            Dim elem(1) As Decimal
            ' kolloc holds the two counts from KolichestvoKoloc: index 1 goes to the ".6" elements
            ' and index 0 to the ".9" ones.
            Dim kolloc(1) As Integer
            'Делаем заголовками строк номера колодцев
            If e.ColumnIndex = 0 Then
                ' Column 0 becomes the row header in both result grids, which assumes grdItog and
                ' grdBetonStal have at least as many rows as grdVyborka.
                grdItog.Rows(e.RowIndex).HeaderCell.Value = grdVyborka.Rows(e.RowIndex).Cells(0).Value
                grdBetonStal.Rows(e.RowIndex).HeaderCell.Value = grdVyborka.Rows(e.RowIndex).Cells(0).Value
            End If
            'Выбор скобы стальной
            If e.ColumnIndex = 7 Then
                ' Cell 7 sets the count in colSkobaS and the mass in colSkobaM, each mass being
                ' the count times 1.36; for example, 1200 falls in 1100 To 1350 and gives 4 and
                ' 5.44. A value matching no Case, such as 649 itself, 870, 1360 or anything above
                ' 3250, leaves both cells as they were.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(7).Value
                    Case Is < 649
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 0
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 0
                    Case 650 To 850
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 2
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 2.72
                    Case 900 To 1050
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 3
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 4.08
                    Case 1100 To 1350
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 4
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 5.44
                    Case 1400 To 1650
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 5
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 6.800000000000001
                    Case 1700 To 1850
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 6
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 8.16
                    Case 2000 To 2250
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 7
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 9.520000000000001
                    Case 2350 To 2550
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 8
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 10.88
                    Case 2600 To 2750
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 9
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 12.24
                    Case 2800 To 2950
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 10
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 13.600000000000001
                    Case 3000 To 3250
                        grdItog.Item(colSkobaS.Index, e.RowIndex).Value = 11
                        grdItog.Item(colSkobaM.Index, e.RowIndex).Value = 14.96
                End Select
            End If
            'Расчет затрат материалов
            'Лоток
            If e.ColumnIndex = 4 Or e.ColumnIndex = 9 Then
                ' A numeric cell 9 is taken as typed into colLotokB and colLotokM is zeroed;
                ' otherwise colLotokB is zeroed and colLotokM is computed. The block also runs on
                ' column 4 because the ring diameter picks the factor.
                If IsNumeric(grdVyborka.Rows(e.RowIndex).Cells(9).Value) = True Then
                    grdItog.Item(colLotokB.Index, e.RowIndex).Value = grdVyborka.Rows(e.RowIndex).Cells(9).Value
                    grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0
                Else
                    grdItog.Item(colLotokB.Index, e.RowIndex).Value = 0
                    Dim traySize As Integer
                    ' Tray size comes from grdData cell 6 by integer division. Quotient q gives (q
                    ' + 2) × 50, except q = 3, which gives 200 instead of 250; 160 is then added.
                    ' For example, 160 gives q = 3, then 200, then 360, and 250 gives q = 5, then
                    ' 350, then 510.
                    If grdData.Rows(e.RowIndex).Cells(6).Value \ 50 = 3 Then
                        traySize = 200
                    Else
                        traySize = ((grdData.Rows(e.RowIndex).Cells(6).Value \ 50) + 2) * 50
                    End If
                    traySize += 160
                    ' With ring diameter 1500 and a tray size of 360 the result is 0.61 × 360 /
                    ' 1000 = 0.2196. Any other diameter leaves colLotokM unchanged.
                    Select Case grdVyborka.Rows(e.RowIndex).Cells(4).Value
                        Case "1000" : grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0.42 * traySize / 1000
                        Case "1500" : grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0.61 * traySize / 1000
                        Case "2000" : grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0.8 * traySize / 1000
                        Case "2500" : grdItog.Item(colLotokM.Index, e.RowIndex).Value = 0.99 * traySize / 1000
                    End Select
                End If
            End If
            'Бетон и арматура
            'Кольца
            If e.ColumnIndex = 4 Then
                ' Clearing all four count cells and pairs 0 to 7 first means a diameter change
                ' leaves no count under the old diameter. Each diameter owns one count cell and
                ' one pair: 1000 uses cell 10 and pair 0–1, 1500 uses cell 11 and pair 2–3, and so
                ' on up to 2500 with cell 13 and pair 6–7. The count written is 1, so the pair
                ' equals the per-unit values; an unlisted diameter leaves all four cells blank and
                ' the pairs zero.
                For i = 10 To 13
                    grdVyborka.Rows(e.RowIndex).Cells(i).Value = ""
                Next
                For i = 0 To 7
                    grdBetonStal.Rows(e.RowIndex).Cells(i).Value = 0
                Next
                Select Case grdVyborka.Rows(e.RowIndex).Cells(4).Value
                    Case "1000"
                        grdVyborka.Rows(e.RowIndex).Cells(10).Value = 1
                        elem = M_Vybor.BetonStal("ПН10", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(0).Value = grdVyborka.Rows(e.RowIndex).Cells(10).Value * elem(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(1).Value = grdVyborka.Rows(e.RowIndex).Cells(10).Value * elem(1)

                    Case "1500"
                        grdVyborka.Rows(e.RowIndex).Cells(11).Value = 1
                        elem = M_Vybor.BetonStal("ПН15", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(2).Value = grdVyborka.Rows(e.RowIndex).Cells(11).Value * elem(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(3).Value = grdVyborka.Rows(e.RowIndex).Cells(11).Value * elem(1)

                    Case "2000"
                        grdVyborka.Rows(e.RowIndex).Cells(12).Value = 1
                        elem = M_Vybor.BetonStal("ПН20", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(4).Value = grdVyborka.Rows(e.RowIndex).Cells(12).Value * elem(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(5).Value = grdVyborka.Rows(e.RowIndex).Cells(12).Value * elem(1)

                    Case "2500"
                        grdVyborka.Rows(e.RowIndex).Cells(13).Value = 1
                        elem = M_Vybor.BetonStal("ПН25", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(6).Value = grdVyborka.Rows(e.RowIndex).Cells(13).Value * elem(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(7).Value = grdVyborka.Rows(e.RowIndex).Cells(13).Value * elem(1)
                End Select
            End If

            ' This block reruns on column 6 as well as 4 because the counts depend on cell 6 and
            ' the element codes on the diameter.
            If e.ColumnIndex = 4 Or e.ColumnIndex = 6 Then
                For i = 14 To 21
                    grdVyborka.Rows(e.RowIndex).Cells(i).Value = ""
                Next
                For i = 8 To 23
                    grdBetonStal.Rows(e.RowIndex).Cells(i).Value = 0
                Next
                ' Val turns a blank or non-numeric cell 6 into 0 before KolichestvoKoloc. For
                ' diameter k from 0 (1000) to 3 (2500), kolloc(1) fills cell 14 + 2k and pair 8 +
                ' 4k with the ".6" element, and kolloc(0) fills cell 15 + 2k and pair 10 + 4k with
                ' the ".9" element. A zero count is skipped, leaving its cell blank and its pair
                ' at the zero just written.
                kolloc = M_Vybor.KolichestvoKoloc(Val(grdVyborka.Rows(e.RowIndex).Cells(6).Value))
                Select Case grdVyborka.Rows(e.RowIndex).Cells(4).Value
                    Case "1000"
                        If kolloc(1) <> 0 Then
                            grdVyborka.Rows(e.RowIndex).Cells(14).Value = kolloc(1)
                            elem = M_Vybor.BetonStal("КС10.6", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(8).Value = grdVyborka.Rows(e.RowIndex).Cells(14).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(9).Value = grdVyborka.Rows(e.RowIndex).Cells(14).Value * elem(1)
                        End If
                        If kolloc(0) <> 0 Then
                            grdVyborka.Rows(e.RowIndex).Cells(15).Value = kolloc(0)
                            elem = M_Vybor.BetonStal("КС10.9", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(10).Value = grdVyborka.Rows(e.RowIndex).Cells(15).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(11).Value = grdVyborka.Rows(e.RowIndex).Cells(15).Value * elem(1)
                        End If

                    Case "1500"
                        If kolloc(1) <> 0 Then
                            grdVyborka.Rows(e.RowIndex).Cells(16).Value = kolloc(1)
                            elem = M_Vybor.BetonStal("КС15.6", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(12).Value = grdVyborka.Rows(e.RowIndex).Cells(16).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(13).Value = grdVyborka.Rows(e.RowIndex).Cells(16).Value * elem(1)
                        End If
                        If kolloc(0) <> 0 Then
                            grdVyborka.Rows(e.RowIndex).Cells(17).Value = kolloc(0)
                            elem = M_Vybor.BetonStal("КС15.9", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(14).Value = grdVyborka.Rows(e.RowIndex).Cells(17).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(15).Value = grdVyborka.Rows(e.RowIndex).Cells(17).Value * elem(1)
                        End If

                    Case "2000"
                        If kolloc(1) <> 0 Then
                            grdVyborka.Rows(e.RowIndex).Cells(18).Value = kolloc(1)
                            elem = M_Vybor.BetonStal("КС20.6", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(16).Value = grdVyborka.Rows(e.RowIndex).Cells(18).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(17).Value = grdVyborka.Rows(e.RowIndex).Cells(18).Value * elem(1)
                        End If
                        If kolloc(0) <> 0 Then
                            grdVyborka.Rows(e.RowIndex).Cells(19).Value = kolloc(0)
                            elem = M_Vybor.BetonStal("КС20.9", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(18).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(19).Value = grdVyborka.Rows(e.RowIndex).Cells(19).Value * elem(1)
                        End If

                    Case "2500"
                        If kolloc(1) <> 0 Then
                            grdVyborka.Rows(e.RowIndex).Cells(20).Value = kolloc(1)
                            elem = M_Vybor.BetonStal("КС25.6", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(20).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(21).Value = grdVyborka.Rows(e.RowIndex).Cells(20).Value * elem(1)
                        End If
                        If kolloc(0) <> 0 Then
                            grdVyborka.Rows(e.RowIndex).Cells(21).Value = kolloc(0)
                            elem = M_Vybor.BetonStal("КС25.9", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(22).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(23).Value = grdVyborka.Rows(e.RowIndex).Cells(21).Value * elem(1)
                        End If

                End Select
            End If

            'Днища
            If e.ColumnIndex = 4 Or e.ColumnIndex = 34 Then
                ' This block runs on column 34 as well as 4, since cell 34 picks between the two
                ' bottom variants.
                For i = 22 To 28
                    grdVyborka.Rows(e.RowIndex).Cells(i).Value = ""
                Next
                For i = 24 To 37
                    grdBetonStal.Rows(e.RowIndex).Cells(i).Value = 0
                Next
                ' For 1000, 1500 and 2000, "Л" in cell 34 selects the "-1" element and any other
                ' value, blank included, selects the "-2" one. Diameter k from 0 to 2 uses cells
                ' 22 + 2k and 23 + 2k with pairs 24 + 4k and 26 + 4k. 2500 has only the "-2"
                ' element, in cell 28 and pair 36–37.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(4).Value
                    Case "1000"
                        If grdVyborka.Rows(e.RowIndex).Cells(34).Value = "Л" Then
                            grdVyborka.Rows(e.RowIndex).Cells(22).Value = 1
                            elem = M_Vybor.BetonStal("ПП10-1", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(24).Value = grdVyborka.Rows(e.RowIndex).Cells(22).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(25).Value = grdVyborka.Rows(e.RowIndex).Cells(22).Value * elem(1)
                        Else
                            grdVyborka.Rows(e.RowIndex).Cells(23).Value = 1
                            elem = M_Vybor.BetonStal("ПП10-2", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(26).Value = grdVyborka.Rows(e.RowIndex).Cells(23).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(27).Value = grdVyborka.Rows(e.RowIndex).Cells(23).Value * elem(1)
                        End If
                    Case "1500"
                        If grdVyborka.Rows(e.RowIndex).Cells(34).Value = "Л" Then
                            grdVyborka.Rows(e.RowIndex).Cells(24).Value = 1
                            elem = M_Vybor.BetonStal("1ПП15-1", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(28).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(29).Value = grdVyborka.Rows(e.RowIndex).Cells(24).Value * elem(1)
                        Else
                            grdVyborka.Rows(e.RowIndex).Cells(25).Value = 1
                            elem = M_Vybor.BetonStal("1ПП15-2", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(30).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(31).Value = grdVyborka.Rows(e.RowIndex).Cells(25).Value * elem(1)
                        End If
                    Case "2000"
                        If grdVyborka.Rows(e.RowIndex).Cells(34).Value = "Л" Then
                            grdVyborka.Rows(e.RowIndex).Cells(26).Value = 1
                            elem = M_Vybor.BetonStal("1ПП20-1", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(32).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(33).Value = grdVyborka.Rows(e.RowIndex).Cells(26).Value * elem(1)
                        Else
                            grdVyborka.Rows(e.RowIndex).Cells(27).Value = 1
                            elem = M_Vybor.BetonStal("1ПП20-2", grdSeriya)
                            grdBetonStal.Rows(e.RowIndex).Cells(34).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * elem(0)
                            grdBetonStal.Rows(e.RowIndex).Cells(35).Value = grdVyborka.Rows(e.RowIndex).Cells(27).Value * elem(1)
                        End If
                    Case "2500"
                        If grdVyborka.Rows(e.RowIndex).Cells(34).Value = "Л" Then
                            ' Here "Л" writes a count of 0 instead of leaving the cell blank, and
                            ' the lookup still runs, so pair 36–37 becomes zero through the
                            ' multiplication.
                            grdVyborka.Rows(e.RowIndex).Cells(28).Value = 0
                        Else
                            grdVyborka.Rows(e.RowIndex).Cells(28).Value = 1
                        End If
                        elem = M_Vybor.BetonStal("1ПП25-2", grdSeriya)
                        grdBetonStal.Rows(e.RowIndex).Cells(36).Value = grdVyborka.Rows(e.RowIndex).Cells(28).Value * elem(0)
                        grdBetonStal.Rows(e.RowIndex).Cells(37).Value = grdVyborka.Rows(e.RowIndex).Cells(28).Value * elem(1)
                End Select
            End If
            'Крышки
            If e.ColumnIndex = 29 Then
                ' Here and in the next three items the lookup runs before the check. A non-numeric
                ' count, such as a cleared one, zeroes the concrete and steel in grdBetonStal.
                elem = M_Vybor.BetonStal("К06", grdSeriya)
                If IsNumeric(grdVyborka.Rows(e.RowIndex).Cells(29).Value) = True Then
                    grdBetonStal.Rows(e.RowIndex).Cells(38).Value = grdVyborka.Rows(e.RowIndex).Cells(29).Value * elem(0)
                    grdBetonStal.Rows(e.RowIndex).Cells(39).Value = grdVyborka.Rows(e.RowIndex).Cells(29).Value * elem(1)
                Else
                    grdBetonStal.Rows(e.RowIndex).Cells(38).Value = 0
                    grdBetonStal.Rows(e.RowIndex).Cells(39).Value = 0
                End If
            End If
            ' Counts in cells 29 to 32 are used as typed, not set to 1. Each column c fills pair
            ' 38 + 2 × (c − 29), from 38–39 for cell 29 to 44–45 for cell 32.
            If e.ColumnIndex = 30 Then
                elem = M_Vybor.BetonStal("ПД6", grdSeriya)
                If IsNumeric(grdVyborka.Rows(e.RowIndex).Cells(30).Value) = True Then
                    grdBetonStal.Rows(e.RowIndex).Cells(40).Value = grdVyborka.Rows(e.RowIndex).Cells(30).Value * elem(0)
                    grdBetonStal.Rows(e.RowIndex).Cells(41).Value = grdVyborka.Rows(e.RowIndex).Cells(30).Value * elem(1)
                Else
                    grdBetonStal.Rows(e.RowIndex).Cells(40).Value = 0
                    grdBetonStal.Rows(e.RowIndex).Cells(41).Value = 0
                End If
            End If

            If e.ColumnIndex = 31 Then
                elem = M_Vybor.BetonStal("КС7.3", grdSeriya)
                If IsNumeric(grdVyborka.Rows(e.RowIndex).Cells(31).Value) = True Then
                    grdBetonStal.Rows(e.RowIndex).Cells(42).Value = grdVyborka.Rows(e.RowIndex).Cells(31).Value * elem(0)
                    grdBetonStal.Rows(e.RowIndex).Cells(43).Value = grdVyborka.Rows(e.RowIndex).Cells(31).Value * elem(1)
                Else
                    grdBetonStal.Rows(e.RowIndex).Cells(42).Value = 0
                    grdBetonStal.Rows(e.RowIndex).Cells(43).Value = 0
                End If
            End If
            If e.ColumnIndex = 32 Then
                elem = M_Vybor.BetonStal("КС7.9", grdSeriya)
                If IsNumeric(grdVyborka.Rows(e.RowIndex).Cells(32).Value) = True Then
                    grdBetonStal.Rows(e.RowIndex).Cells(44).Value = grdVyborka.Rows(e.RowIndex).Cells(32).Value * elem(0)
                    grdBetonStal.Rows(e.RowIndex).Cells(45).Value = grdVyborka.Rows(e.RowIndex).Cells(32).Value * elem(1)
                Else
                    grdBetonStal.Rows(e.RowIndex).Cells(44).Value = 0
                    grdBetonStal.Rows(e.RowIndex).Cells(45).Value = 0
                End If
            End If
            'Тип люка
            If e.ColumnIndex = 34 Then
                ' Cell 34 sets the type, the designation text and the weight in grdItog: 60 for
                ' "Л", 120 for "Т", 140 for "ТМ". Any other value leaves those three cells
                ' unchanged.
                Select Case grdVyborka.Rows(e.RowIndex).Cells(34).Value
                    Case "Л"
                        grdItog.Item(colTipL.Index, e.RowIndex).Value = "Л"
                        grdItog.Item(colOboznachL.Index, e.RowIndex).Value = "Люк Л(А15)-К"
                        grdItog.Item(colVesL.Index, e.RowIndex).Value = 60
                    Case "Т"
                        grdItog.Item(colTipL.Index, e.RowIndex).Value = "Т"
                        grdItog.Item(colOboznachL.Index, e.RowIndex).Value = "Люк Т(С250)-К"
                        grdItog.Item(colVesL.Index, e.RowIndex).Value = 120
                    Case "ТМ"
                        grdItog.Item(colTipL.Index, e.RowIndex).Value = "ТМ"
                        grdItog.Item(colOboznachL.Index, e.RowIndex).Value = "Люк ТМ(Д400)-К"
                        grdItog.Item(colVesL.Index, e.RowIndex).Value = 140
                End Select
            End If
            'Тип стоек и масса стоек
            If e.ColumnIndex = 6 Then
                ' Only exact multiples of 300 from 600 to 4200 have a tabulated mass and a type
                ' code from C1-00 to C1-12, with the mass written to both cell 35 and colMassaS.
                ' Another value up to 4200, such as 1000, matches no Case and keeps the earlier
                ' values; Val turns a blank into 0, which also matches none.
                Select Case Val(grdVyborka.Rows(e.RowIndex).Cells(6).Value)
                    Case 600
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 6.6
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 6.6
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-00"
                    Case 900
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 9.7
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 9.7
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-01"
                    Case 1200
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 12.9
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 12.9
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-02"
                    Case 1500
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 16.2
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 16.2
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-03"
                    Case 1800
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 19.5
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 19.5
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-04"
                    Case 2100
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 22.7
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 22.7
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-05"
                    Case 2400
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 25.9
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 25.9
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-06"
                    Case 2700
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 29.2
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 29.2
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-07"
                    Case 3000
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 32.4
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 32.4
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-08"
                    Case 3300
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 35.7
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 35.7
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-09"
                    Case 3600
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 38.9
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 38.9
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-10"
                    Case 3900
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 42.1
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 42.1
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-11"
                    Case 4200
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = 45.4
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = 45.4
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-12"
                    ' Above 4200 the mass is scaled from the 1800 row at 19.5 per 1800: 4800 ×
                    ' 19.5 / 1800 = 52, written as the text "52.0". The type code stays "C1-" with
                    ' no number.
                    Case Is > 4200
                        grdVyborka.Rows(e.RowIndex).Cells(35).Value = FormatNumber((grdVyborka.Rows(e.RowIndex).Cells(6).Value * 19.5) / 1800, 1)
                        grdItog.Item(colMassaS.Index, e.RowIndex).Value = FormatNumber((grdVyborka.Rows(e.RowIndex).Cells(6).Value * 19.5) / 1800, 1)
                        grdItog.Item(colTipS.Index, e.RowIndex).Value = "C1-"
                End Select
            End If
            'Расчет итоговых затрат бетона и арматуры
            elem(0) = 0
            elem(1) = 0
            For i = 0 To grdBetonStal.ColumnCount - 3 Step 2
                elem(0) += grdBetonStal.Rows(e.RowIndex).Cells(i).Value
                elem(1) += grdBetonStal.Rows(e.RowIndex).Cells(i + 1).Value
            Next
            grdBetonStal.Rows(e.RowIndex).Cells(46).Value = elem(0)
            grdBetonStal.Rows(e.RowIndex).Cells(47).Value = elem(1)
            ' The same two sums are copied into grdItog, so colRBeton and colRStal match columns
            ' 46 and 47 after each call.
            grdItog.Item(colRBeton.Index, e.RowIndex).Value = elem(0)
            grdItog.Item(colRStal.Index, e.RowIndex).Value = elem(1)
            'ИНФОРМАЦИОННО!!!
            'Расчет песчаника для бетонирования основания КК
            If e.ColumnIndex = 1 Or e.ColumnIndex = 4 Then
                ' Type "I" in cell 1 puts the volume into the sand column and zeroes the concrete
                ' one; any other type does the reverse. The volume is a disc of radius (D + 700) /
                ' 2000 and depth 0.1, with D the ring diameter: 1000 gives 0.85² × π × 0.1 =
                ' 0.227.
                If grdVyborka.Rows(e.RowIndex).Cells(1).Value = "I" Then
                    grdItog.Item(colPesokKol.Index, e.RowIndex).Value = FormatNumber(((((Val(grdVyborka.Rows(e.RowIndex).Cells(4).Value) + 700) / 2000) ^ 2) * PI * 0.1), 3)
                    grdItog.Item(colBetonKol.Index, e.RowIndex).Value = 0
                Else
                    grdItog.Item(colPesokKol.Index, e.RowIndex).Value = 0
                    grdItog.Item(colBetonKol.Index, e.RowIndex).Value = FormatNumber(((((Val(grdVyborka.Rows(e.RowIndex).Cells(4).Value) + 700) / 2000) ^ 2) * PI * 0.1), 3)
                End If
            End If
            'Заместитель
            If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 5 Then
                ' Only type "III" gets a value; other types set colZamok to 0. Size d is cell 5
                ' less 100, except 200, which gives 150 instead of 100; d is then scaled by
                ' 1/1000. The result is a block 0.6 × (0.6 + d) × (0.55 + d) less a cylinder of
                ' diameter d and length 0.6: cell 5 of 500 gives d = 0.4 and 0.57 − 0.0754 =
                ' 0.495.
                If grdVyborka.Rows(e.RowIndex).Cells(1).Value = "III" Then
                    If Val(grdVyborka.Rows(e.RowIndex).Cells(5).Value) = 200 Then
                        diametr = 150
                    Else
                        diametr = (Val(grdVyborka.Rows(e.RowIndex).Cells(5).Value) - 100)
                    End If
                    diametr /= 1000
                    grdItog.Item(colZamok.Index, e.RowIndex).Value = FormatNumber(((0.6 * (0.3 + diametr + 0.3) * (0.4 + diametr + 0.15)) - ((diametr / 2) ^ 2) * PI * 0.6), 3)
                    ' Cell 2 multiplies the rounded value by 2 for "КСЛ" and "КСП", by 3 for
                    ' "КСУ-1" and by 4 for "КСУ-2". The text from FormatNumber is converted back
                    ' to a number for the product, so 0.495 becomes 0.99. Other types keep the
                    ' single value.
                    Select Case grdVyborka.Rows(e.RowIndex).Cells(2).Value
                        Case "КСЛ"
                            grdItog.Item(colZamok.Index, e.RowIndex).Value = grdItog.Item(colZamok.Index, e.RowIndex).Value * 2
                        Case "КСП"
                            grdItog.Item(colZamok.Index, e.RowIndex).Value = grdItog.Item(colZamok.Index, e.RowIndex).Value * 2
                        Case "КСУ-1"
                            grdItog.Item(colZamok.Index, e.RowIndex).Value = grdItog.Item(colZamok.Index, e.RowIndex).Value * 3
                        Case "КСУ-2"
                            grdItog.Item(colZamok.Index, e.RowIndex).Value = grdItog.Item(colZamok.Index, e.RowIndex).Value * 4
                    End Select
                Else
                    grdItog.Item(colZamok.Index, e.RowIndex).Value = 0
                End If
            End If
            'ИНФОРМАЦИОННО!!!
            'Расчет боковой гидроизоляции Б-1
            If e.ColumnIndex = 3 Or e.ColumnIndex = 5 Or e.ColumnIndex = 6 Or e.ColumnIndex = 7 Or e.ColumnIndex = 8 Or e.ColumnIndex = 29 Or e.ColumnIndex = 30 Or e.ColumnIndex = 31 Or e.ColumnIndex = 32 Then
                'Вычисление объема связей железобетонных элементов
                If grdData.Rows(e.RowIndex).Cells(26).Value <= 0 Then
                    grdItog.Item(colDoborBeton.Index, e.RowIndex).Value = 0
                Else
                    grdItog.Item(colDoborBeton.Index, e.RowIndex).Value = grdData.Rows(e.RowIndex).Cells(26).Value
                End If

                If grdItog.Item(colDoborBeton.Index, e.RowIndex).Value = 0 Then
                    grdItog.Item(colDoborObem.Index, e.RowIndex).Value = 0
                Else
                    ' The value in colDoborBeton times 0.000183 is rounded to 3 decimals, so 100
                    ' gives 0.0183 and the text "0.018".
                    grdItog.Item(colDoborObem.Index, e.RowIndex).Value = FormatNumber((grdItog.Item(colDoborBeton.Index, e.RowIndex).Value * 0.000183), 3)
                End If
            End If
            'Вычисление гидроизоляции наружн.
            If e.ColumnIndex = 1 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 Or e.ColumnIndex = 6 Or e.ColumnIndex = 7 Then
                ' Type "I" in cell 1 gets 0; every other type computes the outer area.
                If grdVyborka.Rows(e.RowIndex).Cells(1).Value = "I" Then
                    grdItog.Item(colGidrNar.Index, e.RowIndex).Value = 0
                Else
                    ' The outer diameter d is the ring diameter plus 80 mm. The area is the side
                    ' π·d·H plus π·(d/2)², with H = 150 mm plus cells 5, 6 and 7. For 1000, 200,
                    ' 1200 and 650: d = 1.08, H = 2.2, and π × (2.376 + 0.2916) = 8.381. Val takes a
                    ' blank cell, such as cell 5 of a well without tray, as 0.
                    diametr = (Val(grdVyborka.Rows(e.RowIndex).Cells(4).Value) + 80) / 1000
                    grdItog.Item(colGidrNar.Index, e.RowIndex).Value = PI * ((diametr * ((150 + Val(grdVyborka.Rows(e.RowIndex).Cells(5).Value) + Val(grdVyborka.Rows(e.RowIndex).Cells(6).Value) + grdVyborka.Rows(e.RowIndex).Cells(7).Value) / 1000)) + (((diametr / 2) * (diametr / 2))))
                    ' The second assignment replaces the computed number with text rounded to 3
                    ' decimals, as for the other grdItog results, for example "8.381".
                    grdItog.Item(colGidrNar.Index, e.RowIndex).Value = FormatNumber(grdItog.Item(colGidrNar.Index, e.RowIndex).Value, 3)
                End If
            End If
            'ИНФОРМАЦИОННО!!!
            'Вычисление гидроизоляции внутр. для Т - Вкл колец в колодец
            If e.ColumnIndex = 1 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 Or e.ColumnIndex = 6 Or e.ColumnIndex = 7 Then
                ' Only type "III" gets an inner area. It uses the bare ring diameter d = D / 1000
                ' and cell 6 alone as height H, so π × (d × H + d² / 4) for 1000 and 1200 is π ×
                ' (1.2 + 0.25) = 4.555. Other types get 0.
                If grdVyborka.Rows(e.RowIndex).Cells(1).Value = "III" Then
                    diametr = Val(grdVyborka.Rows(e.RowIndex).Cells(4).Value) / 1000
                    grdItog.Item(colGidrVnutr.Index, e.RowIndex).Value = PI * ((diametr * (Val(grdVyborka.Rows(e.RowIndex).Cells(6).Value) / 1000)) + (((diametr / 2) * (diametr / 2))))
                    grdItog.Item(colGidrVnutr.Index, e.RowIndex).Value = FormatNumber(grdItog.Item(colGidrVnutr.Index, e.RowIndex).Value, 3)
                Else
                    grdItog.Item(colGidrVnutr.Index, e.RowIndex).Value = 0
                End If
            End If
        End If
    End Sub

End Class
