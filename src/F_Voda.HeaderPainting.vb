' Two grids, grdItog and grdVyborka, draw their column headers as vertical blue text. Each
' CellPainting handler acts only on header cells of real columns: it paints the background itself,
' draws the rotated header text, and marks the event handled so the grid skips its own header
' drawing.
Partial Public Class F_Voda
    Inherits System.Windows.Forms.Form

    Private Sub grdItog_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdItog.CellPainting
        Dim vFormat As New StringFormat()
        vFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft Or StringFormatFlags.DirectionVertical
        vFormat.LineAlignment = StringAlignment.Center
        vFormat.Alignment = StringAlignment.Center
        ' RowIndex -1 is the header row, and ColumnIndex -1 is the row-header corner, which keeps
        ' default painting.
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            e.PaintBackground(e.ClipBounds, False)
            ' The container keeps the translate and rotate local, so EndContainer restores the
            ' graphics for later cells.
            Dim state As Drawing2D.GraphicsContainer = e.Graphics.BeginContainer(e.Graphics.ClipBounds, e.Graphics.ClipBounds, GraphicsUnit.Pixel)
            ' With Right=200 and Height=60, the 180° turn maps a point (x,y) to (200-x, 60-y), so
            ' the origin lands on the cell's bottom-right corner.
            e.Graphics.TranslateTransform(CType(e.CellBounds.Right, Single), CType(e.CellBounds.Height, Single))
            e.Graphics.RotateTransform(180.0F)
            e.Graphics.DrawString(Me.grdItog.Columns(e.ColumnIndex).HeaderText, New Font(Me.Font.Name, Me.Font.Size, FontStyle.Regular), Brushes.Blue, New Rectangle(0, 0, e.CellBounds.Width, e.CellBounds.Height), vFormat)
            e.Graphics.EndContainer(state)
            ' Without this, the grid would paint its default header over the rotated text.
            e.Handled = True
        End If
    End Sub

    Private Sub grdVyborka_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdVyborka.CellPainting
        Dim vFormat As New StringFormat()
        vFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft Or StringFormatFlags.DirectionVertical
        vFormat.LineAlignment = StringAlignment.Center
        vFormat.Alignment = StringAlignment.Center
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            e.PaintBackground(e.ClipBounds, False)
            ' Same steps as the grdItog handler, but using this grid's column header text.
            Dim state As Drawing2D.GraphicsContainer = e.Graphics.BeginContainer(e.Graphics.ClipBounds, e.Graphics.ClipBounds, GraphicsUnit.Pixel)
            e.Graphics.TranslateTransform(CType(e.CellBounds.Right, Single), CType(e.CellBounds.Height, Single))
            e.Graphics.RotateTransform(180.0F)
            e.Graphics.DrawString(Me.grdVyborka.Columns(e.ColumnIndex).HeaderText, New Font(Me.Font.Name, Me.Font.Size, FontStyle.Regular), Brushes.Blue, New Rectangle(0, 0, e.CellBounds.Width, e.CellBounds.Height), vFormat)
            e.Graphics.EndContainer(state)
            e.Handled = True
        End If
    End Sub

End Class
