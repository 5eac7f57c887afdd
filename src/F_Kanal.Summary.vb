' Builds a plain-text totals report when the tab whose text is "Сводка" is selected, reading the
' rows of grdVyborka and the rows of grdItog at the same index. During one pass over the rows,
' counts and sums go into a single Decimal array with a fixed slot per report line, and a list of
' labels is filled for later grouping. GilzaGrid entries are gathered separately into a hidden
' grid that is sorted and counted per distinct value. The totals are then written in a fixed order
' into rtfItog. rtfNullItog is derived from rtfItog's lines by dropping the ones ending in " 0".
' tsProg and lblProg are shown only while the rows are read.
Partial Public Class F_Kanal
    Inherits Form

    ''' <summary>
    ''' Runs on every tab switch, so grpFormula's visibility is reset each time, while the report is
    ''' rebuilt only for the "Сводка" tab and only when grdVyborka has rows; with no rows the
    ''' previous report text stays unchanged.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        If TabControl1.SelectedTab.TabIndex = 2 Then
            grpFormula.Visible = True
        Else
            grpFormula.Visible = False
        End If
        If TabControl1.SelectedTab.Text = "Сводка" Then
            If grdVyborka.RowCount > 0 Then
                ' Maximum equals the row count and Value is set to i + 1 after each row, so the
                ' bar reaches full exactly on the last row.
                tsProg.Value = 0
                tsProg.Maximum = grdVyborka.RowCount
                tsProg.Visible = True
                lblProg.Text = "Сбор данных"
                lblProg.Visible = True
                ' Slots 0 to 50 each back one report line: 0 errors, 1 named rows, 2 to 24 summed
                ' element columns, 25 to 27 hatch types, 28 to 50 grdItog sums plus cell 36 of
                ' grdVyborka in slot 42.
                Dim itogKol(50) As Decimal
                ' Holds one label per row (diameter from cell 4, working part from cell 6) so that
                ' identical combinations can be grouped and counted after the loop.
                Dim vid As New List(Of String)
                For i = 0 To grdVyborka.RowCount - 1
                    vid.Add("диаметр колодца " & grdVyborka.Rows(i).Cells(4).Value & " рабочая часть " & grdVyborka.Rows(i).Cells(6).Value)
                    ' A row counts as an error only when its whole-row back colour equals
                    ' ErrColor; a colour set on individual cells is not seen here.
                    If grdVyborka.Rows(i).DefaultCellStyle.BackColor = ErrColor Then
                        itogKol(0) += 1
                    End If
                    ' Only rows with a non-blank name in cell 0 add to the well total, while every
                    ' row still adds to all the other sums.
                    If Len(Trim(grdVyborka.Rows(i).Cells(0).Value)) > 0 Then
                        itogKol(1) += 1
                    End If
                    ' Cells 10 to 32 map to slots 2 to 24 through j - 8, e.g. cell 10 goes to slot
                    ' 2 (printed as 1000мм and ПН10) and cell 32 to slot 24 (КС7.9-с); non-numeric
                    ' or empty cells are skipped, not treated as errors.
                    For j = 10 To 32
                        If IsNumeric(grdVyborka.Rows(i).Cells(j).Value) Then
                            itogKol(j - 8) += grdVyborka.Rows(i).Cells(j).Value
                        End If
                    Next
                    ' Any hatch-type value other than these three strings is counted in no slot,
                    ' so the hatch total can be smaller than the number of rows.
                    Select Case grdVyborka.Rows(i).Cells(34).Value
                        Case "Л"
                            itogKol(25) += 1
                        Case "Т"
                            itogKol(26) += 1
                        Case "ТМ"
                            itogKol(27) += 1
                    End Select
                    ' grdItog is indexed by the grdVyborka row number, so grdItog must have at
                    ' least as many rows, in the same order; the IsNumeric guards leave blanks and
                    ' text out of the sums.
                    If IsNumeric(grdItog(colOtmostB.Index, i).Value) Then itogKol(28) += grdItog(colOtmostB.Index, i).Value
                    If IsNumeric(grdItog(colOtmostS.Index, i).Value) Then itogKol(29) += grdItog(colOtmostS.Index, i).Value
                    If IsNumeric(grdItog(colDoborObem.Index, i).Value) Then itogKol(30) += grdItog(colDoborObem.Index, i).Value
                    If IsNumeric(grdItog(colRBeton.Index, i).Value) Then itogKol(31) += grdItog(colRBeton.Index, i).Value
                    If IsNumeric(grdItog(colLotokB.Index, i).Value) Then itogKol(32) += grdItog(colLotokB.Index, i).Value
                    If IsNumeric(grdItog(colLotokM.Index, i).Value) Then itogKol(33) += grdItog(colLotokM.Index, i).Value
                    If IsNumeric(grdItog(colBetonKol.Index, i).Value) Then itogKol(34) += grdItog(colBetonKol.Index, i).Value
                    If IsNumeric(grdItog(colPesokKol.Index, i).Value) Then itogKol(35) += grdItog(colPesokKol.Index, i).Value
                    If IsNumeric(grdItog(colGidrNar.Index, i).Value) Then itogKol(36) += grdItog(colGidrNar.Index, i).Value
                    If IsNumeric(grdItog(colGidrVnutr.Index, i).Value) Then itogKol(37) += grdItog(colGidrVnutr.Index, i).Value
                    If IsNumeric(grdItog(colZamok.Index, i).Value) Then itogKol(38) += grdItog(colZamok.Index, i).Value
                    If IsNumeric(grdItog(colRStal.Index, i).Value) Then itogKol(39) += grdItog(colRStal.Index, i).Value
                    If IsNumeric(grdItog(colMassaS.Index, i).Value) Then itogKol(40) += grdItog(colMassaS.Index, i).Value
                    If IsNumeric(grdItog(colSkobaM.Index, i).Value) Then itogKol(41) += grdItog(colSkobaM.Index, i).Value
                    ' Slot 42 is the only sum in this block taken from grdVyborka (cell 36) rather
                    ' than grdItog, and it is printed as the connecting elements total.
                    If IsNumeric(grdVyborka.Rows(i).Cells(36).Value) Then itogKol(42) += grdVyborka.Rows(i).Cells(36).Value
                    If IsNumeric(grdItog(colMS1.Index, i).Value) Then itogKol(43) += grdItog(colMS1.Index, i).Value
                    If IsNumeric(grdItog(colMS2.Index, i).Value) Then itogKol(44) += grdItog(colMS2.Index, i).Value
                    If IsNumeric(grdItog(colMS3.Index, i).Value) Then itogKol(45) += grdItog(colMS3.Index, i).Value
                    If IsNumeric(grdItog(colMS4.Index, i).Value) Then itogKol(46) += grdItog(colMS4.Index, i).Value
                    If IsNumeric(grdItog(colMS5.Index, i).Value) Then itogKol(47) += grdItog(colMS5.Index, i).Value
                    If IsNumeric(grdItog(colMS6.Index, i).Value) Then itogKol(48) += grdItog(colMS6.Index, i).Value
                    If IsNumeric(grdItog(colMS7.Index, i).Value) Then itogKol(49) += grdItog(colMS7.Index, i).Value
                    If IsNumeric(grdItog(colMS8.Index, i).Value) Then itogKol(50) += grdItog(colMS8.Index, i).Value
                    tsProg.Value = i + 1
                Next
                ' A grid that is never shown, used only as a sortable buffer for the sleeve names;
                ' its single column is named "Column0" because ColumnCount is still zero at that
                ' point.
                Dim grdGilzaItog As New DataGridView
                Dim clmnItogGilza As New DataGridViewTextBoxColumn
                clmnItogGilza.Name = "Column" & grdGilzaItog.ColumnCount
                grdGilzaItog.Columns.Add(clmnItogGilza)
                ' Turning off the new-row placeholder keeps RowCount equal to the real entries,
                ' which the counting loop below depends on to terminate.
                grdGilzaItog.AllowUserToAddRows = False
                ' Cells 1 to 3 of each GilzaGrid row may each hold a sleeve name, and each
                ' non-empty one becomes a separate row to be counted.
                For i = 0 To GilzaGrid.RowCount - 1
                    If GilzaGrid.Rows(i).Cells(1).Value <> "" Then
                        grdGilzaItog.Rows.Add(GilzaGrid.Rows(i).Cells(1).Value)
                    End If
                    If GilzaGrid.Rows(i).Cells(2).Value <> "" Then
                        grdGilzaItog.Rows.Add(GilzaGrid.Rows(i).Cells(2).Value)
                    End If
                    If GilzaGrid.Rows(i).Cells(3).Value <> "" Then
                        grdGilzaItog.Rows.Add(GilzaGrid.Rows(i).Cells(3).Value)
                    End If
                Next
                ' Sorting ascending makes the counted groups below come out in alphabetical order,
                ' since each round takes the first remaining row.
                grdGilzaItog.Sort(grdGilzaItog.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)
                rtfItog.Text = "Обнаружено ошибок - " & itogKol(0)
                rtfItog.Text += vbNewLine & "Всего колодцев (колодец должен иметь имя) - " & itogKol(1)
                rtfItog.Text += vbNewLine & "Из них диаметром:"
                rtfItog.Text += vbNewLine & vbTab & "1000мм - " & itogKol(2)
                rtfItog.Text += vbNewLine & vbTab & "1500мм - " & itogKol(3)
                rtfItog.Text += vbNewLine & vbTab & "2000мм - " & itogKol(4)
                rtfItog.Text += vbNewLine & vbTab & "2500мм - " & itogKol(5)
                rtfItog.Text += vbNewLine & "Из них диаметром при высоте рабочей части:"
                ' Groups the labels and counts each group; groups appear in the order their label
                ' first occurs in grdVyborka, e.g. three rows with label A and one with B give "A
                ' - 3" then "B - 1".
                Dim q = From value In vid
                        Group By value
                    Into Group
                Select Value, Count = Group.Count()
                For Each value In q
                    rtfItog.Text += vbNewLine & vbTab & value.Value & " - " & value.Count
                Next
                rtfItog.Text += vbNewLine & "Потребность в сборных железобетонных элементах:"
                rtfItog.Text += vbNewLine & "   Днище:"
                ' The base slabs reuse slots 2 to 5, so each base count equals the per-diameter
                ' sum printed above.
                rtfItog.Text += vbNewLine & vbTab & "ПН10 - " & itogKol(2)
                rtfItog.Text += vbNewLine & vbTab & "ПН15 - " & itogKol(3)
                rtfItog.Text += vbNewLine & vbTab & "ПН20 - " & itogKol(4)
                rtfItog.Text += vbNewLine & vbTab & "ПН25 - " & itogKol(5)
                ' The printed totals are computed here from the individual slots; the neck group
                ' has no total line.
                rtfItog.Text += vbNewLine & vbTab & "      Всего - " & (itogKol(2) + itogKol(3) + itogKol(4) + itogKol(5))
                rtfItog.Text += vbNewLine & "   Рабочая часть:"
                rtfItog.Text += vbNewLine & vbTab & "КС10.6 - " & itogKol(6)
                rtfItog.Text += vbNewLine & vbTab & "КС10.9 - " & itogKol(7)
                rtfItog.Text += vbNewLine & vbTab & "КС15.6 - " & itogKol(8)
                rtfItog.Text += vbNewLine & vbTab & "КС15.9 - " & itogKol(9)
                rtfItog.Text += vbNewLine & vbTab & "КС20.6 - " & itogKol(10)
                rtfItog.Text += vbNewLine & vbTab & "КС20.9 - " & itogKol(11)
                rtfItog.Text += vbNewLine & vbTab & "КС25.6 - " & itogKol(12)
                rtfItog.Text += vbNewLine & vbTab & "КС25.9 - " & itogKol(13)
                rtfItog.Text += vbNewLine & vbTab & "      Всего - " & (itogKol(6) + itogKol(7) + itogKol(8) + itogKol(9) + itogKol(10) + itogKol(11) + itogKol(12) + itogKol(13))
                rtfItog.Text += vbNewLine & "   Перекрытие:"
                rtfItog.Text += vbNewLine & vbTab & "ПП10-1 - " & itogKol(14)
                rtfItog.Text += vbNewLine & vbTab & "ПП10-2 - " & itogKol(15)
                rtfItog.Text += vbNewLine & vbTab & "1ПП15-1 - " & itogKol(16)
                rtfItog.Text += vbNewLine & vbTab & "1ПП15-2 - " & itogKol(17)
                rtfItog.Text += vbNewLine & vbTab & "1ПП20-1 - " & itogKol(18)
                rtfItog.Text += vbNewLine & vbTab & "1ПП20-2 - " & itogKol(19)
                rtfItog.Text += vbNewLine & vbTab & "1ПП25-2 - " & itogKol(20)
                rtfItog.Text += vbNewLine & vbTab & "      Всего - " & (itogKol(14) + itogKol(15) + itogKol(16) + itogKol(17) + itogKol(18) + itogKol(19) + itogKol(20))
                rtfItog.Text += vbNewLine & "   Горловина:"
                rtfItog.Text += vbNewLine & vbTab & "К06 - " & itogKol(21)
                rtfItog.Text += vbNewLine & vbTab & "ПД6 - " & itogKol(22)
                rtfItog.Text += vbNewLine & vbTab & "КС7.3-с - " & itogKol(23)
                rtfItog.Text += vbNewLine & vbTab & "КС7.9-с - " & itogKol(24)
                rtfItog.Text += vbNewLine & "   Тип люка:"
                rtfItog.Text += vbNewLine & vbTab & "Люк Л(А15)-К - " & itogKol(25)
                rtfItog.Text += vbNewLine & vbTab & "Люк Т(С250)-К - " & itogKol(26)
                rtfItog.Text += vbNewLine & vbTab & "Люк ТМ(Д400)-К - " & itogKol(27)
                rtfItog.Text += vbNewLine & vbTab & "      Всего - " & (itogKol(25) + itogKol(26) + itogKol(27))
                rtfItog.Text += vbNewLine & "Отмостка вокруг горловины:"
                ' Labels for these lines come from the grdItog column headers, so renaming a
                ' header changes the report text too.
                rtfItog.Text += vbNewLine & vbTab & colOtmostB.HeaderText & " - " & itogKol(28)
                rtfItog.Text += vbNewLine & vbTab & colOtmostS.HeaderText & " - " & itogKol(29)
                rtfItog.Text += vbNewLine & "Расход бетона:"
                rtfItog.Text += vbNewLine & vbTab & colDoborObem.HeaderText & " - " & itogKol(30)
                rtfItog.Text += vbNewLine & vbTab & colRBeton.HeaderText & " (объём на сборные ж/б элементы) - " & itogKol(31)
                rtfItog.Text += vbNewLine & vbTab & colLotokB.HeaderText & " - " & itogKol(32)
                rtfItog.Text += vbNewLine & vbTab & colLotokM.HeaderText & " - " & itogKol(33)
                rtfItog.Text += vbNewLine & vbTab & colBetonKol.HeaderText & " - " & itogKol(34)
                rtfItog.Text += vbNewLine & vbTab & colPesokKol.HeaderText & " - " & itogKol(35)
                rtfItog.Text += vbNewLine & "Гидроизоляция:"
                rtfItog.Text += vbNewLine & vbTab & colGidrNar.HeaderText & " - " & itogKol(36)
                rtfItog.Text += vbNewLine & vbTab & colGidrVnutr.HeaderText & " - " & itogKol(37)
                rtfItog.Text += vbNewLine & vbTab & colZamok.HeaderText & " - " & itogKol(38)
                rtfItog.Text += vbNewLine & "Расход стали:"
                rtfItog.Text += vbNewLine & vbTab & colRStal.HeaderText & " (объём на сборные ж/б элементы) - " & itogKol(39)
                rtfItog.Text += vbNewLine & vbTab & colMassaS.HeaderText & " - " & itogKol(40)
                rtfItog.Text += vbNewLine & vbTab & colSkobaM.HeaderText & " - " & itogKol(41)
                rtfItog.Text += vbNewLine & vbTab & "Соединительные элементы, кг - " & itogKol(42)
                rtfItog.Text += vbNewLine & "Из них:"
                rtfItog.Text += vbNewLine & vbTab & colMS1.HeaderText & " - " & itogKol(43)
                rtfItog.Text += vbNewLine & vbTab & colMS2.HeaderText & " - " & itogKol(44)
                rtfItog.Text += vbNewLine & vbTab & colMS3.HeaderText & " - " & itogKol(45)
                rtfItog.Text += vbNewLine & vbTab & colMS4.HeaderText & " - " & itogKol(46)
                rtfItog.Text += vbNewLine & vbTab & colMS5.HeaderText & " - " & itogKol(47)
                rtfItog.Text += vbNewLine & vbTab & colMS6.HeaderText & " - " & itogKol(48)
                rtfItog.Text += vbNewLine & vbTab & colMS7.HeaderText & " - " & itogKol(49)
                rtfItog.Text += vbNewLine & vbTab & colMS8.HeaderText & " - " & itogKol(50)
                rtfItog.Text += vbNewLine & "Гильзы для пропуска боковых труб (вне лотка):"
                ' Each round takes the first remaining name, removes every row equal to it and
                ' prints the count, until the grid is empty; e.g. A, A, B gives "A - 2 шт." and
                ' then "B - 1 шт.".
                While grdGilzaItog.RowCount <> 0
                    Dim nz As String = grdGilzaItog.Rows(0).Cells(0).Value
                    Dim nzCount As Integer = 0
                    ' Removal runs from the last index down so that deleting a row never shifts
                    ' the rows still to be checked.
                    For j = grdGilzaItog.RowCount - 1 To 0 Step -1
                        If grdGilzaItog.Rows(j).Cells(0).Value = nz Then
                            nzCount += 1
                            grdGilzaItog.Rows.RemoveAt(j)
                        End If
                    Next
                    rtfItog.Text += vbNewLine & vbTab & nz & " - " & nzCount & " шт."
                End While
                grdGilzaItog = Nothing
                clmnItogGilza = Nothing
                tsProg.Visible = False
                lblProg.Visible = False
                ' Rebuilt from the finished rtfItog text, so it must run after every line above
                ' has been appended.
                rtfNullItog.Text = ""
                For Each a In rtfItog.Lines
                    If Len(a) > 0 Then
                        ' Keeps a line unless its last two characters are " 0", e.g. "ПН10 - 0" is
                        ' dropped while "ПН10 - 10" and heading lines such as "Расход стали:" are
                        ' kept.
                        If Mid(a, Len(a) - 1) <> " 0" Then
                            rtfNullItog.Text += a & vbNewLine
                        End If
                    End If
                Next
            End If
        End If
    End Sub
End Class
