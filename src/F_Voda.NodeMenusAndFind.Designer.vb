Partial Class F_Voda
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Friend WithEvents У9ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents У10гToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents У11ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents У12гToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents У13ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents У14гToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents У15ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents У16гToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents МонтажнаяСхемаToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ4ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ5ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ6ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ7ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ8ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ9ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ10ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ11ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ12ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ13ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ14ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents СМ15ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents cmbColName As ToolStripComboBox
    Friend WithEvents btnUslovie As ToolStripButton
    Friend WithEvents pnlFind As Panel
    Friend WithEvents lstFind As ListBox
    Friend WithEvents txtFind As ToolStripTextBox
    Friend WithEvents btnFind As ToolStripButton
    Friend WithEvents mnuZeroNull As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ОчиститьToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ДорогагрунтToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewComboBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewComboBoxColumn
    Friend WithEvents colOtstoynik As DataGridViewCheckBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewComboBoxColumn
    Friend WithEvents Column76 As DataGridViewComboBoxColumn
    Friend WithEvents Column14 As DataGridViewComboBoxColumn
    Friend WithEvents Column15 As DataGridViewComboBoxColumn
#End Region

End Class
