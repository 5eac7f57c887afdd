' Custom-draws the tab headers of TabControl1 and reacts to selection changes in grdData. On each
' selection change it mirrors the current grdData row onto grdVyborka, grdBetonStal, grdItog and
' GilzaGrid. Unless BolOpenTable is set, it then enables toolbar buttons from the selection and
' marks pictures in tlpInfo from cells 11 and 12 of the current row and a string in My.Settings.
' DefColor is shared by both handlers as the highlight colour.
Partial Public Class F_Voda
    Inherits System.Windows.Forms.Form

    Dim _gilzaIndex As Integer

    Private Const MAX_RECENT_FILES As Integer = 10

    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem

        Dim g As Graphics = e.Graphics
        Dim t As TabPage = TabControl1.TabPages(e.Index)
        Dim br As Brush
        Dim sf As StringFormat = New StringFormat
        ' The text box sits 5 px below the tab bounds and is 2 px shorter. For example, bounds
        ' with Y=2 and Height=20 give text at Y=7 with height 18.
        Dim r As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y + 5, e.Bounds.Width, e.Bounds.Height - 2)

        sf.Alignment = StringAlignment.Center

        Dim strTitle As String = t.Text

        ' The selected tab is filled and lettered in its page's own BackColor and ForeColor. Every
        ' other tab gets a DefColor fill and black text.
        If TabControl1.SelectedIndex = e.Index Then
            br = New SolidBrush(t.BackColor)
            g.FillRectangle(br, e.Bounds)
            br = New SolidBrush(t.ForeColor)
            g.DrawString(strTitle, TabControl1.Font, br, r, sf)
        Else
            br = New SolidBrush(DefColor)
            g.FillRectangle(br, e.Bounds)
            br = New SolidBrush(Color.Black)
            g.DrawString(strTitle, TabControl1.Font, br, r, sf)
        End If

    End Sub

    Private Sub grdData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdData.SelectionChanged
        ' A cleared grid has no current cell.
        If grdData.CurrentCell Is Nothing Then Exit Sub
        ' The same row index is used on all four grids, so grdBetonStal, grdItog and GilzaGrid
        ' must have at least as many rows as grdVyborka.
        If grdData.CurrentCell.RowIndex < grdVyborka.RowCount Then
            ' Clears selection in every row but the last one of grdData, as far as the other grids
            ' have rows.
            For i As Integer = 0 To Math.Min(grdData.RowCount - 2, grdVyborka.RowCount - 1)
                grdVyborka.Rows(i).Selected = False
                grdBetonStal.Rows(i).Selected = False
                grdItog.Rows(i).Selected = False
                GilzaGrid.Rows(i).Selected = False
            Next
            grdVyborka.Rows(grdData.CurrentCell.RowIndex).Selected = True
            grdBetonStal.Rows(grdData.CurrentCell.RowIndex).Selected = True
            grdItog.Rows(grdData.CurrentCell.RowIndex).Selected = True
            GilzaGrid.Rows(grdData.CurrentCell.RowIndex).Selected = True
        End If

        ' While BolOpenTable is set, only the row mirroring above runs.
        If BolOpenTable Then Exit Sub

        If grdData.SelectedRows.Count > 0 Then tsGEdit.Enabled = True Else tsGEdit.Enabled = False
        tsEdit.Enabled = False

        Dim p1 As Integer

        ' tsEdit stays enabled only if two or more cells are selected, all in one of the listed
        ' columns. For example, cells in columns 3 and 3 enable it, while 3 and 4 disable it at
        ' the first mismatch. A single selected cell leaves it disabled.
        If grdData.SelectedCells.Count > 1 Then
            p1 = grdData.SelectedCells(0).ColumnIndex
            For i As Integer = 0 To grdData.SelectedCells.Count - 1
                If p1 = grdData.SelectedCells(i).ColumnIndex Then
                    Select Case p1
                        Case 2, 3, 4, 5, 6, 7, 10, 21, 22, 23, 24
                            tsEdit.Enabled = True
                        Case Else
                            tsEdit.Enabled = False
                    End Select
                Else
                    tsEdit.Enabled = False
                    Exit For
                End If
            Next
        End If

        If grdData.CurrentCell.ColumnIndex = 0 Then tsCellColor.Enabled = True Else tsCellColor.Enabled = False

        Dim tur As String = ""
        With My.Settings
            ' Several codes share one setting, for example "У-7" and "У-8г" both use U6. A value
            ' matching no case leaves tur empty, so no picture gets a border.
            Select Case grdData.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value
                Case "У-1" : tur = .U1
                Case "У-2" : tur = .U2
                Case "У-2а" : tur = .U2
                Case "У-3" : tur = .U3
                Case "У-4г" : tur = .U4
                Case "У-5" : tur = .U5
                Case "У-6г" : tur = .U6
                Case "У-7" : tur = .U6
                Case "У-8г" : tur = .U6
                Case "У-9" : tur = .U9
                Case "У-10г" : tur = .U9
                Case "У-11" : tur = .U9
                Case "У-12г" : tur = .U9
                Case "У-13" : tur = .U9
                Case "У-14г" : tur = .U9
                Case "У-15" : tur = .U9
                Case "У-16г" : tur = .U9
            End Select
        End With

        For i As Integer = 0 To tlpInfo.Controls.Count - 1
            ' A picture's background takes DefColor when its Tag equals the value in either cell
            ' 11 or cell 12.
            If grdData.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value = tlpInfo.Controls(i).Tag Or grdData.Rows(grdData.CurrentCell.RowIndex).Cells(12).Value = tlpInfo.Controls(i).Tag Then
                tlpInfo.Controls(i).BackColor = DefColor

            Else
                tlpInfo.Controls(i).BackColor = Color.White
            End If

            ' Every control in tlpInfo is cast to PictureBox, so the panel must hold only picture
            ' boxes. A Tag found inside the settings string gets a sunken border and zero margin.
            Dim pc As PictureBox = tlpInfo.Controls(i)
            If tur.Contains(tlpInfo.Controls(i).Tag) Then
                pc.BorderStyle = BorderStyle.Fixed3D
                pc.Margin = New Padding(0)
            Else
                pc.BorderStyle = BorderStyle.None
                pc.Margin = New Padding(5)
            End If

        Next
        ' When cell 11 is "У-1", CmPicture1 is left as it is here.
        If grdData.Rows(grdData.CurrentCell.RowIndex).Cells(11).Value <> "У-1" Then
            CmPicture1.BorderStyle = BorderStyle.None
            CmPicture1.Margin = New Padding(3)
        End If
    End Sub

End Class
