Imports System.Reflection

''' <summary>What a user does with the keyboard, the mouse and the event loop, for the tests.</summary>
Friend Module Ui
    ''' <summary>Presses a key combination on a control, as its KeyDown handler would receive it.</summary>
    Public Sub Press(c As Control, keys As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(keys)})
    End Sub

    ''' <summary>Clicks a grid cell, as its CellClick handler would receive it.</summary>
    Public Sub ClickCell(grd As DataGridView, row As Integer, col As Integer)
        grd.CurrentCell = grd.Rows(row).Cells(col)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grd, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ''' <summary>Selects whole rows of a grid, as a user does with Ctrl held.</summary>
    Public Sub SelectRows(grd As DataGridView, ParamArray rows() As Integer)
        grd.ClearSelection()
        For Each r In rows
            grd.Rows(r).Selected = True
        Next
    End Sub

    ''' <summary>Lets the message loop run for the given time.</summary>
    Public Sub Wait(ms As Integer)
        Dim t = Date.Now.AddMilliseconds(ms)
        While Date.Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Edits a cell the way typing does: begin edit, new value, end edit.</summary>
    Public Sub Type(grd As DataGridView, row As Integer, col As Integer, value As Object)
        grd.CurrentCell = grd.Rows(row).Cells(col)
        grd.BeginEdit(True)
        If grd.EditingControl Is Nothing Then grd.CurrentCell.Value = value Else grd.EditingControl.Text = value
        grd.EndEdit()
    End Sub
End Module
