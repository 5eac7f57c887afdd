Imports System.Reflection

''' <summary>What a user does with the keyboard, the mouse and the event loop, for the tests.</summary>
Friend Module Ui
    ''' <summary>
    ''' Presses keys such as "ctrl+z" on the keyboard (xdotool) with the focus on a grid, lets the
    ''' program take them as Mono delivers them, Ctrl first.
    ''' </summary>
    Public Sub Press(grd As DataGridView, keys As String)
        CType(grd.TopLevelControl, Form).Activate()
        grd.Focus()
        Wait(100)
        ' The program's own message loop, not DoEvents, raises PreviewKeyDown.
        Dim loopOf As New ApplicationContext, tick As New Timer With {.Interval = 500}
        AddHandler tick.Tick, Sub()
                                  tick.Stop()
                                  loopOf.ExitThread()
                              End Sub
        tick.Start()
        Process.Start(New ProcessStartInfo("xdotool", "key " & keys) With {.UseShellExecute = False})
        Application.Run(loopOf)
    End Sub

    ''' <summary>Clicks a control, as its Click handlers would receive it.</summary>
    Public Sub ClickOn(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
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

    ''' <summary>Types a well into the new row of a form's grdData, column by column.</summary>
    Public Sub Well(grd As DataGridView, ParamArray cells() As Object)
        Dim row = grd.NewRowIndex
        grd.CurrentCell = grd.Rows(row).Cells(0)
        For k = 0 To cells.Length - 1 Step 2
            Type(grd, row, cells(k), cells(k + 1))
        Next
        ' Mono drops the first value typed into the new row; the user types it again.
        Type(grd, row, cells(0), cells(1))
    End Sub

    ''' <summary>The values of one column, the new row left out.</summary>
    Public Function Col(g As DataGridView, c As Integer) As String()
        Dim values As New List(Of String)
        For Each r As DataGridViewRow In g.Rows
            If Not r.IsNewRow Then values.Add(CStr(If(r.Cells(c).Value, "")))
        Next
        Return values.ToArray()
    End Function

    ''' <summary>The values of one row's cells, as text.</summary>
    Public Function Cells(r As DataGridViewRow) As String()
        Return r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)).ToArray()
    End Function

    ''' <summary>Edits a cell the way typing does: begin edit, new value, end edit.</summary>
    Public Sub Type(grd As DataGridView, row As Integer, col As Integer, value As Object)
        grd.CurrentCell = grd.Rows(row).Cells(col)
        grd.BeginEdit(True)
        If grd.EditingControl Is Nothing Then grd.CurrentCell.Value = value Else grd.EditingControl.Text = value
        grd.EndEdit()
    End Sub
    ''' <summary>
    ''' Saves a well form into a new folder and exports the CSV files and the DWG for AutoCAD there, the
    ''' folder dialog accepting the saved file's folder. Returns the first line of Выборка.csv.
    ''' </summary>
    Public Function ExportForAutoCad(saveAs As ToolStripButton, csv As ToolStripButton, ext As String, dwg As String) As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "csv_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Try
            Dim d As New Dialogs(IO.Path.Combine(dir, "a." & ext))
            saveAs.PerformClick()
            csv.PerformClick()
            d.Stop()
            For Each name In {"Выборка.csv", "БетонСталь.csv", "Итог.csv", "Гильзы.csv", dwg}
                Assert.True(IO.File.Exists(IO.Path.Combine(dir, name)), name)
            Next
            Return IO.File.ReadAllLines(IO.Path.Combine(dir, "Выборка.csv"))(0)
        Finally
            F_VyborkaKK.My.MySettings.Default.Reset()
            IO.Directory.Delete(dir, True)
        End Try
    End Function
End Module
