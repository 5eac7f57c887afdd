Imports System.Reflection

''' <summary>What a user does with the keyboard and the event loop, for the tests.</summary>
Friend Module Ui
    ''' <summary>Presses a key combination on a control, as its KeyDown handler would receive it.</summary>
    Public Sub Press(c As Control, keys As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(keys)})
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
