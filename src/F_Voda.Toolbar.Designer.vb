Partial Class F_Voda
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ТипКолодцаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsOpen As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCSVtoAcad As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCopyPaste As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDeleteRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsGEdit As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents УстановитьЗначаниеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents МеталToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents МуфтаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ППToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПЭToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СальникToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СейсмичностьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДиаметрКолодцаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsDublUpd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDubl As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton

End Class
