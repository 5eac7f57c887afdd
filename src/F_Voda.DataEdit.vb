' Recomputes one row of grdData after a cell edit and passes the results to grdVyborka, GilzaGrid,
' grdBetonStal and grdItog at the same row index. The edited column decides which lookup branch
' runs, and each branch fills dependent cells from fixed tables. The steps after those branches
' run on every edit. They turn columns 7, 18, 16 and 10 into a height budget and fill it with 80,
' 300 and 900 elements plus the fixed parts in columns 22, 27 and 28. They then write the counts,
' totals and remainder. The list validCM lives outside the handler and is replaced only when
' column 11 is edited, so the column 12 check uses the list from the most recent node-type edit,
' whichever row that was in; CommitCellValue is called last, after every derived cell is written.
Partial Public Class F_Voda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are reached both through CurrentCell.RowIndex and through e.RowIndex, and the code
    ''' treats them as the same row. The edited column is also read from CurrentCell, not from the
    ''' event arguments.
    ''' </summary>
    Private Sub grdData_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdData.CellEndEdit
        ' Any statement that throws is skipped, and execution goes on with the next one. Examples
        ' are a companion grid with no row at e.RowIndex, a non-numeric text in arithmetic, or
        ' Nothing in a comparison. A failed step leaves its target cell as it was, while the later
        ' steps still run.
        On Error Resume Next
        ' The branches below that depend on col test different values, so at most one of them runs
        ' per edit. The budget, stacking and coefficient steps at the end run whatever column was
        ' edited.
        Dim col As Integer = grdData.CurrentCell.ColumnIndex
        Dim stackHeight As Integer
        Dim h As Integer
        Dim Inc80 As Integer

        ' Node types ending in "г" set the checkbox in column 9 to True, and the others set it to
        ' False. Several types share one settings list: У-2 and У-2а use U2, У-6г to У-8г use U6,
        ' and У-9 to У-16г use U9. A value not listed here leaves column 9 and validCM unchanged.
        If col = 11 Then
            Select Case grdData.CurrentCell.Value
                Case "У-1"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U1
                Case "У-2"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U2
                Case "У-2а"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U2
                Case "У-3"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U3
                Case "У-4г"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = True
                    validCM = My.Settings.U4
                Case "У-5"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U5
                Case "У-6г"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = True
                    validCM = My.Settings.U6
                Case "У-7"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U6
                Case "У-8г"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = True
                    validCM = My.Settings.U6
                Case "У-9"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U9
                Case "У-10г"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = True
                    validCM = My.Settings.U9
                Case "У-11"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U9
                Case "У-12г"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = True
                    validCM = My.Settings.U9
                Case "У-13"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U9
                Case "У-14г"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = True
                    validCM = My.Settings.U9
                Case "У-15"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = False
                    validCM = My.Settings.U9
                Case "У-16г"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(9).Value = True
                    validCM = My.Settings.U9
            End Select
            ' The node type is copied to grdVyborka column 4 even when no case above matched.
            grdVyborka.Rows(e.RowIndex).Cells(4).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value
        End If
        ' Each listed value fills column 16 and column 17 with text and column 27 with a number.
        ' Column 27 gets 160 when column 17 is "2000" and 150 otherwise. An unlisted value leaves
        ' all three cells as they were.
        If col = 12 Then
            Select Case grdData.CurrentCell.Value
                Case "СМ-1"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1500"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "1000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case "СМ-2"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1500"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "1500"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case "СМ-3"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1500"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "1500"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case "СМ-4"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1500"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "2000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 160
                Case "СМ-5"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1500"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "2000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 160
                Case "СМ-6"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1800"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "1000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case "СМ-7"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1800"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "1500"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case "СМ-8"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1800"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "1500"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case "СМ-9"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "2100"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "1500"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case "СМ-10"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "2700"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "1500"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 150
                Case "СМ-11"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1800"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "2000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 160
                Case "СМ-12"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "1800"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "2000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 160
                Case "СМ-13"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "2100"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "2000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 160
                Case "СМ-14"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "2400"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "2000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 160
                Case "СМ-15"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value = "2700"
                    grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value = "2000"
                    grdData.Rows(e.RowIndex).Cells(27).Value = 160
            End Select
            ' These are the same three copies that the column 16 and 17 branch makes further down,
            ' so grdVyborka stays in step whichever side was edited.
            grdVyborka.Rows(e.RowIndex).Cells(8).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value
            grdVyborka.Rows(e.RowIndex).Cells(5).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value
            grdVyborka.Rows(e.RowIndex).Cells(7).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value
        End If
        'Проверка СМ 
        If Not IsNothing(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value) Then
            ' Runs after every edit, so editing any column re-validates this row's column 12
            ' against the list left by the last node-type edit. A mismatch paints the cell
            ' ErrColor and sets a tooltip. A match restores white and clears the tooltip.
            If validCM.Contains(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value) = False Then
                grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Style.BackColor = ErrColor
                grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).ToolTipText = "Недопустимая СМ для выбранного узла"
            Else
                grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Style.BackColor = Color.White
                grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).ToolTipText = ""
            End If
        End If
        'Расход
        If col = 2 Or col = 3 Or col = 4 Or col = 5 Or col = 6 Or col = 7 Or col = 10 Then
            ' Val keeps only a leading number. For example, "250abc" becomes 250 and "abc" becomes
            ' 0, so the arithmetic below always works on a number.
            If Not IsNumeric(grdData.CurrentCell.Value) Then
                grdData.CurrentCell.Value = Val(grdData.CurrentCell.Value)
            End If
            ' Only the flow columns 2 to 6 pick the size. Edits to column 7 or column 10 skip this
            ' part and go straight to the copies after it.
            If col < 7 Then
                'Find max расход
                Dim Qmax As Double = grdData.CurrentCell.Value
                ' The scan starts from the edited value and skips non-numeric cells. For example,
                ' flows 120, 500 and 80 give Qmax 500.
                h = 2
                Do While h <= 6
                    If IsNumeric(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(h).Value) Then
                        If grdData.Rows(grdData.CurrentCell.RowIndex).Cells(h).Value > Qmax Then
                            Qmax = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(h).Value
                        End If
                    End If
                    h = h + 1
                Loop
                ' The largest flow among columns 2 to 6 picks the size in column 10. Example: 500
                ' gives 300. A value between 449 and 450, or between 649 and 650, or below 0
                ' matches no case and leaves column 10 as it was.
                Select Case (Qmax)
                    Case 0 To 449
                        grdData.Rows(grdData.CurrentCell.RowIndex).Cells(10).Value = 250
                    Case 450 To 649
                        grdData.Rows(grdData.CurrentCell.RowIndex).Cells(10).Value = 300
                    Case Is >= 650
                        grdData.Rows(grdData.CurrentCell.RowIndex).Cells(10).Value = 350
                End Select
                ' grdVyborka column 2 receives the largest flow, and column 3 receives the flow
                ' from column 2 alone.
                grdVyborka.Rows(e.RowIndex).Cells(2).Value = Qmax
                grdVyborka.Rows(e.RowIndex).Cells(3).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(2).Value
                Qmax = 0
            End If
            ' Column 7 is copied on any edit in this group, including edits to column 10.
            grdVyborka.Rows(e.RowIndex).Cells(10).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(7).Value
            'Переносим расход гильза
            If grdData.CurrentCell.RowIndex > 0 Then
                ' When the row above has text in GilzaGrid column 0 and this row has none, the
                ' text is carried down, so a new row inherits it. The guard on the row index keeps
                ' the row above from being looked up for the first row.
                If GilzaGrid.Rows(e.RowIndex - 1).Cells(0).Value <> "" Then
                    If GilzaGrid.Rows(e.RowIndex).Cells(0).Value = "" Then
                        GilzaGrid.Rows(e.RowIndex).Cells(0).Value = GilzaGrid.Rows(e.RowIndex - 1).Cells(0).Value
                    End If
                End If
            End If
            If col < 7 Then
                ' GilzaGrid is shifted one column left of grdData: columns 2 to 6 land in
                ' GilzaGrid columns 1 to 5. GilzaGrid column 0 holds column 1, as set in the
                ' column 1 branch.
                GilzaGrid.Rows(e.RowIndex).Cells(col - 1).Value = grdData.CurrentCell.Value
            End If

        End If

        ' The value in column 0 becomes the row label in grdVyborka and the row header in the
        ' three other grids.
        If col = 0 Then
            grdVyborka.Rows(e.RowIndex).Cells(0).Value = grdData.CurrentCell.Value
            grdBetonStal.Rows(e.RowIndex).HeaderCell.Value = grdData.CurrentCell.Value
            grdItog.Rows(e.RowIndex).HeaderCell.Value = grdData.CurrentCell.Value
            GilzaGrid.Rows(e.RowIndex).HeaderCell.Value = grdData.CurrentCell.Value
        End If

        If col = 1 Then
            ' This is the value that the carry-down step reads from the row above.
            GilzaGrid.Rows(e.RowIndex).Cells(0).Value = grdData.CurrentCell.Value
        End If
        If col = 13 Then
            ' Only the first three characters are compared. The space and the dash keep "I" from
            ' matching the start of "II" or "III". For example, "II - x" yields "II". Any other
            ' prefix leaves grdVyborka column 1 unchanged.
            Select Case Mid(grdData.CurrentCell.Value, 1, 3)
                Case "I -"
                    grdVyborka.Rows(e.RowIndex).Cells(1).Value = "I"
                Case "II "
                    grdVyborka.Rows(e.RowIndex).Cells(1).Value = "II"
                Case "III"
                    grdVyborka.Rows(e.RowIndex).Cells(1).Value = "III"
            End Select
        End If
        If col = 16 Or col = 17 Then
            ' Column 12 is replaced by the result of WhatSM for column 17, column 16 and the
            ' previous column 12 value. The three grdVyborka copies then mirror the new values.
            grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value = WhatSM(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value, grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value, grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value)
            grdVyborka.Rows(e.RowIndex).Cells(8).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value
            grdVyborka.Rows(e.RowIndex).Cells(5).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(17).Value
            grdVyborka.Rows(e.RowIndex).Cells(7).Value = grdData.Rows(grdData.CurrentCell.RowIndex).Cells(16).Value
            ' sm stays 0 when column 12 is empty.
            Dim sm As Integer = 0
            If grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value <> "" Then
                ' Mid from position 4 drops the three-character prefix. For example, "СМ-12" gives
                ' 12. A non-numeric rest fails the conversion, and sm stays 0.
                sm = Mid(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value, 4, Len(grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value) - 3)
            End If
            If col = 17 Then
                ' A typed width in column 17 sets column 27: 1000 and 1500 give 150, 2000 gives
                ' 160 and 2500 gives 180. Other widths leave column 27 unchanged. This matches the
                ' column 12 table and adds 2500.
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
        End If
        If col = 14 Then
            ' Each option sets a letter in grdVyborka column 43, a count in column 22 (0 or 1) and
            ' column 28 (100 or 120). Column 22 is later multiplied by _pd6Height, so "НК-80" adds
            ' one such element to the stack.
            Select Case grdData.CurrentCell.Value
                Case "4,9кПа"
                    grdVyborka.Rows(e.RowIndex).Cells(43).Value = "Л"
                    grdData.Rows(e.RowIndex).Cells(22).Value = 0
                    grdData.Rows(e.RowIndex).Cells(28).Value = 100
                Case "Н-30"
                    grdVyborka.Rows(e.RowIndex).Cells(43).Value = "Т"
                    grdData.Rows(e.RowIndex).Cells(22).Value = 0
                    grdData.Rows(e.RowIndex).Cells(28).Value = 120
                Case "НК-80"
                    grdVyborka.Rows(e.RowIndex).Cells(43).Value = "ТМ"
                    grdData.Rows(e.RowIndex).Cells(22).Value = 1
                    grdData.Rows(e.RowIndex).Cells(28).Value = 120
            End Select
        End If
        If col = 15 Then
            ' Only the first letter counts. Column 18 becomes 50, 0 or 200, and it enters the
            ' height budget computed below. Any other first letter leaves column 18 unchanged.
            Select Case Mid(grdData.CurrentCell.Value, 1, 1)
                Case "З"
                    grdData.Rows(e.RowIndex).Cells(18).Value = 50
                Case "Д"
                    grdData.Rows(e.RowIndex).Cells(18).Value = 0
                Case "Н"
                    grdData.Rows(e.RowIndex).Cells(18).Value = 200
            End Select
            ' The whole value must equal "Дорога" to zero both grdItog columns. Every other value,
            ' including one whose first letter matched no case, sets both to 0.53.
            If grdData.Rows(e.RowIndex).Cells(15).Value = "Дорога" Then
                grdItog.Item(colOtmostB.Index, e.RowIndex).Value = 0
                grdItog.Item(colOtmostS.Index, e.RowIndex).Value = 0
            Else
                grdItog.Item(colOtmostB.Index, e.RowIndex).Value = 0.53
                grdItog.Item(colOtmostS.Index, e.RowIndex).Value = 0.53
            End If
        End If
        ' Height budget is column 7 + column 18 - (column 16 - column 10). Example: 2000 + 50 -
        ' (1500 - 300) = 850. Column 16 may hold text such as "1500", which the subtraction
        ' converts to a number.
        grdData.Rows(e.RowIndex).Cells(19).Value = grdData.Rows(e.RowIndex).Cells(7).Value + grdData.Rows(e.RowIndex).Cells(18).Value - (grdData.Rows(e.RowIndex).Cells(16).Value - grdData.Rows(e.RowIndex).Cells(10).Value)
        grdVyborka.Rows(e.RowIndex).Cells(9).Value = grdData.Rows(e.RowIndex).Cells(19).Value

        ' A zero count of 80 elements is raised to 1 before stacking.
        If grdData.Rows(e.RowIndex).Cells(21).Value = 0 Then grdData.Rows(e.RowIndex).Cells(21).Value = 1
        stackHeight = 0
        ' Columns 22, 23 and 24 are forced to numbers so that the sums below, which do not test
        ' IsNumeric, can run.
        If Not IsNumeric(grdData.Rows(e.RowIndex).Cells(22).Value) Then grdData.Rows(e.RowIndex).Cells(22).Value = Val(grdData.Rows(e.RowIndex).Cells(22).Value)
        If Not IsNumeric(grdData.Rows(e.RowIndex).Cells(23).Value) Then grdData.Rows(e.RowIndex).Cells(23).Value = Val(grdData.Rows(e.RowIndex).Cells(23).Value)
        If Not IsNumeric(grdData.Rows(e.RowIndex).Cells(24).Value) Then grdData.Rows(e.RowIndex).Cells(24).Value = Val(grdData.Rows(e.RowIndex).Cells(24).Value)
        'Подбор Ду по заданному количеству очищ и Lэкв для дождевой воды
        If grdData.Rows(e.RowIndex).Cells(20).Value <> True Then
            ' Resetting column 21 to 1 makes exactly one 80 element part of the fixed height.
            ' Extra 80s found by the fill are added on top of it.
            grdData.Rows(e.RowIndex).Cells(21).Value = 1
            stackHeight = 0
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(27).Value) Then stackHeight = grdData.Rows(e.RowIndex).Cells(27).Value
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(21).Value) Then stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(21).Value * 80
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(22).Value) Then stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(28).Value) Then stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(28).Value
            ' Greedy fill of the height budget in column 19. The fixed part is column 27, one 80
            ' element, column 22 times _pd6Height, and column 28. Then as many 900 elements
            ' as fit, then 300s, then extra 80s. Example: budget 2000, column 27 = 150, column 22
            ' = 0, column 28 = 120 gives fixed 350, one 900 (1250), two 300 (1850) and one more
            ' 80, so column 21 = 2 and 70 is left.
            grdData.Rows(e.RowIndex).Cells(24).Value = (grdData.Rows(e.RowIndex).Cells(19).Value - stackHeight) \ 900
            stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(24).Value * 900
            grdData.Rows(e.RowIndex).Cells(23).Value = (grdData.Rows(e.RowIndex).Cells(19).Value - stackHeight) \ 300
            stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(23).Value * 300
            grdData.Rows(e.RowIndex).Cells(21).Value = grdData.Rows(e.RowIndex).Cells(21).Value + (grdData.Rows(e.RowIndex).Cells(19).Value - stackHeight) \ 80
            ' When the budget is smaller than the fixed part, the integer divisions turn negative.
            ' Example: budget 250 and fixed 350 give 0 nines, 0 threes, and 1 + (-100 \ 80) = 0 in
            ' column 21, which is painted ErrColor.
            If grdData.Rows(e.RowIndex).Cells(21).Value < 1 Then
                grdData.Rows(e.RowIndex).Cells(21).Style.BackColor = ErrColor
            Else
                grdData.Rows(e.RowIndex).Cells(21).Style.BackColor = Color.White
            End If
            ' The total is summed again from the final counts, and the header is set to the budget
            ' minus that total before the header is rebuilt further down.
            stackHeight = 0
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(27).Value) Then stackHeight = grdData.Rows(e.RowIndex).Cells(27).Value
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(21).Value) Then stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(21).Value * 80
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(22).Value) Then stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(23).Value) Then stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(23).Value * 300
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(24).Value) Then stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(24).Value * 900
            If IsNumeric(grdData.Rows(e.RowIndex).Cells(28).Value) Then stackHeight = stackHeight + grdData.Rows(e.RowIndex).Cells(28).Value

            grdData.Rows(e.RowIndex).HeaderCell.Value = Str(grdData.Rows(e.RowIndex).Cells(19).Value - stackHeight)
        End If
        'Найдем q
        grdVyborka.Rows(e.RowIndex).Cells(9).Value = grdData.Rows(e.RowIndex).Cells(21).Value * 80 + grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height + grdData.Rows(e.RowIndex).Cells(23).Value * 300 + grdData.Rows(e.RowIndex).Cells(24).Value * 900 + grdData.Rows(e.RowIndex).Cells(27).Value + grdData.Rows(e.RowIndex).Cells(28).Value
        ' Column 19 now holds the stacked total instead of the budget. This is why the header
        ' below rebuilds the budget from the source columns, and why the next edit recomputes
        ' column 19 from them first.
        grdData.Rows(e.RowIndex).Cells(19).Value = grdVyborka.Rows(e.RowIndex).Cells(9).Value
        ' Columns 7 + 18 + 10 - 16 equal the budget from the column 19 formula, so the header holds
        ' the budget minus the stacked total. In the example above that is 70. Str puts a leading
        ' space before non-negative numbers.
        grdData.Rows(e.RowIndex).HeaderCell.Value = Str(grdData.Rows(e.RowIndex).Cells(7).Value + grdData.Rows(e.RowIndex).Cells(18).Value + grdData.Rows(e.RowIndex).Cells(10).Value - grdData.Rows(e.RowIndex).Cells(16).Value - grdVyborka.Rows(e.RowIndex).Cells(9).Value)
        ' grdVyborka column 6 is the column 16 value mirrored into grdVyborka column 7 plus the
        ' stacked height.
        grdVyborka.Rows(e.RowIndex).Cells(6).Value = grdVyborka.Rows(e.RowIndex).Cells(7).Value + grdVyborka.Rows(e.RowIndex).Cells(9).Value

        ' The header is text from Str and is compared here as a number. A result of zero or less
        ' means the stack fills or exceeds the budget, so column 26 gets 0. A positive remainder
        ' is copied into column 26.
        If grdData.Rows(e.RowIndex).HeaderCell.Value <= 0 Then
            grdData.Rows(e.RowIndex).Cells(26).Value = 0
            ' The bracketed shortfall is added only when column 21 is below 1. A non-positive
            ' header with at least one 80 element gets no bracket.
            If grdData.Rows(e.RowIndex).Cells(21).Value < 1 Then
                If grdData.Rows(e.RowIndex).Cells(21).Value < 1 Then
                    ' Each missing 80 element counts 80. For example, column 21 = -1 gives (1 -
                    ' (-1)) × 80 = 160.
                    Inc80 = (1 - grdData.Rows(e.RowIndex).Cells(21).Value) * 80
                Else
                    Inc80 = 0
                End If
                Dim Inc300 As Integer
                If grdData.Rows(e.RowIndex).Cells(23).Value < 0 Then
                    ' A negative count converts to the height it owes. For example, column 23 = -2
                    ' gives 600, and column 24 = -1 gives 900 below.
                    Inc300 = (0 - grdData.Rows(e.RowIndex).Cells(23).Value) * 300
                Else
                    Inc300 = 0
                End If
                Dim Inc900 As Integer
                If grdData.Rows(e.RowIndex).Cells(24).Value < 0 Then
                    Inc900 = (0 - grdData.Rows(e.RowIndex).Cells(24).Value) * 900
                Else
                    Inc900 = 0
                End If
                ' The shortfall in brackets is the overrun, plus column 10, plus 80 for each
                ' missing 80 element and 300 or 900 for each negative count. Example: header -30,
                ' column 21 = 0, column 10 = 300 gives 30 + 300 + 80 = 410, shown as "-30 ( 410)".
                grdData.Rows(e.RowIndex).HeaderCell.Value = grdData.Rows(e.RowIndex).HeaderCell.Value & " (" & Str(0 - CInt(grdData.Rows(e.RowIndex).HeaderCell.Value) + grdData.Rows(e.RowIndex).Cells(10).Value + Inc80 + Inc300 + Inc900) & ")"
            End If
        Else
            grdData.Rows(e.RowIndex).Cells(26).Value = grdData.Rows(e.RowIndex).HeaderCell.Value
        End If
        ' Column 29 repeats the stacked total without column 27.
        grdData.Rows(e.RowIndex).Cells(29).Value = grdData.Rows(e.RowIndex).Cells(21).Value * 80 + grdData.Rows(e.RowIndex).Cells(22).Value * _pd6Height + grdData.Rows(e.RowIndex).Cells(23).Value * 300 + grdData.Rows(e.RowIndex).Cells(24).Value * 900 + grdData.Rows(e.RowIndex).Cells(28).Value

        ' The four element counts are mirrored into grdVyborka columns 38 to 41 in the same order.
        grdVyborka.Rows(e.RowIndex).Cells(38).Value = grdData.Rows(e.RowIndex).Cells(21).Value
        grdVyborka.Rows(e.RowIndex).Cells(39).Value = grdData.Rows(e.RowIndex).Cells(22).Value
        grdVyborka.Rows(e.RowIndex).Cells(40).Value = grdData.Rows(e.RowIndex).Cells(23).Value
        grdVyborka.Rows(e.RowIndex).Cells(41).Value = grdData.Rows(e.RowIndex).Cells(24).Value

        Dim dm As Decimal = 0
        ' Flows below 100 are treated as 100. Example: 100 with column 10 = 300 gives 300² × 300 ×
        ' 1e-9 = 0.027.
        If grdData.Rows(e.RowIndex).Cells(2).Value < 100 Then
            dm = 100
        Else
            dm = grdData.Rows(e.RowIndex).Cells(2).Value
        End If
        ' FormatNumber returns text with three decimals, using the current culture's separators.
        ' Example: column 2 = 400 and column 10 = 300 give 600² × 300 × 1e-9 = 0.108.
        grdVyborka.Rows(e.RowIndex).Cells(12).Value = FormatNumber((((dm + 200) ^ 2 * grdData.Rows(e.RowIndex).Cells(10).Value) * 0.000000001), 3)

        ' This is recomputed only when the node type, column 17, column 6 or the flow in column 2
        ' it is keyed on was edited. For the listed node types, a column 2 value above the last
        ' band (400 for width 1500, 500 otherwise) matches no case and keeps the old value.
        If col = 11 Or col = 17 Or col = 6 Or col = 2 Then
            ' Only these seven node types use the banded tables. Every other type gets 0.03 for a
            ' column 2 flow below 450 and 0.05 from 450 up.
            If grdData.Rows(e.RowIndex).Cells(11).Value = "У-3" Or grdData.Rows(e.RowIndex).Cells(11).Value = "У-5" Or grdData.Rows(e.RowIndex).Cells(11).Value = "У-6г" Or grdData.Rows(e.RowIndex).Cells(11).Value = "У-9" Or grdData.Rows(e.RowIndex).Cells(11).Value = "У-10г" Or grdData.Rows(e.RowIndex).Cells(11).Value = "У-13" Or grdData.Rows(e.RowIndex).Cells(11).Value = "У-14г" Then

                ' The first table is used only when column 17 equals 1500, and any other width
                ' takes the second. Example: flow 120 gives 0.08 with width 1500 and 0.1
                ' otherwise, because the bands run up to 100, 150, 200 and so on.
                If grdData.Rows(e.RowIndex).Cells(17).Value = 1500 Then
                    Select Case grdData.Rows(e.RowIndex).Cells(2).Value
                        Case Is < 101
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.05
                        Case Is < 151
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.08
                        Case Is < 201
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.09
                        Case Is < 251
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.16
                        Case Is < 301
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.18
                        Case Is < 351
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.2
                        Case Is < 401
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.25
                    End Select
                Else
                    Select Case grdData.Rows(e.RowIndex).Cells(2).Value
                        Case Is < 151
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.1
                        Case Is < 201
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.11
                        Case Is < 251
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.21
                        Case Is < 301
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.24
                        Case Is < 351
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.25
                        Case Is < 401
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.26
                        Case Is < 501
                            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.37
                    End Select
                End If
            Else
                If grdData.Rows(e.RowIndex).Cells(2).Value < 450 Then
                    grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.03
                Else
                    grdVyborka.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = 0.05
                End If
            End If
        End If

        ' The row default turns white. Cells given their own ErrColor style above keep it, since a
        ' cell's own style takes precedence over the row default in a DataGridView.
        grdData.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
        ' Called last, so it sees the fully recomputed row. The cell is taken from sender, the
        ' grid that raised the event.
        CommitCellValue(sender.CurrentCell)
    End Sub

End Class
