Partial Class F_Voda
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents grdSeriya As DataGridView
    Friend WithEvents grdBetonStal As DataGridView
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents grdItog As DataGridView
    Friend WithEvents grpInfo As GroupBox
    Friend WithEvents grpDubl As GroupBox
    Friend WithEvents chkDubl As CheckedListBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents splMain As SplitContainer
    Friend WithEvents grdData As DataGridView
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents grdVyborka As DataGridView
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents GilzaGrid As DataGridView
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents grdGData As DataGridView
    Friend WithEvents Column73 As DataGridViewTextBoxColumn
    Friend WithEvents Column74 As DataGridViewTextBoxColumn
    Friend WithEvents Column75 As DataGridViewTextBoxColumn
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents rtfNullItog As RichTextBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents rtfItog As RichTextBox
    Friend WithEvents status As StatusStrip
    Friend WithEvents tsProg As ToolStripProgressBar
    Friend WithEvents lblProg As ToolStripStatusLabel
    Friend WithEvents МаркаКолодцаToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsI As ToolStripMenuItem
    Friend WithEvents tsII As ToolStripMenuItem
    Friend WithEvents tsIII As ToolStripMenuItem
    Friend WithEvents ВременнаяНагрузкаToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents КПаToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Н30ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents НК80ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents РасположениеЛюкаToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ЗеленаяЗонаToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ДорогаToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents НезастроеннаяТерриторияToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents РабочаяЧастьToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    End Sub
End Class
