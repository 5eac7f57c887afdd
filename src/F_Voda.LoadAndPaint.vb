' Sets up the water-well selection form when it loads. It builds the recent-files menu, the font
' choices and the reference grids, which are filled from resources or from gilza.csv. grdSeriya
' and grdBetonStal get two-level headers: the header band is doubled and split into halves. Cell
' painting draws each column's own caption in the lower half, the Paint handlers draw one shared
' label over each column pair in the upper half, and the Scroll and ColumnWidthChanged handlers
' repaint that upper band. Row adds and deletes in grdData are mirrored into grdVyborka,
' grdBetonStal, grdItog and GilzaGrid, so all five grids stay aligned by row index.
Imports System.IO
Imports System.Drawing.Text
Partial Public Class F_Voda
    Inherits System.Windows.Forms.Form

    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column66 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Rebuilds the tsOpen drop-down from My.Settings.RecentFilesV, newest path first, with each
    ''' item wired to RecentFileMenuItems_Click.
    ''' </summary>
    Private Sub LoadRecentFiles()
        Dim recentFiles As System.Collections.Specialized.StringCollection = My.Settings.RecentFilesV
        ' On first use the setting is Nothing. A new empty collection is stored back into
        ' settings, so later calls such as UpdateRecentFiles always find a collection.
        If recentFiles Is Nothing Then
            My.Settings.RecentFilesV = New System.Collections.Specialized.StringCollection()
            recentFiles = My.Settings.RecentFilesV
        End If
        ' Clearing first lets this run again after each update without duplicating items.
        tsOpen.DropDownItems.Clear()

        If recentFiles.Count > 0 Then
            tsOpen.DropDownItems.AddRange((From filePath As String In recentFiles.Cast(Of String)() Select New ToolStripMenuItem(filePath, Nothing, AddressOf RecentFileMenuItems_Click)).ToArray())
        End If
    End Sub

    ''' <summary>
    ''' Moves filePath to the front of the recent list and caps its length. It assumes
    ''' LoadRecentFiles has already replaced a Nothing setting, which the Load handler does first.
    ''' </summary>
    Private Sub UpdateRecentFiles(filePath As String)
        Dim recentFiles As System.Collections.Specialized.StringCollection = My.Settings.RecentFilesV

        ' Removing an existing entry keeps each path in the list once, so reopening a file only
        ' moves it to the top.
        If recentFiles.Contains(filePath) Then
            recentFiles.Remove(filePath)
        End If

        recentFiles.Insert(0, filePath)

        ' Trims from the tail, so the oldest entries go. For example, if MAX_RECENT_FILES is 5 and
        ' the list already holds 5, the insert makes 6 and RemoveAt(5) drops the last one.
        While recentFiles.Count > MAX_RECENT_FILES
            recentFiles.RemoveAt(MAX_RECENT_FILES)
        End While

        LoadRecentFiles()
        ' The title is built from fName, not from filePath, so it shows whatever fName holds when
        ' this runs.
        Me.Text = "Выборка водопроводных колодцев (" + fName + ")"
    End Sub

    ''' <summary>
    ''' The menu item's text is the full path, so it is used directly as the file to open.
    ''' </summary>
    Private Sub RecentFileMenuItems_Click(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        fName = item.Text
        OpenTable(fName)
        Me.Text = "Выборка водопроводных колодцев (" + fName + ")"
    End Sub

    ''' <summary>
    ''' DoubleBuffered is a protected member of Control, so it is set through reflection with
    ''' NonPublic and Instance flags. This reduces flicker when the large grids repaint.
    ''' </summary>
    Public Shared Sub SetDoubleBuffered(control As System.Windows.Forms.Control)
        GetType(System.Windows.Forms.Control).InvokeMember("DoubleBuffered",
        System.Reflection.BindingFlags.NonPublic Or
        System.Reflection.BindingFlags.Instance Or
        System.Reflection.BindingFlags.SetProperty, Nothing, control, New Object() {True})
    End Sub

    ''' <summary>
    ''' Fills chkDubl with one unchecked entry for each grdData row whose cells 15, 16, 7 and 11 all
    ''' hold text.
    ''' </summary>
    Private Sub updDubl()
        chkDubl.Items.Clear()
        Dim strName As String = ""
        ' RowCount - 2 leaves out the last row, which is the grid's empty new-row line.
        For i As Integer = 0 To grdData.RowCount - 2
            ' Entries are numbered from 1, so the row at index 2 is listed as "3 позиция, ...".
            strName = i + 1
            ' Len returns 0 for an empty cell or a Nothing value. Because And does not
            ' short-circuit, all four checks run for every row.
            If Len(grdData.Rows(i).Cells(15).Value) > 0 And
            Len(grdData.Rows(i).Cells(16).Value) > 0 And
            Len(grdData.Rows(i).Cells(7).Value) > 0 And
            Len(grdData.Rows(i).Cells(11).Value) > 0 Then
                strName = strName & " позиция, " & grdData.Rows(i).Cells(0).Value
                strName = strName & ", Hp=" & grdData.Rows(i).Cells(16).Value
                strName = strName & ", Дк=" & grdData.Rows(i).Cells(17).Value
                strName = strName & ", Н по профилю=" & grdData.Rows(i).Cells(7).Value
                strName = strName & ", тип колодца=" & grdData.Rows(i).Cells(11).Value
                chkDubl.Items.Add(strName, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs once when the form loads. The column counts and the cmbColName list are read near the
    ''' end, after every grid has its columns.
    ''' </summary>
    Private Sub F_Voda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadRecentFiles()
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        SetDoubleBuffered(grdData)
        SetDoubleBuffered(grdVyborka)
        SetDoubleBuffered(grdBetonStal)
        SetDoubleBuffered(grdItog)
        SetDoubleBuffered(GilzaGrid)
        SetDoubleBuffered(grdGData)

        ' Copies only the name and size of the saved font, so its style is not kept.
        Me.Font = New Font(My.Settings.UserFont.Name, My.Settings.UserFont.Size)

        ' Lists every installed font family so the user can pick a font in cmbFont.
        Dim objFont As New InstalledFontCollection()
        For Each ff As FontFamily In objFont.Families
            cmbFont.Items.Add(ff.Name)
        Next

        cmbFont.Text = Me.Font.Name
        txtFontSize.Text = Me.Font.Size

        'импорт серии плиты покрытия
        grdSeriya.Columns.Add("Материал", "Бетон")
        grdSeriya.Columns.Add("Материал", "Сталь")
        grdSeriya.Columns.Add(" ", "Класс бетона")
        grdSeriya.Columns.Add(" ", "Масса изделия")

        For i = 0 To grdSeriya.ColumnCount - 1
            grdSeriya.Columns(i).Width = 56
        Next

        ' Doubling the header height and aligning captions to the bottom leaves the upper half
        ' free for the pair labels drawn in grdSeriya_Paint.
        grdSeriya.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        grdSeriya.ColumnHeadersHeight = grdSeriya.ColumnHeadersHeight * 2
        grdSeriya.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

        AddHandler grdSeriya.CellPainting, AddressOf grdSeriya_CellPainting
        AddHandler grdSeriya.Paint, AddressOf grdSeriya_Paint
        AddHandler grdSeriya.Scroll, AddressOf grdSeriya_Scroll
        AddHandler grdSeriya.ColumnWidthChanged, AddressOf grdSeriya_ColumnWidthChanged

        ' The RichTextBox is used only to split text into Lines.
        Dim rt As New RichTextBox

        Dim seriyaFields() As String
        rt.Text = My.Resources.Seriya
        For i = 0 To rt.Lines.Count - 1
            ' Each resource line needs at least five ';' fields. Field 0 becomes the row header
            ' and fields 1–4 fill the four cells. A shorter line throws an index error.
            seriyaFields = Split(rt.Lines(i), ";")
            grdSeriya.Rows.Add(seriyaFields(1), seriyaFields(2), seriyaFields(3), seriyaFields(4))
            grdSeriya.Rows(grdSeriya.RowCount - 1).HeaderCell.Value = seriyaFields(0)
        Next

        ' A gilza.csv beside the executable takes priority over the built-in resource.
        If File.Exists(My.Application.Info.DirectoryPath + "\gilza.csv") Then
            rt.Text = File.ReadAllText(My.Application.Info.DirectoryPath + "\gilza.csv")
        Else
            rt.Text = My.Resources.gilzy
        End If

        Dim gilzaFields() As String
        For k = 0 To rt.Lines.Count - 1
            ' A blank line, such as a last line break leaves, adds no row.
            If Trim(rt.Lines(k)) = "" Then Continue For
            ' Each nonblank line needs at least three ';' fields.
            gilzaFields = Split(rt.Lines(k), ";")
            Dim added As Integer = grdGData.Rows.Add(gilzaFields(0), gilzaFields(1), gilzaFields(2))
            ' A row whose first field is "-" starts a new group. It gets no number and resets the
            ' counter to 1, so "-", a, b, "-", c gives headers blank, 1, 2, blank, 1.
            If grdGData.Rows(added).Cells(0).Value = "-" Then
                _gilzaIndex = 1
            Else
                ' Str puts a leading space before positive numbers, so the header reads " 1"
                ' rather than "1".
                grdGData.Rows(added).HeaderCell.Value = Str(_gilzaIndex)
                _gilzaIndex = _gilzaIndex + 1
            End If
        Next

        rt = Nothing

        ' Sixty columns in Бетон/Сталь pairs. grdBetonStal_Paint expects exactly 30 pairs in this
        ' order, with one label per pair.
        grdBetonStal.Columns.Add("ПН10", "Бетон")
        grdBetonStal.Columns.Add("ПН10", "Сталь")
        grdBetonStal.Columns.Add("ПН15", "Бетон")
        grdBetonStal.Columns.Add("ПН15", "Сталь")
        grdBetonStal.Columns.Add("ПН20", "Бетон")
        grdBetonStal.Columns.Add("ПН20", "Сталь")
        grdBetonStal.Columns.Add("КС10.6", "Бетон")
        grdBetonStal.Columns.Add("КС10.6", "Сталь")
        grdBetonStal.Columns.Add("КС10.9", "Бетон")
        grdBetonStal.Columns.Add("КС10.9", "Сталь")
        grdBetonStal.Columns.Add("КС10.9а", "Бетон")
        grdBetonStal.Columns.Add("КС10.9а", "Сталь")
        grdBetonStal.Columns.Add("КС15.6", "Бетон")
        grdBetonStal.Columns.Add("КС15.6", "Сталь")
        grdBetonStal.Columns.Add("КС15.6б", "Бетон")
        grdBetonStal.Columns.Add("КС15.6б", "Сталь")
        grdBetonStal.Columns.Add("КС15.9", "Бетон")
        grdBetonStal.Columns.Add("КС15.9", "Сталь")
        grdBetonStal.Columns.Add("КС15.9а", "Бетон")
        grdBetonStal.Columns.Add("КС15.9а", "Сталь")
        grdBetonStal.Columns.Add("КС15.9б", "Бетон")
        grdBetonStal.Columns.Add("КС15.9б", "Сталь")
        grdBetonStal.Columns.Add("КС20.6", "Бетон")
        grdBetonStal.Columns.Add("КС20.6", "Сталь")
        grdBetonStal.Columns.Add("КС20.6б", "Бетон")
        grdBetonStal.Columns.Add("КС20.6б", "Сталь")
        grdBetonStal.Columns.Add("КС20.9", "Бетон")
        grdBetonStal.Columns.Add("КС20.9", "Сталь")
        grdBetonStal.Columns.Add("КС20.9б", "Бетон")
        grdBetonStal.Columns.Add("КС20.9б", "Сталь")
        grdBetonStal.Columns.Add("ПП10-1", "Бетон")
        grdBetonStal.Columns.Add("ПП10-1", "Сталь")
        grdBetonStal.Columns.Add("ПП10-2", "Бетон")
        grdBetonStal.Columns.Add("ПП10-2", "Сталь")
        grdBetonStal.Columns.Add("1ПП15-1", "Бетон")
        grdBetonStal.Columns.Add("1ПП15-1", "Сталь")
        grdBetonStal.Columns.Add("1ПП15-2", "Бетон")
        grdBetonStal.Columns.Add("1ПП15-2", "Сталь")
        grdBetonStal.Columns.Add("2ПП15-1", "Бетон")
        grdBetonStal.Columns.Add("2ПП15-1", "Сталь")
        grdBetonStal.Columns.Add("2ПП15-2", "Бетон")
        grdBetonStal.Columns.Add("3ПП15-2", "Сталь")
        grdBetonStal.Columns.Add("1ПП20-1", "Бетон")
        grdBetonStal.Columns.Add("1ПП20-1", "Сталь")
        grdBetonStal.Columns.Add("1ПП20-2", "Бетон")
        grdBetonStal.Columns.Add("1ПП20-2", "Сталь")
        grdBetonStal.Columns.Add("2ПП20-1", "Бетон")
        grdBetonStal.Columns.Add("2ПП20-1", "Сталь")
        grdBetonStal.Columns.Add("2ПП20-2", "Бетон")
        grdBetonStal.Columns.Add("2ПП20-2", "Сталь")
        grdBetonStal.Columns.Add("К06", "Бетон")
        grdBetonStal.Columns.Add("К06", "Сталь")
        grdBetonStal.Columns.Add("ПД6", "Бетон")
        grdBetonStal.Columns.Add("ПД6", "Сталь")
        grdBetonStal.Columns.Add("КС7.3-с", "Бетон")
        grdBetonStal.Columns.Add("КС7.3-с", "Сталь")
        grdBetonStal.Columns.Add("КС7.9-с", "Бетон")
        grdBetonStal.Columns.Add("КС7.9-с", "Сталь")
        grdBetonStal.Columns.Add("Итого", "Бетон")
        grdBetonStal.Columns.Add("Итого", "Сталь")

        For i = 0 To grdBetonStal.ColumnCount - 1
            grdBetonStal.Columns(i).Width = 40
        Next

        grdBetonStal.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        grdBetonStal.ColumnHeadersHeight = grdBetonStal.ColumnHeadersHeight * 2
        grdBetonStal.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

        AddHandler grdBetonStal.CellPainting, AddressOf M_Vybor.grdBetonStal_CellPainting
        ' The Paint handler draws the pair labels, and the Scroll and ColumnWidthChanged handlers
        ' keep them placed correctly.
        AddHandler grdBetonStal.Paint, AddressOf grdBetonStal_Paint
        AddHandler grdBetonStal.Scroll, AddressOf grdBetonStal_Scroll
        AddHandler grdBetonStal.ColumnWidthChanged, AddressOf grdBetonStal_ColumnWidthChanged

        For i = 0 To grdItog.ColumnCount - 1
            grdItog.Columns(i).Width = 65
        Next

        colOboznachL.Width = 100

        ' With these values a checkbox cell's Value is the Boolean True or False.
        colOtstoynik.FalseValue = False
        colOtstoynik.TrueValue = True

        ' The counts are read after all columns are added here, so countBS includes the 60
        ' grdBetonStal columns above.
        countData = grdData.ColumnCount
        countVybor = grdVyborka.ColumnCount
        countBS = grdBetonStal.ColumnCount
        countItog = grdItog.ColumnCount

        SortMode(grdData)
        SortMode(grdVyborka)
        SortMode(grdBetonStal)
        SortMode(grdItog)
        SortMode(GilzaGrid)
        SortMode(grdGData)

        tsErrColor.BackColor = My.Settings.ErrColor
        tsDefColor.BackColor = My.Settings.DefColor
        tsCellColor.BackColor = CellColor

        btnUslovie.Text = "="
        btnUslovie.ToolTipText = "Выбрать значение которое равно"

        ' The items are added in column order, so an index in cmbColName is the same as a column
        ' index in grdData.
        For i = 0 To grdData.Columns.Count - 1
            cmbColName.Items.Add(grdData.Columns(i).HeaderText)
        Next

        pnlFind.Visible = False

    End Sub

    ''' <summary>
    ''' Puts each column's index in front of its header, for example "3 Дк". Each call adds another
    ''' prefix.
    ''' </summary>
    Private Sub AddNomer(grd As DataGridView)

        For i = 0 To grd.ColumnCount - 1
            grd.Columns(i).HeaderText = i & " " & grd.Columns(i).HeaderText
        Next
    End Sub

    ''' <summary>
    ''' Repaints the upper half of the header band, where grdSeriya_Paint draws labels that span two
    ''' columns. Without this, labels stay at their old place after a resize.
    ''' </summary>
    Private Sub grdSeriya_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
        Dim Rect As Rectangle = grdSeriya.DisplayRectangle
        ' With a 40-pixel header band, only the top 20 pixels are invalidated.
        Rect.Height = grdSeriya.ColumnHeadersHeight / 2
        grdSeriya.Invalidate(Rect)
    End Sub

    Private Sub grdSeriya_Scroll(sender As Object, e As ScrollEventArgs)
        Dim Rect As Rectangle = grdSeriya.DisplayRectangle
        Rect.Height = grdSeriya.ColumnHeadersHeight / 2
        grdSeriya.Invalidate(Rect)
    End Sub

    ''' <summary>
    ''' Draws one label across each column pair: "Материал" over columns 0–1 and a blank over
    ''' columns 2–3. This covers the upper half that grdSeriya_CellPainting leaves unpainted.
    ''' </summary>
    Private Sub grdSeriya_Paint(sender As Object, e As PaintEventArgs)
        Dim arraySeriya As String() = {"Материал", " "}

        ' Columns 0 and 1 get the label "Материал" and columns 2 and 3 a blank one, which paints
        ' the upper half that their cells leave.
        For j As Integer = 0 To 3 Step 2
            Dim r1 As Rectangle = grdSeriya.GetCellDisplayRectangle(j, -1, True)
            Dim w2 As Integer = grdSeriya.GetCellDisplayRectangle(j + 1, -1, True).Width
            r1.X += 1
            r1.Y += 1
            ' The two widths are joined, less a 1-pixel inset on each side. With two 56-pixel
            ' columns and a 40-pixel header, the label box is 110 wide and 18 high.
            r1.Width = r1.Width + w2 - 2
            r1.Height = r1.Height / 2 - 2
            e.Graphics.FillRectangle(New SolidBrush(grdSeriya.ColumnHeadersDefaultCellStyle.BackColor), r1)
            Dim format As New StringFormat()
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            ' j is always even, so j / 2 gives array index 0 for j = 0 and 1 for j = 2.
            e.Graphics.DrawString(arraySeriya(j / 2), grdSeriya.ColumnHeadersDefaultCellStyle.Font,
            New SolidBrush(grdSeriya.ColumnHeadersDefaultCellStyle.ForeColor), r1, format)
        Next
    End Sub

    ''' <summary>
    ''' Paints only the lower half of each header cell and sets Handled so the grid skips its
    ''' full-height default painting. The bottom-centre alignment set in Load places the caption
    ''' inside that half.
    ''' </summary>
    Private Sub grdSeriya_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            Dim r2 As Rectangle = e.CellBounds
            ' For a 40-pixel header, the caption area starts 20 pixels down and is 20 pixels high.
            r2.Y += e.CellBounds.Height / 2
            r2.Height = e.CellBounds.Height / 2
            e.PaintBackground(r2, True)
            e.PaintContent(r2)
            e.Handled = True
        End If
    End Sub

    Private Sub grdBetonStal_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
        Dim Rect As Rectangle = grdBetonStal.DisplayRectangle
        Rect.Height = grdBetonStal.ColumnHeadersHeight / 2
        grdBetonStal.Invalidate(Rect)
    End Sub

    Private Sub grdBetonStal_Scroll(sender As Object, e As ScrollEventArgs)
        Dim Rect As Rectangle = grdBetonStal.DisplayRectangle
        Rect.Height = grdBetonStal.ColumnHeadersHeight / 2
        grdBetonStal.Invalidate(Rect)
    End Sub

    ''' <summary>
    ''' The upper label for each pair comes from this array by position, not from the column's Name.
    ''' </summary>
    Private Sub grdBetonStal_Paint(sender As Object, e As PaintEventArgs)
        Dim arraySeriya As String() = {"ПН10", "ПН15", "ПН20", "КС10.6", "КС10.9", "КС10.9а",
            "КС15.6", "КС15.6б", "КС15.9", "КС15.9а", "КС15.9б", "КС20.6", "КС20.6б",
            "КС20.9", "КС20.9б", "ПП10-1", "ПП10-2", "1ПП15-1", "1ПП15-2", "2ПП15-1",
            "2ПП15-2", "1ПП20-1", "1ПП20-2", "2ПП20-1", "2ПП20-2", "К06", "ПД6", "КС7.3-с",
            "КС7.9-с", "Итого"}

        ' j runs over 0, 2, …, 58, which is 30 pairs, so the array must hold 30 names.
        For j As Integer = 0 To 60 - 1 Step 2
            Dim r1 As Rectangle = grdBetonStal.GetCellDisplayRectangle(j, -1, True)
            Dim w2 As Integer = grdBetonStal.GetCellDisplayRectangle(j + 1, -1, True).Width
            r1.X += 1
            r1.Y += 1
            r1.Width = r1.Width + w2 - 2
            r1.Height = r1.Height / 2 - 2
            e.Graphics.FillRectangle(New SolidBrush(grdBetonStal.ColumnHeadersDefaultCellStyle.BackColor), r1)
            Dim format As New StringFormat()
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            e.Graphics.DrawString(arraySeriya(j / 2), grdBetonStal.ColumnHeadersDefaultCellStyle.Font,
            New SolidBrush(grdBetonStal.ColumnHeadersDefaultCellStyle.ForeColor), r1, format)
        Next
    End Sub

    ''' <summary>
    ''' Adds one row to each parallel grid, so every grid keeps the same row count as grdData.
    ''' </summary>
    Private Sub grdData_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles grdData.UserAddedRow

        grdVyborka.Rows.Add()
        grdBetonStal.Rows.Add()
        grdItog.Rows.Add()
        GilzaGrid.Rows.Add()
        ' The new row copies every column except column 0 from the row before it. grdItog is
        ' indexed with grdVyborka's condition, so both must have the same row count.
        If grdVyborka.RowCount > 1 Then
            For i = 1 To grdVyborka.ColumnCount - 1
                grdVyborka.Rows(grdVyborka.RowCount - 1).Cells(i).Value = grdVyborka.Rows(grdVyborka.RowCount - 2).Cells(i).Value
            Next

            For i = 1 To grdItog.ColumnCount - 1
                grdItog.Rows(grdItog.RowCount - 1).Cells(i).Value = grdItog.Rows(grdItog.RowCount - 2).Cells(i).Value
            Next
        End If

    End Sub

    ''' <summary>
    ''' The index is valid in the other grids only while their row counts match grdData. The Add
    ''' handler above keeps them in step.
    ''' </summary>
    Private Sub grdData_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles grdData.UserDeletingRow

        ' Removes the same index from each parallel grid, that of the row being deleted, before
        ' grdData removes it.
        grdVyborka.Rows.RemoveAt(e.Row.Index)
        grdBetonStal.Rows.RemoveAt(e.Row.Index)
        grdItog.Rows.RemoveAt(e.Row.Index)
        GilzaGrid.Rows.RemoveAt(e.Row.Index)

    End Sub

    ''' <summary>
    ''' Draws each grdData header caption as vertical blue text in the form's current font and sets
    ''' Handled so the grid skips its default caption.
    ''' </summary>
    Private Sub grdData_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grdData.CellPainting
        Dim sf As New StringFormat
        sf.FormatFlags = StringFormatFlags.DirectionRightToLeft Or StringFormatFlags.DirectionVertical
        sf.LineAlignment = StringAlignment.Center
        sf.Alignment = StringAlignment.Center
        If e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 Then

            e.PaintBackground(e.ClipBounds, False)
            ' The container holds the rotation below, so drawing after EndContainer returns to the
            ' unrotated coordinates.
            Dim g As Drawing2D.GraphicsContainer = e.Graphics.BeginContainer(e.Graphics.ClipBounds, e.Graphics.ClipBounds, GraphicsUnit.Pixel)

            ' Moving to the cell's right edge at header height and then turning 180° maps the box
            ' (0,0,W,H) back onto the cell. For a cell at x 100, 30 wide and 120 high, the box
            ' covers x 100–130 and y 0–120, and the vertical text reads from bottom to top.
            e.Graphics.TranslateTransform(e.CellBounds.Right, e.CellBounds.Height)
            e.Graphics.RotateTransform(180.0F)
            e.Graphics.DrawString(grdData.Columns(e.ColumnIndex).HeaderText,
                             New Font(Me.Font.Name, Me.Font.Size, FontStyle.Regular),
                             Brushes.Blue, New Rectangle(0, 0, e.CellBounds.Width, e.CellBounds.Height), sf)

            e.Graphics.EndContainer(g)

            e.Handled = True
        End If

    End Sub

End Class
