Partial Class F_Kanal
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents grdData As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grdVyborka As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdSeriya As System.Windows.Forms.DataGridView
    Friend WithEvents grdBetonStal As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents tsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdItog As System.Windows.Forms.DataGridView
    Friend WithEvents Column78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column79 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSplitButton1 As ToolStripSplitButton
    Friend WithEvents btnVert As ToolStripMenuItem
    Friend WithEvents btnHorizont As ToolStripMenuItem
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents grpShema As GroupBox
    Friend WithEvents grpOtstoynik As GroupBox
    Friend WithEvents grpKolodec As GroupBox
    Friend WithEvents OpenPicture As PictureBox
    Friend WithEvents ClosedPicture As PictureBox
    Friend WithEvents tsInfo As ToolStripButton
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents tsExcel As ToolStripButton
    Friend WithEvents tsSaveAs As ToolStripButton
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents NumericUpDown3 As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents numDk15 As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents numDk10 As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents cmbFont As ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents txtFontSize As ToolStripTextBox
    Friend WithEvents chkDiamKol As CheckBox
    Friend WithEvents tsCopyPaste As ToolStripSeparator
    Friend WithEvents tsMainTable As ToolStripMenuItem
    Friend WithEvents tsAddRow As ToolStripButton
    Friend WithEvents tsDeleteRow As ToolStripButton

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    End Sub
End Class
