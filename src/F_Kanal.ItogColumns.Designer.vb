Imports System.Windows.Forms

Partial Class F_Kanal
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents grpFormula As System.Windows.Forms.GroupBox
    Friend WithEvents rtfFormula As System.Windows.Forms.RichTextBox
    Friend WithEvents colKirpCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKirpObyom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDoborBeton As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDoborObem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTipL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOboznachL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVesL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRBeton As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRStal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTipS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMassaS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkobaS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkobaM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGidrNar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPesokKol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBetonKol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZamok As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGidrVnutr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOtmostB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOtmostS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLotokB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLotokM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMS5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMS6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMS7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMS8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMSSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMSGorl As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
