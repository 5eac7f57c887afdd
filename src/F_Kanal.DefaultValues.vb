' Fills in the new row of grdData on the F_Kanal form by copying most column values from the row
' just above it. The one handler runs when the grid raises DefaultValuesNeeded for its new row. It
' reads and writes only grid cells.
Partial Public Class F_Kanal
    Inherits System.Windows.Forms.Form

    Private Sub grdData_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdData.DefaultValuesNeeded
        ' RowCount counts the new row as well, so a count above 1 means at least one earlier row
        ' exists. For example, a RowCount of 3 copies from row index 1.
        If grdData.RowCount > 1 Then
            ' Columns 0, 3, 4, 5 and 19 are never copied, so the new row keeps its own defaults in
            ' those cells.
            e.Row.Cells(1).Value = grdData.Rows(grdData.RowCount - 2).Cells(1).Value
            e.Row.Cells(2).Value = grdData.Rows(grdData.RowCount - 2).Cells(2).Value
            e.Row.Cells(6).Value = grdData.Rows(grdData.RowCount - 2).Cells(6).Value
            ' For columns 6, 9 and 14, the tooltip and background colour are copied along with the
            ' value, so the new cell looks the same as the one above it.
            e.Row.Cells(6).ToolTipText = grdData.Rows(grdData.RowCount - 2).Cells(6).ToolTipText
            e.Row.Cells(6).Style.BackColor = grdData.Rows(grdData.RowCount - 2).Cells(6).Style.BackColor
            e.Row.Cells(7).Value = grdData.Rows(grdData.RowCount - 2).Cells(7).Value
            e.Row.Cells(8).Value = grdData.Rows(grdData.RowCount - 2).Cells(8).Value
            e.Row.Cells(9).Value = grdData.Rows(grdData.RowCount - 2).Cells(9).Value
            e.Row.Cells(9).ToolTipText = grdData.Rows(grdData.RowCount - 2).Cells(9).ToolTipText
            e.Row.Cells(9).Style.BackColor = grdData.Rows(grdData.RowCount - 2).Cells(9).Style.BackColor

            e.Row.Cells(10).Value = grdData.Rows(grdData.RowCount - 2).Cells(10).Value
            e.Row.Cells(11).Value = grdData.Rows(grdData.RowCount - 2).Cells(11).Value

            e.Row.Cells(12).Value = grdData.Rows(grdData.RowCount - 2).Cells(12).Value
            e.Row.Cells(13).Value = grdData.Rows(grdData.RowCount - 2).Cells(13).Value
            e.Row.Cells(14).Value = grdData.Rows(grdData.RowCount - 2).Cells(14).Value
            e.Row.Cells(14).ToolTipText = grdData.Rows(grdData.RowCount - 2).Cells(14).ToolTipText
            e.Row.Cells(14).Style.BackColor = grdData.Rows(grdData.RowCount - 2).Cells(14).Style.BackColor
            e.Row.Cells(15).Value = grdData.Rows(grdData.RowCount - 2).Cells(15).Value
            e.Row.Cells(16).Value = grdData.Rows(grdData.RowCount - 2).Cells(16).Value
            e.Row.Cells(17).Value = grdData.Rows(grdData.RowCount - 2).Cells(17).Value
            e.Row.Cells(18).Value = grdData.Rows(grdData.RowCount - 2).Cells(18).Value
            e.Row.Cells(20).Value = grdData.Rows(grdData.RowCount - 2).Cells(20).Value
            e.Row.Cells(21).Value = grdData.Rows(grdData.RowCount - 2).Cells(21).Value
            e.Row.Cells(22).Value = grdData.Rows(grdData.RowCount - 2).Cells(22).Value
            e.Row.Cells(23).Value = grdData.Rows(grdData.RowCount - 2).Cells(23).Value
            e.Row.Cells(24).Value = grdData.Rows(grdData.RowCount - 2).Cells(24).Value
            e.Row.Cells(25).Value = grdData.Rows(grdData.RowCount - 2).Cells(25).Value

            e.Row.Cells(26).Value = grdData.Rows(grdData.RowCount - 2).Cells(26).Value
            e.Row.Cells(27).Value = grdData.Rows(grdData.RowCount - 2).Cells(27).Value
            e.Row.Cells(28).Value = grdData.Rows(grdData.RowCount - 2).Cells(28).Value
        Else
            ' Only the new row exists here, so there is nothing to copy. Columns 8 and 20 get
            ' False instead of an empty value, and every other cell stays unset.
            e.Row.Cells(8).Value = False
            e.Row.Cells(20).Value = False
        End If
    End Sub


End Class
