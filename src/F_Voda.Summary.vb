' Builds a text summary of the wells when the tab captioned "Сводка" is selected. One pass over
' grdVyborka, together with the row-aligned grdItog, sums counts and quantities into the 56-slot
' itogKol array and collects one grouping label per row in oKolod. Sleeve designations from
' GilzaGrid are copied into a temporary sorted one-column grid and counted by repeatedly draining
' equal values. The totals are written line by line into rtfItog. A second pass then copies every
' non-empty line that does not end in " 0" into rtfNullItog.
Partial Public Class F_Voda
    Inherits Form

    ''' <summary>
    ''' Runs on every tab selection, but the work is guarded by the tab's caption text, so the
    ''' summary is built only while that caption reads exactly "Сводка".
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        If TabControl1.SelectedTab.Text = "Сводка" Then
            ' With no rows the whole block is skipped, and rtfItog and rtfNullItog keep whatever
            ' text they held before.
            If grdVyborka.RowCount > 0 Then
                '--------------------------------------------------------------------------------------------------------
                tsProg.Value = 0
                ' After each row the loop sets Value to i + 1, so the bar ends exactly at Maximum
                ' and never exceeds it.
                tsProg.Maximum = grdVyborka.RowCount
                tsProg.Visible = True
                lblProg.Text = "Сбор данных"
                lblProg.Visible = True
                '--------------------------------------------------------------------------------------------------------
                Dim itogKol(55) As Decimal
                ' Holds one label per row built from the column 5 and column 7 values; these are
                ' grouped later to count rows per combination.
                Dim oKolod As New List(Of String)
                '--------------------------------------------------------------------------------------------------------
                For i As Integer = 0 To grdVyborka.RowCount - 1
                    ' Every row is added, named or not, so the group counts below can add up to
                    ' more than the named-well total.
                    oKolod.Add("диаметр колодца " & grdVyborka.Rows(i).Cells(5).Value & " рабочая часть " & grdVyborka.Rows(i).Cells(7).Value)
                    ' Only the row's DefaultCellStyle.BackColor is compared with ErrColor, so a
                    ' colour set through a cell-level style does not add to this count.
                    If grdVyborka.Rows(i).DefaultCellStyle.BackColor = ErrColor Then itogKol(0) += 1
                    ' Trim turns Nothing into an empty string, so empty, blank or whitespace-only
                    ' name cells are not counted as wells.
                    If Len(Trim(grdVyborka.Rows(i).Cells(0).Value)) > 0 Then itogKol(1) += 1
                    For i4 As Integer = 13 To 41
                        ' Column i4 lands in slot i4 - 11, e.g. column 13 goes to slot 2 and
                        ' column 41 to slot 30. Non-numeric or empty cells are skipped, and
                        ' numeric strings are added after late-bound conversion.
                        If IsNumeric(grdVyborka.Rows(i).Cells(i4).Value) Then itogKol(i4 - 11) += grdVyborka.Rows(i).Cells(i4).Value
                    Next
                    ' Only exact "Л", "Т" or "ТМ" values are counted; any other value, including
                    ' an empty cell, adds nothing, so the hatch total can be lower than the row
                    ' count.
                    Select Case grdVyborka.Rows(i).Cells(43).Value
                        Case "Л"
                            itogKol(31) += 1
                        Case "Т"
                            itogKol(32) += 1
                        Case "ТМ"
                            itogKol(33) += 1
                    End Select
                    ' grdItog is read with the same row index i as grdVyborka, so its rows must
                    ' follow the same order and number at least as many. Item takes the column
                    ' index first, then the row.
                    If IsNumeric(grdItog.Item(colOtmostB.Index, i).Value) Then itogKol(34) += grdItog.Item(colOtmostB.Index, i).Value
                    If IsNumeric(grdItog.Item(colOtmostS.Index, i).Value) Then itogKol(35) += grdItog.Item(colOtmostS.Index, i).Value
                    If IsNumeric(grdItog.Item(colDoborObem.Index, i).Value) Then itogKol(36) += grdItog.Item(colDoborObem.Index, i).Value
                    If IsNumeric(grdItog.Item(colRBeton.Index, i).Value) Then itogKol(37) += grdItog.Item(colRBeton.Index, i).Value
                    If IsNumeric(grdItog.Item(colLotokM.Index, i).Value) Then itogKol(38) += grdItog.Item(colLotokM.Index, i).Value
                    If IsNumeric(grdItog.Item(colBetonKol.Index, i).Value) Then itogKol(39) += grdItog.Item(colBetonKol.Index, i).Value
                    If IsNumeric(grdItog.Item(colPesokKol.Index, i).Value) Then itogKol(40) += grdItog.Item(colPesokKol.Index, i).Value
                    If IsNumeric(grdItog.Item(colGidrNar.Index, i).Value) Then itogKol(41) += grdItog.Item(colGidrNar.Index, i).Value
                    If IsNumeric(grdItog.Item(colGidrVnutr.Index, i).Value) Then itogKol(42) += grdItog.Item(colGidrVnutr.Index, i).Value
                    If IsNumeric(grdItog.Item(colZamok.Index, i).Value) Then itogKol(43) += grdItog.Item(colZamok.Index, i).Value
                    If IsNumeric(grdItog.Item(colRStal.Index, i).Value) Then itogKol(44) += grdItog.Item(colRStal.Index, i).Value
                    If IsNumeric(grdItog.Item(colMassaS.Index, i).Value) Then itogKol(45) += grdItog.Item(colMassaS.Index, i).Value
                    If IsNumeric(grdItog.Item(colSkobaM.Index, i).Value) Then itogKol(46) += grdItog.Item(colSkobaM.Index, i).Value
                    ' Slot 47 comes from grdVyborka column 45 rather than from grdItog, and is
                    ' printed as the connecting-element mass.
                    If IsNumeric(grdVyborka.Rows(i).Cells(45).Value) Then itogKol(47) += grdVyborka.Rows(i).Cells(45).Value
                    If IsNumeric(grdItog.Item(colMS1.Index, i).Value) Then itogKol(48) += grdItog.Item(colMS1.Index, i).Value
                    If IsNumeric(grdItog.Item(colMS2.Index, i).Value) Then itogKol(49) += grdItog.Item(colMS2.Index, i).Value
                    If IsNumeric(grdItog.Item(colMS3.Index, i).Value) Then itogKol(50) += grdItog.Item(colMS3.Index, i).Value
                    If IsNumeric(grdItog.Item(colMS4.Index, i).Value) Then itogKol(51) += grdItog.Item(colMS4.Index, i).Value
                    If IsNumeric(grdItog.Item(colMS5.Index, i).Value) Then itogKol(52) += grdItog.Item(colMS5.Index, i).Value
                    If IsNumeric(grdItog.Item(colMS6.Index, i).Value) Then itogKol(53) += grdItog.Item(colMS6.Index, i).Value
                    If IsNumeric(grdItog.Item(colMS7.Index, i).Value) Then itogKol(54) += grdItog.Item(colMS7.Index, i).Value
                    If IsNumeric(grdItog.Item(colMS8.Index, i).Value) Then itogKol(55) += grdItog.Item(colMS8.Index, i).Value
                    tsProg.Value = i + 1
                Next
                '--------------------------------------------------------------------------------------------------------
                Dim grdGilzaSort As New DataGridView
                Dim colGilzaSort As New DataGridViewTextBoxColumn
                ' ColumnCount is still 0 at this point, so the column is named "Column0".
                colGilzaSort.Name = "Column" & grdGilzaSort.ColumnCount
                grdGilzaSort.Columns.Add(colGilzaSort)
                ' Without the placeholder new row, RowCount equals the number of real entries,
                ' which the draining loop below needs in order to reach zero.
                grdGilzaSort.AllowUserToAddRows = False
                '--------------------------------------------------------------------------------------------------------
                For i As Integer = 0 To GilzaGrid.RowCount - 1
                    ' Columns 1–3 of each GilzaGrid row may each hold a designation. In VB,
                    ' Nothing compared with "" is equal, so empty cells of either kind are
                    ' skipped.
                    If GilzaGrid.Rows(i).Cells(1).Value <> "" Then grdGilzaSort.Rows.Add(GilzaGrid.Rows(i).Cells(1).Value)
                    If GilzaGrid.Rows(i).Cells(2).Value <> "" Then grdGilzaSort.Rows.Add(GilzaGrid.Rows(i).Cells(2).Value)
                    If GilzaGrid.Rows(i).Cells(3).Value <> "" Then grdGilzaSort.Rows.Add(GilzaGrid.Rows(i).Cells(3).Value)
                Next
                ' The ascending sort sets the order of the printed sleeve lines, because the loop
                ' below always takes row 0 as the next key.
                grdGilzaSort.Sort(grdGilzaSort.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                '--------------------------------------------------------------------------------------------------------
                rtfItog.Text = "Обнаружено ошибок - " & itogKol(0)
                rtfItog.Text &= vbCrLf & "Всего колодцев (колодец должен иметь имя) - " & itogKol(1)
                rtfItog.Text &= vbCrLf & "Из них диаметром:"
                rtfItog.Text &= vbCrLf & vbTab & "1000мм - " & itogKol(2)
                rtfItog.Text &= vbCrLf & vbTab & "1500мм - " & itogKol(3)
                rtfItog.Text &= vbCrLf & vbTab & "2000мм - " & itogKol(4)
                rtfItog.Text &= vbCrLf & "Из них диаметром при высоте рабочей части:"
                ' GroupBy keeps first-appearance order and Count gives the size of each group. For
                ' example, labels A, B, A yield "A - 2" and then "B - 1".
                Dim CountsByType As IEnumerable(Of Tuple(Of String, Integer)) = oKolod.GroupBy(Function(value) value, Function(value) value, Function(value, o) Tuple.Create(value, o)).Select(Function(s) New Tuple(Of String, Integer)(s.Item1, s.Item2.Count()))
                For Each k As Tuple(Of String, Integer) In CountsByType
                    rtfItog.Text &= vbCrLf & vbTab & k.Item1 & " - " & k.Item2
                Next
                rtfItog.Text &= vbCrLf & "Потребность в сборных железобетонных элементах:"
                rtfItog.Text &= vbCrLf & "   Днище:"
                ' The bottom-slab lines reprint slots 2–4, so they always equal the diameter
                ' counts printed above.
                rtfItog.Text &= vbCrLf & vbTab & "ПН10 - " & itogKol(2)
                rtfItog.Text &= vbCrLf & vbTab & "ПН15 - " & itogKol(3)
                rtfItog.Text &= vbCrLf & vbTab & "ПН20 - " & itogKol(4)
                ' Because + binds tighter than &, the three slots are summed before the result is
                ' appended to the text.
                rtfItog.Text &= vbCrLf & vbTab & "      Всего - " & itogKol(2) + itogKol(3) + itogKol(4)
                rtfItog.Text &= vbCrLf & "   Рабочая часть:"
                rtfItog.Text &= vbCrLf & vbTab & "КС10.6 - " & itogKol(5)
                rtfItog.Text &= vbCrLf & vbTab & "КС10.9 - " & itogKol(6)
                rtfItog.Text &= vbCrLf & vbTab & "КС10.9а - " & itogKol(7)
                rtfItog.Text &= vbCrLf & vbTab & "КС15.6 - " & itogKol(8)
                rtfItog.Text &= vbCrLf & vbTab & "КС15.6б - " & itogKol(9)
                rtfItog.Text &= vbCrLf & vbTab & "КС15.9 - " & itogKol(10)
                rtfItog.Text &= vbCrLf & vbTab & "КС15.9а - " & itogKol(11)
                rtfItog.Text &= vbCrLf & vbTab & "КС15.9б - " & itogKol(12)
                rtfItog.Text &= vbCrLf & vbTab & "КС20.6 - " & itogKol(13)
                rtfItog.Text &= vbCrLf & vbTab & "КС20.6б - " & itogKol(14)
                rtfItog.Text &= vbCrLf & vbTab & "КС20.9 - " & itogKol(15)
                rtfItog.Text &= vbCrLf & vbTab & "КС20.9б - " & itogKol(16)
                rtfItog.Text &= vbCrLf & vbTab & "      Всего - " & itogKol(5) + itogKol(6) + itogKol(7) + itogKol(8) + itogKol(9) + itogKol(10) + itogKol(11) + itogKol(12) + itogKol(13) + itogKol(14) + itogKol(15) + itogKol(16)
                rtfItog.Text &= vbCrLf & "   Перекрытие:"
                rtfItog.Text &= vbCrLf & vbTab & "ПП10-1 - " & itogKol(17)
                rtfItog.Text &= vbCrLf & vbTab & "ПП10-2 - " & itogKol(18)
                rtfItog.Text &= vbCrLf & vbTab & "1ПП15-1 - " & itogKol(19)
                rtfItog.Text &= vbCrLf & vbTab & "1ПП15-2 - " & itogKol(20)
                rtfItog.Text &= vbCrLf & vbTab & "2ПП15-1 - " & itogKol(21)
                rtfItog.Text &= vbCrLf & vbTab & "2ПП15-2 - " & itogKol(22)
                rtfItog.Text &= vbCrLf & vbTab & "1ПП20-1 - " & itogKol(23)
                rtfItog.Text &= vbCrLf & vbTab & "1ПП20-2 - " & itogKol(24)
                rtfItog.Text &= vbCrLf & vbTab & "2ПП20-1 - " & itogKol(25)
                rtfItog.Text &= vbCrLf & vbTab & "2ПП20-2 - " & itogKol(26)
                rtfItog.Text &= vbCrLf & vbTab & "      Всего - " & itogKol(17) + itogKol(18) + itogKol(19) + itogKol(20) + itogKol(21) + itogKol(22) + itogKol(23) + itogKol(24) + itogKol(25) + itogKol(26)
                rtfItog.Text &= vbCrLf & "   Горловина:"
                rtfItog.Text &= vbCrLf & vbTab & "К06 - " & itogKol(27)
                rtfItog.Text &= vbCrLf & vbTab & "ПД6 - " & itogKol(28)
                rtfItog.Text &= vbCrLf & vbTab & "КС7.3-с - " & itogKol(29)
                rtfItog.Text &= vbCrLf & vbTab & "КС7.9-с - " & itogKol(30)
                rtfItog.Text &= vbCrLf & "   Тип люка:"
                rtfItog.Text &= vbCrLf & vbTab & "Люк Л(А15)-К - " & itogKol(31)
                rtfItog.Text &= vbCrLf & vbTab & "Люк Т(С250)-К - " & itogKol(32)
                rtfItog.Text &= vbCrLf & vbTab & "Люк ТМ(Д400)-К - " & itogKol(33)
                rtfItog.Text &= vbCrLf & vbTab & "      Всего - " & itogKol(31) + itogKol(32) + itogKol(33)
                rtfItog.Text &= vbCrLf & "Отмостка вокруг горловины:"
                ' These labels come from the grdItog column headers, so renaming a header changes
                ' both the report wording and the lines the zero filter below examines.
                rtfItog.Text &= vbCrLf & vbTab & colOtmostB.HeaderText & " - " & itogKol(34)
                rtfItog.Text &= vbCrLf & vbTab & colOtmostS.HeaderText & " - " & itogKol(35)
                rtfItog.Text &= vbCrLf & "Расход бетона:"
                rtfItog.Text &= vbCrLf & vbTab & colDoborObem.HeaderText & " - " & itogKol(36)
                rtfItog.Text &= vbCrLf & vbTab & colRBeton.HeaderText & " (объём на сборные ж/б элементы) - " & itogKol(37)
                rtfItog.Text &= vbCrLf & vbTab & colLotokM.HeaderText & " - " & itogKol(38)
                rtfItog.Text &= vbCrLf & vbTab & colBetonKol.HeaderText & " - " & itogKol(39)
                rtfItog.Text &= vbCrLf & vbTab & colPesokKol.HeaderText & " - " & itogKol(40)
                rtfItog.Text &= vbCrLf & "Гидроизоляция:"
                rtfItog.Text &= vbCrLf & vbTab & colGidrNar.HeaderText & " - " & itogKol(41)
                rtfItog.Text &= vbCrLf & vbTab & colGidrVnutr.HeaderText & " - " & itogKol(42)
                rtfItog.Text &= vbCrLf & vbTab & colZamok.HeaderText & " - " & itogKol(43)
                rtfItog.Text &= vbCrLf & "Расход стали:"
                rtfItog.Text &= vbCrLf & vbTab & colRStal.HeaderText & " (объём на сборные ж/б элементы) - " & itogKol(44)
                rtfItog.Text &= vbCrLf & vbTab & colMassaS.HeaderText & " - " & itogKol(45)
                rtfItog.Text &= vbCrLf & vbTab & colSkobaM.HeaderText & " - " & itogKol(46)
                ' Slot 47 is printed with a fixed caption, and the eight MS columns listed after
                ' it are shown as its breakdown.
                rtfItog.Text &= vbCrLf & vbTab & "Соединительные элементы, кг - " & itogKol(47)
                rtfItog.Text &= vbCrLf & "Из них:"
                rtfItog.Text &= vbCrLf & vbTab & colMS1.HeaderText & " - " & itogKol(48)
                rtfItog.Text &= vbCrLf & vbTab & colMS2.HeaderText & " - " & itogKol(49)
                rtfItog.Text &= vbCrLf & vbTab & colMS3.HeaderText & " - " & itogKol(50)
                rtfItog.Text &= vbCrLf & vbTab & colMS4.HeaderText & " - " & itogKol(51)
                rtfItog.Text &= vbCrLf & vbTab & colMS5.HeaderText & " - " & itogKol(52)
                rtfItog.Text &= vbCrLf & vbTab & colMS6.HeaderText & " - " & itogKol(53)
                rtfItog.Text &= vbCrLf & vbTab & colMS7.HeaderText & " - " & itogKol(54)
                rtfItog.Text &= vbCrLf & vbTab & colMS8.HeaderText & " - " & itogKol(55)
                rtfItog.Text &= vbCrLf & "Гильзы для пропуска боковых труб (вне лотка):"
                ' Each pass removes at least row 0, whose value is nz itself, so the loop always
                ' ends. For example, sorted a, a, b yields "a - 2 шт." and then "b - 1 шт.".
                Do While grdGilzaSort.RowCount <> 0
                    Dim nz As String = grdGilzaSort.Rows(0).Cells(0).Value
                    Dim nzCount As Integer = 0
                    ' The loop walks backwards so that RemoveAt does not shift rows that have not
                    ' been visited yet.
                    For x = grdGilzaSort.RowCount - 1 To 0 Step -1
                        If grdGilzaSort.Rows(x).Cells(0).Value = nz Then
                            nzCount += 1
                            grdGilzaSort.Rows.RemoveAt(x)
                        End If
                    Next
                    rtfItog.Text &= vbCrLf & vbTab & nz & " - " & nzCount & " шт."
                Loop
                grdGilzaSort = Nothing
                colGilzaSort = Nothing
                '--------------------------------------------------------------------------------------------------------
                tsProg.Visible = False
                lblProg.Visible = False
                '--------------------------------------------------------------------------------------------------------
                rtfNullItog.Text = ""
                For Each str As String In rtfItog.Lines
                    If Len(str) > 0 Then
                        ' Mid starting at Len - 1 returns the last two characters. "ПН10 - 0" ends
                        ' in " 0" and is dropped, while "ПН10 - 10" ends in "10" and is kept;
                        ' headings ending in ":" and sleeve lines ending in "шт." always survive.
                        If Mid(str, Len(str) - 1) <> " 0" Then
                            rtfNullItog.Text &= str & vbCrLf
                        End If
                    End If
                Next
                '--------------------------------------------------------------------------------------------------------
            End If
        End If
    End Sub

End Class
