' A window for selecting sewer wells, built around an input grid, grdData, and four grids derived
' from it, grdVyborka, grdBetonStal, grdItog and GilzaGrid, which are kept row-for-row aligned
' with it. When a user adds or deletes a row in grdData, the same change is made to each derived
' grid. On load the form sets up double buffering and fonts, fills two reference grids from
' resource text or a CSV file beside the program, and builds two-tier headers on grdSeriya and
' grdBetonStal: each column shows its own caption in the lower half, and a shared caption is
' painted over each pair of columns. The recent-files list is kept in user settings, and the Open
' drop-down is rebuilt from it whenever it changes.
Imports System.Collections.Specialized
Imports System.IO
Partial Public Class F_Kanal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running number for the header cells of grdGData rows. It starts at 0 and is reset to 1 at
    ''' each "-" separator row.
    ''' </summary>
    Dim _gilzaIndex As Integer
    Dim ErrColor As Color = My.Settings.ErrColor
    Dim DefColor As Color = My.Settings.DefColor
    Dim CellColor As Color = Color.White
    Dim fName As String
    Dim countData As Integer
    Dim countVybor As Integer
    Dim countBS As Integer
    Dim countItog As Integer
    Dim BolOpenTable As Boolean = False
    Dim GilzaDataEdit As Boolean = False
    Dim _pd6Height As Integer = 110
    ''' <summary>
    ''' Upper bound on entries kept in the RecentFilesK setting. UpdateRecentFiles trims anything
    ''' beyond it.
    ''' </summary>
    Private Const MAX_RECENT_FILES As Integer = 10
    Public undoStack As New Stack(Of String)
    Public redoStack As New Stack(Of String)
    Dim txtUR As New TextBox

    Friend WithEvents cmbColName As ToolStripComboBox
    Friend WithEvents btnUslovie As ToolStripButton
    Friend WithEvents pnlFind As Panel
    Friend WithEvents colOtstoynik As DataGridViewCheckBoxColumn

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Rebuilds the Open drop-down from the RecentFilesK setting. If the setting holds no
    ''' collection yet, an empty one is stored first, so that UpdateRecentFiles can rely on it being
    ''' non-null as long as this has already run.
    ''' </summary>
    Private Sub LoadRecentFiles()
        Dim rff As StringCollection = My.Settings.RecentFilesK

        If rff Is Nothing Then
            My.Settings.RecentFilesK = New StringCollection
            rff = My.Settings.RecentFilesK
        End If

        ' Clearing first lets this be called repeatedly without duplicating menu items.
        tsOpen.DropDownItems.Clear()

        If rff.Count > 0 Then
            ' Each item's text is the full path, and RecentFileMenuItems_Click reads it back as
            ' the file name.
            tsOpen.DropDownItems.AddRange((From filepath As String In rff
                                           Select New ToolStripMenuItem(filepath, Nothing, New EventHandler(AddressOf RecentFileMenuItems_Click))).ToArray())
        End If
    End Sub
    ''' <summary>
    ''' Moves filePath to the front of the list. For example, with [A, B, C], using B gives [B, A,
    ''' C]. With ten entries and a new path, the insert makes eleven, and the loop drops index 10,
    ''' the oldest.
    ''' </summary>
    Private Sub UpdateRecentFiles(ByVal filePath As String)
        Dim rff As StringCollection = My.Settings.RecentFilesK

        If rff.Contains(filePath) Then
            rff.Remove(filePath)
        End If

        rff.Insert(0, filePath)

        While rff.Count > MAX_RECENT_FILES
            rff.RemoveAt(MAX_RECENT_FILES)
        End While

        LoadRecentFiles()
        ' The title shows fName, not filePath, so callers must set fName before calling.
        Me.Text = "Выборка канализационных колодцев" + " (" + fName + ")"
    End Sub
    ''' <summary>
    ''' The menu item's text is the stored path, so it becomes fName directly and the title is
    ''' updated to match.
    ''' </summary>
    Private Sub RecentFileMenuItems_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        fName = mnu.Text
        OpenTable(fName)
        Me.Text = "Выборка канализационных колодцев" + " (" + fName + ")"
    End Sub
    ''' <summary>
    ''' DoubleBuffered is a protected property of Control, so it is set through reflection with the
    ''' NonPublic, Instance and SetProperty flags. This cuts flicker on grids that repaint custom
    ''' headers.
    ''' </summary>
    Public Shared Sub SetDoubleBuffered(ByVal control As Control)
        GetType(Control).InvokeMember("DoubleBuffered",
        System.Reflection.BindingFlags.Instance Or
        System.Reflection.BindingFlags.NonPublic Or
        System.Reflection.BindingFlags.SetProperty,
        Nothing, control, New Object() {True})
    End Sub
    Private Sub F_Kanal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadRecentFiles()
        ' With OwnerDrawFixed, the tab captions appear only as drawn by a DrawItem handler.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        SetDoubleBuffered(grdData)
        SetDoubleBuffered(grdVyborka)
        SetDoubleBuffered(grdBetonStal)
        SetDoubleBuffered(grdItog)
        SetDoubleBuffered(GilzaGrid)
        SetDoubleBuffered(grdGData)

        Font = New Font(My.Settings.UserFont.Name, My.Settings.UserFont.Size)

        Dim collection As New System.Drawing.Text.InstalledFontCollection
        Dim drawFont As FontFamily
        For Each drawFont In collection.Families
            cmbFont.Items.Add(drawFont.Name)
        Next
        cmbFont.Text = Font.Name
        ' Font.Size is a Single and is converted implicitly to text here.
        txtFontSize.Text = Font.Size

        ' Columns.Add takes the column name and then the header text. The two material columns
        ' share the name "Материал" and show "Бетон" and "Сталь" as their own captions, in the
        ' lower header half.
        grdSeriya.Columns.Add("Материал", "Бетон")
        grdSeriya.Columns.Add("Материал", "Сталь")
        grdSeriya.Columns.Add(" ", "Класс бетона")
        grdSeriya.Columns.Add(" ", "Масса изделия")
        For i As Integer = 0 To grdSeriya.ColumnCount - 1
            grdSeriya.Columns(i).Width = 56
        Next
        grdSeriya.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        ' Doubling the header height leaves the upper half free for the group caption that
        ' grdSeriya_Paint draws. BottomCenter alignment keeps each column's own text in the lower
        ' half.
        grdSeriya.ColumnHeadersHeight *= 2
        grdSeriya.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        AddHandler grdSeriya.CellPainting,
            AddressOf Me.grdSeriya_CellPainting
        AddHandler grdSeriya.Paint,
            AddressOf Me.grdSeriya_Paint
        AddHandler grdSeriya.Scroll,
            AddressOf Me.grdSeriya_Scroll
        AddHandler grdSeriya.ColumnWidthChanged,
            AddressOf Me.grdSeriya_ColumnWidthChanged

        ' The RichTextBox is used only to split the resource text into Lines.
        Dim box = New RichTextBox()
        box.Text = My.Resources.Seriya
        Dim seriyaFields() As String
        For ii As Integer = 0 To box.Lines.Count - 1
            ' Each line must have at least five ";"-separated fields, or the indexing throws. For
            ' example, "X;a;b;c;d" gives a row headed X with cells a, b, c and d.
            seriyaFields = Split(box.Lines(ii), ";")
            grdSeriya.Rows.Add(seriyaFields(1), seriyaFields(2), seriyaFields(3), seriyaFields(4))
            grdSeriya.Rows(grdSeriya.RowCount - 1).HeaderCell.Value = seriyaFields(0)
        Next

        ' A gilza.csv file in the program's folder takes precedence over the built-in gilzy
        ' resource.
        If File.Exists(My.Application.Info.DirectoryPath & "\gilza.csv") Then
            box.Text = IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\gilza.csv")
        Else
            box.Text = My.Resources.gilzy
        End If

        Dim gilzaFields() As String
        For ind As Integer = 0 To box.Lines.Count - 1
            ' A blank line, such as a last line break leaves, adds no row.
            If Trim(box.Lines(ind)) = "" Then Continue For
            gilzaFields = Split(box.Lines(ind), ";")
            Dim added As Integer = grdGData.Rows.Add(gilzaFields(0), gilzaFields(1), gilzaFields(2))
            ' A row whose first cell is "-" acts as a group separator: it gets no number, and
            ' numbering restarts at 1. For example, rows A, B, -, C are headed " 0", " 1", (none),
            ' " 1". Str adds a leading space to non-negative numbers.
            If grdGData.Rows(added).Cells(0).Value = "-" Then
                _gilzaIndex = 1
            Else
                grdGData.Rows(added).HeaderCell.Value = Str(_gilzaIndex)
                _gilzaIndex = _gilzaIndex + 1
            End If
        Next
        box = Nothing
        ' The grid gets 24 product pairs plus "Итого", 48 columns in all, each pair being Бетон
        ' and Сталь. grdBetonStal_Paint relies on this exact count and order.
        grdBetonStal.Columns.Add("ПН10", "Бетон")
        grdBetonStal.Columns.Add("ПН10", "Сталь")
        grdBetonStal.Columns.Add("ПН15", "Бетон")
        grdBetonStal.Columns.Add("ПН15", "Сталь")
        grdBetonStal.Columns.Add("ПН20", "Бетон")
        grdBetonStal.Columns.Add("ПН20", "Сталь")
        grdBetonStal.Columns.Add("ПН25", "Бетон")
        grdBetonStal.Columns.Add("ПН25", "Сталь")
        grdBetonStal.Columns.Add("КС10.6", "Бетон")
        grdBetonStal.Columns.Add("КС10.6", "Сталь")
        grdBetonStal.Columns.Add("КС10.9", "Бетон")
        grdBetonStal.Columns.Add("КС10.9", "Сталь")
        grdBetonStal.Columns.Add("КС15.6", "Бетон")
        grdBetonStal.Columns.Add("КС15.6", "Сталь")
        grdBetonStal.Columns.Add("КС15.9", "Бетон")
        grdBetonStal.Columns.Add("КС15.9", "Сталь")
        grdBetonStal.Columns.Add("КС20.6", "Бетон")
        grdBetonStal.Columns.Add("КС20.6", "Сталь")
        grdBetonStal.Columns.Add("КС20.9", "Бетон")
        grdBetonStal.Columns.Add("КС20.9", "Сталь")
        grdBetonStal.Columns.Add("КС25.6", "Бетон")
        grdBetonStal.Columns.Add("КС25.6", "Сталь")
        grdBetonStal.Columns.Add("КС25.12", "Бетон")
        grdBetonStal.Columns.Add("КС25.12", "Сталь")
        grdBetonStal.Columns.Add("ПП10-1", "Бетон")
        grdBetonStal.Columns.Add("ПП10-1", "Сталь")
        grdBetonStal.Columns.Add("ПП10-2", "Бетон")
        grdBetonStal.Columns.Add("ПП10-2", "Сталь")
        grdBetonStal.Columns.Add("1ПП15-1", "Бетон")
        grdBetonStal.Columns.Add("1ПП15-1", "Сталь")
        grdBetonStal.Columns.Add("1ПП15-2", "Бетон")
        grdBetonStal.Columns.Add("1ПП15-2", "Сталь")
        grdBetonStal.Columns.Add("1ПП20-1", "Бетон")
        grdBetonStal.Columns.Add("1ПП20-1", "Сталь")
        grdBetonStal.Columns.Add("1ПП20-2", "Бетон")
        grdBetonStal.Columns.Add("1ПП20-2", "Сталь")
        grdBetonStal.Columns.Add("1ПП25-2", "Бетон")
        grdBetonStal.Columns.Add("1ПП25-2", "Сталь")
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
        For i As Integer = 0 To grdBetonStal.ColumnCount - 1
            grdBetonStal.Columns(i).Width = 40
        Next
        grdBetonStal.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        grdBetonStal.ColumnHeadersHeight *= 2
        grdBetonStal.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        ' Header cells of this grid are painted by M_Vybor.grdBetonStal_CellPainting, not by a
        ' method of this form.
        AddHandler grdBetonStal.CellPainting,
            AddressOf M_Vybor.grdBetonStal_CellPainting
        AddHandler grdBetonStal.Paint,
            AddressOf Me.grdBetonStal_Paint
        AddHandler grdBetonStal.Scroll,
            AddressOf Me.grdBetonStal_Scroll
        AddHandler grdBetonStal.ColumnWidthChanged,
            AddressOf Me.grdBetonStal_ColumnWidthChanged

        For i As Integer = 0 To grdItog.ColumnCount - 1
            grdItog.Columns(i).Width = 65
        Next
        colOboznachL.Width = 100
        ' Explicit Boolean true and false values make the checkbox cells hold True or False rather
        ' than other types.
        colOtstoynik.FalseValue = False
        colOtstoynik.TrueValue = True
        ' Numbering happens before cmbColName is filled, so the combo items carry the same "index
        ' name" headers as the columns.
        AddNomer(grdData)

        ' Column counts are captured here, after every column is in place. For grdBetonStal the
        ' count is 48.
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
        ' Item positions match column indexes, because the items are added in column order.
        For i = 0 To (grdData.Columns.Count - 1)
            cmbColName.Items.Add(grdData.Columns(i).HeaderText)
        Next

        ' The search panel stays hidden until it is shown elsewhere.
        pnlFind.Visible = False

        Font = New Font(My.Settings.UserFont.Name, My.Settings.UserFont.Size)
        ' The formula box uses the user's font two points larger than the rest of the form.
        rtfFormula.Font = New Font(My.Settings.UserFont.Name, My.Settings.UserFont.Size + 2)
    End Sub
    ''' <summary>
    ''' Prefixes each header with its column index. For example, column 3 with header "H" becomes "3
    ''' H". A second call would prefix the headers again.
    ''' </summary>
    Private Sub AddNomer(grd As DataGridView)
        For i As Integer = 0 To grd.ColumnCount - 1
            grd.Columns(i).HeaderText = CStr(i) & " " & grd.Columns(i).HeaderText
        Next
    End Sub
    ''' <summary>
    ''' Invalidates only the upper strip of the header, so the painted group captions are redrawn
    ''' over the new column widths. For example, a 46 px header gives a 23 px strip.
    ''' </summary>
    Private Sub grdSeriya_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
        Dim r As Rectangle = grdSeriya.DisplayRectangle
        r.Height = CInt(grdSeriya.ColumnHeadersHeight / 2)
        grdSeriya.Invalidate(r)
    End Sub
    ''' <summary>
    ''' After a scroll the columns move, so the captions positioned from their rectangles must be
    ''' repainted.
    ''' </summary>
    Private Sub grdSeriya_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        Dim r As Rectangle = grdSeriya.DisplayRectangle
        r.Height = CInt(grdSeriya.ColumnHeadersHeight / 2)
        grdSeriya.Invalidate(r)
    End Sub
    Private Sub grdSeriya_Paint(sender As Object, e As PaintEventArgs)
        Dim Naz() As String = {"Материал", " "}
        ' Columns 0 and 1 get a shared "Материал" caption and columns 2 and 3 a blank one, which
        ' paints the upper half that their cells leave.
        For ii As Integer = 0 To 3 Step 2
            Dim r1 As Rectangle
            Dim r2 As Rectangle
            ' Row index -1 selects the header cell. With cutOverflow True, a column scrolled out
            ' of view gives a clipped or empty rectangle.
            r1 = grdSeriya.GetCellDisplayRectangle(ii, -1, True)
            r2 = grdSeriya.GetCellDisplayRectangle(ii + 1, -1, True)
            Dim w2 As Integer = r2.Width
            r1.X += 1
            r1.Y += 1
            ' The caption spans both columns but stays inset by 1 px on each side. For example,
            ' two 56 px columns at X = 40 give X = 41 and width 110.
            r1.Width += w2 - 2
            ' For a 46 px header this gives 21 px, which stays inside the upper half left blank by
            ' grdSeriya_CellPainting.
            r1.Height = r1.Height / 2 - 2
            e.Graphics.FillRectangle(New SolidBrush(grdSeriya.ColumnHeadersDefaultCellStyle.BackColor), r1)
            Dim format As StringFormat = New StringFormat()
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            e.Graphics.DrawString(
              Naz(ii / 2),
              grdSeriya.ColumnHeadersDefaultCellStyle.Font,
              New SolidBrush(grdSeriya.ColumnHeadersDefaultCellStyle.ForeColor),
              r1,
              format)
        Next
    End Sub
    ''' <summary>
    ''' Header cells paint their background and text only in their lower half and mark the event
    ''' handled. The grid then leaves the upper half to grdSeriya_Paint. For example, with a 46 px
    ''' header, the painted part starts 23 px down.
    ''' </summary>
    Private Sub grdSeriya_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            Dim r2 As Rectangle = e.CellBounds
            r2.Y += e.CellBounds.Height / 2
            r2.Height = e.CellBounds.Height / 2
            e.PaintBackground(r2, True)
            e.PaintContent(r2)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same as for grdSeriya: redraws the upper header strip so group captions follow the new
    ''' widths.
    ''' </summary>
    Private Sub grdBetonStal_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
        Dim r As Rectangle = grdBetonStal.DisplayRectangle
        r.Height = CInt(grdBetonStal.ColumnHeadersHeight / 2)
        grdBetonStal.Invalidate(r)
    End Sub
    Private Sub grdBetonStal_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        Dim r As Rectangle = grdBetonStal.DisplayRectangle
        r.Height = CInt(grdBetonStal.ColumnHeadersHeight / 2)
        grdBetonStal.Invalidate(r)
    End Sub
    ''' <summary>
    ''' Draws one caption over each Бетон/Сталь pair. The pair starting at column ii takes Naz(ii /
    ''' 2), so ii = 46 gives Naz(23), "Итого". The loop needs all 48 columns to exist.
    ''' </summary>
    Private Sub grdBetonStal_Paint(sender As Object, e As PaintEventArgs)
        Dim Naz() As String = {"ПН10", "ПН15", "ПН20", "ПН25", "КС10.6", "КС10.9", "КС15.6", "КС15.9", "КС20.6", "КС20.9", "КС25.6", "КС25.9", "ПП10-1", "ПП10-2", "1ПП15-1", "1ПП15-2", "1ПП20-1", "1ПП20-2", "1ПП25-2", "К06", "ПД6", "КС7.3-с", "КС7.9-с", "Итого"}
        ' The bound of 47 matches the 48 columns added in F_Kanal_Load.
        For ii As Integer = 0 To 48 - 1 Step 2
            Dim r1 As Rectangle
            Dim r2 As Rectangle
            r1 = grdBetonStal.GetCellDisplayRectangle(ii, -1, True)
            r2 = grdBetonStal.GetCellDisplayRectangle(ii + 1, -1, True)
            Dim w2 As Integer = r2.Width
            r1.X += 1
            r1.Y += 1
            r1.Width += w2 - 2
            r1.Height = r1.Height / 2 - 2
            e.Graphics.FillRectangle(New SolidBrush(grdBetonStal.ColumnHeadersDefaultCellStyle.BackColor), r1)
            Dim format As StringFormat = New StringFormat()
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            e.Graphics.DrawString(
              Naz(ii / 2),
              grdBetonStal.ColumnHeadersDefaultCellStyle.Font,
              New SolidBrush(grdBetonStal.ColumnHeadersDefaultCellStyle.ForeColor),
              r1,
              format)
        Next
    End Sub
    ''' <summary>
    ''' Adds one row to each derived grid, so row indexes stay aligned with grdData.
    ''' </summary>
    Private Sub grdData_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles grdData.UserAddedRow
        grdVyborka.Rows.Add()
        grdBetonStal.Rows.Add()
        grdItog.Rows.Add()
        GilzaGrid.Rows.Add()
        ' When a previous row exists, the new row copies columns 1 onward from it in grdVyborka
        ' and grdItog, so its settings carry over. Column 0 is left empty.
        If grdVyborka.RowCount > 1 Then
            For i As Integer = 1 To grdVyborka.ColumnCount - 1
                grdVyborka.Rows(grdVyborka.RowCount - 1).Cells(i).Value = grdVyborka.Rows(grdVyborka.RowCount - 2).Cells(i).Value
            Next
            For i As Integer = 1 To grdItog.ColumnCount - 1
                grdItog.Rows(grdItog.RowCount - 1).Cells(i).Value = grdItog.Rows(grdItog.RowCount - 2).Cells(i).Value
            Next
        End If
    End Sub
    ''' <summary>
    ''' The derived grids are kept row-aligned with grdData by removing the same index from each,
    ''' that of the row being deleted, before grdData removes it. This assumes they hold exactly as
    ''' many rows as grdData.
    ''' </summary>
    Private Sub grdData_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles grdData.UserDeletingRow
        grdVyborka.Rows.RemoveAt(e.Row.Index)
        grdBetonStal.Rows.RemoveAt(e.Row.Index)
        grdItog.Rows.RemoveAt(e.Row.Index)
        GilzaGrid.Rows.RemoveAt(e.Row.Index)
    End Sub
    ''' <summary>
    ''' Draws grdData header captions vertically in blue, using the form's font, and suppresses
    ''' default painting. Ordinary cells are painted as usual.
    ''' </summary>
    Private Sub grdData_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grdData.CellPainting
        Dim format As StringFormat = New StringFormat()
        format.FormatFlags = StringFormatFlags.DirectionVertical Or StringFormatFlags.DirectionRightToLeft
        format.LineAlignment = StringAlignment.Center
        format.Alignment = StringAlignment.Center
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            e.PaintBackground(e.ClipBounds, False)
            Dim container As System.Drawing.Drawing2D.GraphicsContainer = e.Graphics.BeginContainer(e.Graphics.ClipBounds, e.Graphics.ClipBounds, GraphicsUnit.Pixel)
            ' Translating to (Right, Height) and then rotating 180 degrees maps the rectangle at
            ' (0, 0) back onto the header cell, turned over. Text drawn downward therefore reads
            ' bottom-to-top. Using Height rather than Bottom assumes the header row starts at Y =
            ' 0.
            e.Graphics.TranslateTransform(e.CellBounds.Right, e.CellBounds.Height)
            e.Graphics.RotateTransform(180)
            e.Graphics.DrawString(grdData.Columns(e.ColumnIndex).HeaderText, New Font(Font.Name, Font.Size, FontStyle.Regular), Brushes.Blue, New Rectangle(0, 0, e.CellBounds.Width, e.CellBounds.Height), format)
            ' Ending the container restores the transform, so later cells are painted unrotated.
            e.Graphics.EndContainer(container)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same vertical header drawing as grdData_CellPainting, applied to grdItog.
    ''' </summary>
    Private Sub grdItog_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grdItog.CellPainting
        Dim format As StringFormat = New StringFormat()
        format.FormatFlags = StringFormatFlags.DirectionVertical Or StringFormatFlags.DirectionRightToLeft
        format.LineAlignment = StringAlignment.Center
        format.Alignment = StringAlignment.Center
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            e.PaintBackground(e.ClipBounds, False)
            Dim container As System.Drawing.Drawing2D.GraphicsContainer = e.Graphics.BeginContainer(e.Graphics.ClipBounds, e.Graphics.ClipBounds, GraphicsUnit.Pixel)
            e.Graphics.TranslateTransform(e.CellBounds.Right, e.CellBounds.Height)
            e.Graphics.RotateTransform(180)
            e.Graphics.DrawString(grdItog.Columns(e.ColumnIndex).HeaderText, New Font(Font.Name, Font.Size, FontStyle.Regular), Brushes.Blue, New Rectangle(0, 0, e.CellBounds.Width, e.CellBounds.Height), format)
            e.Graphics.EndContainer(container)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same vertical header drawing as grdData_CellPainting, applied to grdVyborka.
    ''' </summary>
    Private Sub grdVyborka_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grdVyborka.CellPainting
        Dim format As StringFormat = New StringFormat()
        format.FormatFlags = StringFormatFlags.DirectionVertical Or StringFormatFlags.DirectionRightToLeft
        format.LineAlignment = StringAlignment.Center
        format.Alignment = StringAlignment.Center
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            e.PaintBackground(e.ClipBounds, False)
            Dim container As System.Drawing.Drawing2D.GraphicsContainer = e.Graphics.BeginContainer(e.Graphics.ClipBounds, e.Graphics.ClipBounds, GraphicsUnit.Pixel)
            e.Graphics.TranslateTransform(e.CellBounds.Right, e.CellBounds.Height)
            e.Graphics.RotateTransform(180)
            e.Graphics.DrawString(grdVyborka.Columns(e.ColumnIndex).HeaderText, New Font(Font.Name, Font.Size, FontStyle.Regular), Brushes.Blue, New Rectangle(0, 0, e.CellBounds.Width, e.CellBounds.Height), format)
            e.Graphics.EndContainer(container)
            e.Handled = True
        End If
    End Sub

End Class
