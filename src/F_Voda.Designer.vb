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
        Me.components = New System.ComponentModel.Container()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsOpen = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.tsSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsExcel = New System.Windows.Forms.ToolStripButton()
        Me.tsCSVtoAcad = New System.Windows.Forms.ToolStripButton()
        Me.tsCopyPaste = New System.Windows.Forms.ToolStripSeparator()
        Me.tsCut = New System.Windows.Forms.ToolStripButton()
        Me.tsCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsPaste = New System.Windows.Forms.ToolStripButton()
        Me.tsAddRow = New System.Windows.Forms.ToolStripButton()
        Me.tsDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.tsUp = New System.Windows.Forms.ToolStripButton()
        Me.tsDown = New System.Windows.Forms.ToolStripButton()
        Me.tsUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsRedo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsGEdit = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsDublUpd = New System.Windows.Forms.ToolStripButton()
        Me.tsDubl = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsInfo = New System.Windows.Forms.ToolStripButton()
        Me.tsHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbFont = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtFontSize = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsErrColor = New System.Windows.Forms.ToolStripButton()
        Me.tsDefColor = New System.Windows.Forms.ToolStripButton()
        Me.tsEditColor = New System.Windows.Forms.ToolStripButton()
        Me.tsCellColor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbColName = New System.Windows.Forms.ToolStripComboBox()
        Me.btnUslovie = New System.Windows.Forms.ToolStripButton()
        Me.txtFind = New System.Windows.Forms.ToolStripTextBox()
        Me.btnFind = New System.Windows.Forms.ToolStripButton()
        Me.УстановитьЗначаниеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МеталToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МуфтаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ППToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПЭToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СальникToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ОчиститьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СейсмичностьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ТипКолодцаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У2аToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У4гToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У6гToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У8гToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У10гToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У12гToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У14гToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.У16гToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МонтажнаяСхемаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СМ15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МаркаКолодцаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsI = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsII = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsIII = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВременнаяНагрузкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КПаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Н30ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НК80ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.РасположениеЛюкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗеленаяЗонаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДорогаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДорогагрунтToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НезастроеннаяТерриторияToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.РабочаяЧастьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДиаметрКолодцаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZeroNull = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnVert = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnHorizont = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMainTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.StatusStrip()
        Me.tsProg = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblProg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlFind = New System.Windows.Forms.Panel()
        Me.lstFind = New System.Windows.Forms.ListBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grpInfo = New System.Windows.Forms.GroupBox()
        Me.tlpInfo = New System.Windows.Forms.TableLayoutPanel()
        Me.UnitPicture1 = New System.Windows.Forms.PictureBox()
        Me.CmPicture1 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture2 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture2A = New System.Windows.Forms.PictureBox()
        Me.CmPicture2 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture3 = New System.Windows.Forms.PictureBox()
        Me.CmPicture3 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture4 = New System.Windows.Forms.PictureBox()
        Me.CmPicture4 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture5 = New System.Windows.Forms.PictureBox()
        Me.CmPicture5 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture6 = New System.Windows.Forms.PictureBox()
        Me.CmPicture6 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture7 = New System.Windows.Forms.PictureBox()
        Me.CmPicture7 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture8 = New System.Windows.Forms.PictureBox()
        Me.CmPicture8 = New System.Windows.Forms.PictureBox()
        Me.UnitPicture9 = New System.Windows.Forms.PictureBox()
        Me.CmPicture9 = New System.Windows.Forms.PictureBox()
        Me.picU10 = New System.Windows.Forms.PictureBox()
        Me.picCM10 = New System.Windows.Forms.PictureBox()
        Me.picU11 = New System.Windows.Forms.PictureBox()
        Me.picCM11 = New System.Windows.Forms.PictureBox()
        Me.picU12 = New System.Windows.Forms.PictureBox()
        Me.picCM12 = New System.Windows.Forms.PictureBox()
        Me.picU13 = New System.Windows.Forms.PictureBox()
        Me.picCM13 = New System.Windows.Forms.PictureBox()
        Me.picU14 = New System.Windows.Forms.PictureBox()
        Me.picCM14 = New System.Windows.Forms.PictureBox()
        Me.picU15 = New System.Windows.Forms.PictureBox()
        Me.picCM15 = New System.Windows.Forms.PictureBox()
        Me.picU16 = New System.Windows.Forms.PictureBox()
        Me.grpDubl = New System.Windows.Forms.GroupBox()
        Me.chkDubl = New System.Windows.Forms.CheckedListBox()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.grdData = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grdVyborka = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdSeriya = New System.Windows.Forms.DataGridView()
        Me.grdBetonStal = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.grdItog = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GilzaGrid = New System.Windows.Forms.DataGridView()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.grdGData = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rtfItog = New System.Windows.Forms.RichTextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rtfNullItog = New System.Windows.Forms.RichTextBox()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colOtstoynik = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column76 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column66 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column77 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column78 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column84 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column85 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column86 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column87 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column88 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column89 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column79 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column80 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column81 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column82 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDoborBeton = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDoborObem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTipL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOboznachL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVesL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRBeton = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRStal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTipS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMassaS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkobaS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkobaM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGidrNar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPesokKol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBetonKol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZamok = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGidrVnutr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOtmostB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOtmostS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLotokM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMS3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMS4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMS5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMS6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMS7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMS8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMSSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMSGorl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column74 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMain.SuspendLayout()
        Me.status.SuspendLayout()
        Me.pnlFind.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpInfo.SuspendLayout()
        Me.tlpInfo.SuspendLayout()
        Me.grpDubl.SuspendLayout()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture2A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitPicture9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmPicture9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picU10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCM10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picU11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCM11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picU12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCM12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picU13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCM13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picU14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCM14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picU15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCM15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picU16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVyborka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSeriya, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdBetonStal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdItog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GilzaGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsOpen, Me.tsSave, Me.tsSaveAs, Me.toolStripSeparator, Me.tsExcel, Me.tsCSVtoAcad, Me.tsCopyPaste, Me.tsCut, Me.tsCopy, Me.tsPaste, Me.tsAddRow, Me.tsDeleteRow, Me.tsUp, Me.tsDown, Me.tsUndo, Me.tsRedo, Me.ToolStripSeparator3, Me.tsGEdit, Me.tsEdit, Me.ToolStripSeparator5, Me.ToolStripLabel3, Me.tsDublUpd, Me.tsDubl, Me.toolStripSeparator1, Me.ToolStripSplitButton1, Me.tsInfo, Me.tsHelp, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.cmbFont, Me.ToolStripLabel2, Me.txtFontSize, Me.ToolStripSeparator4, Me.tsErrColor, Me.tsDefColor, Me.tsEditColor, Me.tsCellColor, Me.ToolStripSeparator6, Me.ToolStripLabel4, Me.cmbColName, Me.btnUslovie, Me.txtFind, Me.btnFind})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1200, 25)
        Me.tsMain.TabIndex = 0
        '
        'tsOpen
        '
        Me.tsOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsOpen.Name = "tsOpen"
        Me.tsOpen.Text = "Открыть"
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Text = "Сохранить"
        '
        'tsSaveAs
        '
        Me.tsSaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSaveAs.Name = "tsSaveAs"
        Me.tsSaveAs.Text = "Сохранить как"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        '
        'tsExcel
        '
        Me.tsExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsExcel.Name = "tsExcel"
        Me.tsExcel.Text = "Excel"
        '
        'tsCSVtoAcad
        '
        Me.tsCSVtoAcad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsCSVtoAcad.Name = "tsCSVtoAcad"
        Me.tsCSVtoAcad.Text = "AutoCAD"
        '
        'tsCopyPaste
        '
        Me.tsCopyPaste.Name = "tsCopyPaste"
        '
        'tsCut
        '
        Me.tsCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsCut.Name = "tsCut"
        Me.tsCut.Text = "Вырезать"
        '
        'tsCopy
        '
        Me.tsCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsCopy.Name = "tsCopy"
        Me.tsCopy.Text = "Копировать"
        '
        'tsPaste
        '
        Me.tsPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsPaste.Name = "tsPaste"
        Me.tsPaste.Text = "Вставить"
        '
        'tsAddRow
        '
        Me.tsAddRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsAddRow.Name = "tsAddRow"
        Me.tsAddRow.Text = "+ строка"
        '
        'tsDeleteRow
        '
        Me.tsDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsDeleteRow.Name = "tsDeleteRow"
        Me.tsDeleteRow.Text = "- строка"
        '
        'tsUp
        '
        Me.tsUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsUp.Name = "tsUp"
        Me.tsUp.Text = "Вверх"
        '
        'tsDown
        '
        Me.tsDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsDown.Name = "tsDown"
        Me.tsDown.Text = "Вниз"
        '
        'tsUndo
        '
        Me.tsUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsUndo.Name = "tsUndo"
        Me.tsUndo.Text = "Отменить"
        '
        'tsRedo
        '
        Me.tsRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsRedo.Name = "tsRedo"
        Me.tsRedo.Text = "Повторить"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'tsGEdit
        '
        Me.tsGEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.УстановитьЗначаниеToolStripMenuItem, Me.СейсмичностьToolStripMenuItem, Me.ТипКолодцаToolStripMenuItem, Me.МонтажнаяСхемаToolStripMenuItem, Me.МаркаКолодцаToolStripMenuItem, Me.ВременнаяНагрузкаToolStripMenuItem, Me.РасположениеЛюкаToolStripMenuItem, Me.РабочаяЧастьToolStripMenuItem, Me.ДиаметрКолодцаToolStripMenuItem, Me.mnuZeroNull})
        Me.tsGEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsGEdit.Name = "tsGEdit"
        Me.tsGEdit.Text = "Групповое изменение"
        Me.tsGEdit.Enabled = False
        '
        'tsEdit
        '
        Me.tsEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsEdit.Name = "tsEdit"
        Me.tsEdit.Text = "Значение"
        Me.tsEdit.Enabled = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "Дубли"
        '
        'tsDublUpd
        '
        Me.tsDublUpd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsDublUpd.Name = "tsDublUpd"
        Me.tsDublUpd.Text = "Обновить"
        '
        'tsDubl
        '
        Me.tsDubl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsDubl.Name = "tsDubl"
        Me.tsDubl.Text = "Копировать дубли"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnVert, Me.btnHorizont, Me.tsMainTable})
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Text = "Вид"
        '
        'tsInfo
        '
        Me.tsInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsInfo.Name = "tsInfo"
        Me.tsInfo.Text = "Инфо"
        '
        'tsHelp
        '
        Me.tsHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsHelp.Name = "tsHelp"
        Me.tsHelp.Text = "Справка"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Шрифт"
        '
        'cmbFont
        '
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.Size = New System.Drawing.Size(140, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "Размер"
        '
        'txtFontSize
        '
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(30, 25)
        Me.txtFontSize.Control.MinimumSize = New System.Drawing.Size(30, 0) 'Mono lays the box out by its text box's own width
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'tsErrColor
        '
        Me.tsErrColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsErrColor.Name = "tsErrColor"
        Me.tsErrColor.Text = "Ошибка"
        '
        'tsDefColor
        '
        Me.tsDefColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsDefColor.Name = "tsDefColor"
        Me.tsDefColor.Text = "Выделение"
        '
        'tsEditColor
        '
        Me.tsEditColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsEditColor.Name = "tsEditColor"
        Me.tsEditColor.Text = "Правка"
        '
        'tsCellColor
        '
        Me.tsCellColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsCellColor.Name = "tsCellColor"
        Me.tsCellColor.Text = "Маркер"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Text = "Поиск"
        '
        'cmbColName
        '
        Me.cmbColName.Name = "cmbColName"
        Me.cmbColName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColName.Size = New System.Drawing.Size(160, 25)
        Me.cmbColName.ToolTipText = "Столбец для поиска"
        '
        'btnUslovie
        '
        Me.btnUslovie.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUslovie.Name = "btnUslovie"
        Me.btnUslovie.Text = "="
        '
        'txtFind
        '
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(80, 25)
        Me.txtFind.Control.MinimumSize = New System.Drawing.Size(80, 0) 'Mono lays the box out by its text box's own width
        'Mono does not pass a click on the text box on to txtFind.Click, as .NET does
        If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler Me.txtFind.Control.Click, Sub() Me.txtFind.PerformClick()
        Me.txtFind.ToolTipText = "Значение для поиска"
        '
        'btnFind
        '
        Me.btnFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Text = "Найти"
        '
        'УстановитьЗначаниеToolStripMenuItem
        '
        Me.УстановитьЗначаниеToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.МеталToolStripMenuItem, Me.МуфтаToolStripMenuItem, Me.ППToolStripMenuItem, Me.ПЭToolStripMenuItem, Me.СальникToolStripMenuItem, Me.ToolStripSeparator7, Me.ОчиститьToolStripMenuItem})
        Me.УстановитьЗначаниеToolStripMenuItem.Name = "УстановитьЗначаниеToolStripMenuItem"
        Me.УстановитьЗначаниеToolStripMenuItem.Text = "Тип гильзы"
        '
        'МеталToolStripMenuItem
        '
        Me.МеталToolStripMenuItem.Name = "МеталToolStripMenuItem"
        Me.МеталToolStripMenuItem.Text = "Метал"
        '
        'МуфтаToolStripMenuItem
        '
        Me.МуфтаToolStripMenuItem.Name = "МуфтаToolStripMenuItem"
        Me.МуфтаToolStripMenuItem.Text = "Муфта"
        '
        'ППToolStripMenuItem
        '
        Me.ППToolStripMenuItem.Name = "ППToolStripMenuItem"
        Me.ППToolStripMenuItem.Text = "ПП"
        '
        'ПЭToolStripMenuItem
        '
        Me.ПЭToolStripMenuItem.Name = "ПЭToolStripMenuItem"
        Me.ПЭToolStripMenuItem.Text = "ПЭ"
        '
        'СальникToolStripMenuItem
        '
        Me.СальникToolStripMenuItem.Name = "СальникToolStripMenuItem"
        Me.СальникToolStripMenuItem.Text = "Сальник"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ОчиститьToolStripMenuItem
        '
        Me.ОчиститьToolStripMenuItem.Name = "ОчиститьToolStripMenuItem"
        Me.ОчиститьToolStripMenuItem.Text = "Очистить"
        '
        'СейсмичностьToolStripMenuItem
        '
        Me.СейсмичностьToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts1, Me.ts2, Me.ts3, Me.ts4, Me.ts5, Me.ts6, Me.ts7, Me.ts8, Me.ts9})
        Me.СейсмичностьToolStripMenuItem.Name = "СейсмичностьToolStripMenuItem"
        Me.СейсмичностьToolStripMenuItem.Text = "Сейсмичность"
        '
        'ts1
        '
        Me.ts1.Name = "ts1"
        Me.ts1.Text = "1 балл"
        '
        'ts2
        '
        Me.ts2.Name = "ts2"
        Me.ts2.Text = "2 балла"
        '
        'ts3
        '
        Me.ts3.Name = "ts3"
        Me.ts3.Text = "3 балла"
        '
        'ts4
        '
        Me.ts4.Name = "ts4"
        Me.ts4.Text = "4 балла"
        '
        'ts5
        '
        Me.ts5.Name = "ts5"
        Me.ts5.Text = "5 баллов"
        '
        'ts6
        '
        Me.ts6.Name = "ts6"
        Me.ts6.Text = "6 баллов"
        '
        'ts7
        '
        Me.ts7.Name = "ts7"
        Me.ts7.Text = "7 баллов"
        '
        'ts8
        '
        Me.ts8.Name = "ts8"
        Me.ts8.Text = "8 баллов"
        '
        'ts9
        '
        Me.ts9.Name = "ts9"
        Me.ts9.Text = "9 баллов"
        '
        'ТипКолодцаToolStripMenuItem
        '
        Me.ТипКолодцаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.У1ToolStripMenuItem, Me.У2ToolStripMenuItem, Me.У2аToolStripMenuItem, Me.У3ToolStripMenuItem, Me.У4гToolStripMenuItem, Me.У5ToolStripMenuItem, Me.У6гToolStripMenuItem, Me.У7ToolStripMenuItem, Me.У8гToolStripMenuItem, Me.У9ToolStripMenuItem, Me.У10гToolStripMenuItem, Me.У11ToolStripMenuItem, Me.У12гToolStripMenuItem, Me.У13ToolStripMenuItem, Me.У14гToolStripMenuItem, Me.У15ToolStripMenuItem, Me.У16гToolStripMenuItem})
        Me.ТипКолодцаToolStripMenuItem.Name = "ТипКолодцаToolStripMenuItem"
        Me.ТипКолодцаToolStripMenuItem.Text = "Тип узла"
        '
        'У1ToolStripMenuItem
        '
        Me.У1ToolStripMenuItem.Name = "У1ToolStripMenuItem"
        Me.У1ToolStripMenuItem.Text = "У-1"
        '
        'У2ToolStripMenuItem
        '
        Me.У2ToolStripMenuItem.Name = "У2ToolStripMenuItem"
        Me.У2ToolStripMenuItem.Text = "У-2"
        '
        'У2аToolStripMenuItem
        '
        Me.У2аToolStripMenuItem.Name = "У2аToolStripMenuItem"
        Me.У2аToolStripMenuItem.Text = "У-2а"
        '
        'У3ToolStripMenuItem
        '
        Me.У3ToolStripMenuItem.Name = "У3ToolStripMenuItem"
        Me.У3ToolStripMenuItem.Text = "У-3"
        '
        'У4гToolStripMenuItem
        '
        Me.У4гToolStripMenuItem.Name = "У4гToolStripMenuItem"
        Me.У4гToolStripMenuItem.Text = "У-4г"
        '
        'У5ToolStripMenuItem
        '
        Me.У5ToolStripMenuItem.Name = "У5ToolStripMenuItem"
        Me.У5ToolStripMenuItem.Text = "У-5"
        '
        'У6гToolStripMenuItem
        '
        Me.У6гToolStripMenuItem.Name = "У6гToolStripMenuItem"
        Me.У6гToolStripMenuItem.Text = "У-6г"
        '
        'У7ToolStripMenuItem
        '
        Me.У7ToolStripMenuItem.Name = "У7ToolStripMenuItem"
        Me.У7ToolStripMenuItem.Text = "У-7"
        '
        'У8гToolStripMenuItem
        '
        Me.У8гToolStripMenuItem.Name = "У8гToolStripMenuItem"
        Me.У8гToolStripMenuItem.Text = "У-8г"
        '
        'У9ToolStripMenuItem
        '
        Me.У9ToolStripMenuItem.Name = "У9ToolStripMenuItem"
        Me.У9ToolStripMenuItem.Text = "У-9"
        '
        'У10гToolStripMenuItem
        '
        Me.У10гToolStripMenuItem.Name = "У10гToolStripMenuItem"
        Me.У10гToolStripMenuItem.Text = "У-10г"
        '
        'У11ToolStripMenuItem
        '
        Me.У11ToolStripMenuItem.Name = "У11ToolStripMenuItem"
        Me.У11ToolStripMenuItem.Text = "У-11"
        '
        'У12гToolStripMenuItem
        '
        Me.У12гToolStripMenuItem.Name = "У12гToolStripMenuItem"
        Me.У12гToolStripMenuItem.Text = "У-12г"
        '
        'У13ToolStripMenuItem
        '
        Me.У13ToolStripMenuItem.Name = "У13ToolStripMenuItem"
        Me.У13ToolStripMenuItem.Text = "У-13"
        '
        'У14гToolStripMenuItem
        '
        Me.У14гToolStripMenuItem.Name = "У14гToolStripMenuItem"
        Me.У14гToolStripMenuItem.Text = "У-14г"
        '
        'У15ToolStripMenuItem
        '
        Me.У15ToolStripMenuItem.Name = "У15ToolStripMenuItem"
        Me.У15ToolStripMenuItem.Text = "У-15"
        '
        'У16гToolStripMenuItem
        '
        Me.У16гToolStripMenuItem.Name = "У16гToolStripMenuItem"
        Me.У16гToolStripMenuItem.Text = "У-16г"
        '
        'МонтажнаяСхемаToolStripMenuItem
        '
        Me.МонтажнаяСхемаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СМ1ToolStripMenuItem, Me.СМ2ToolStripMenuItem, Me.СМ3ToolStripMenuItem, Me.СМ4ToolStripMenuItem, Me.СМ5ToolStripMenuItem, Me.СМ6ToolStripMenuItem, Me.СМ7ToolStripMenuItem, Me.СМ8ToolStripMenuItem, Me.СМ9ToolStripMenuItem, Me.СМ10ToolStripMenuItem, Me.СМ11ToolStripMenuItem, Me.СМ12ToolStripMenuItem, Me.СМ13ToolStripMenuItem, Me.СМ14ToolStripMenuItem, Me.СМ15ToolStripMenuItem})
        Me.МонтажнаяСхемаToolStripMenuItem.Name = "МонтажнаяСхемаToolStripMenuItem"
        Me.МонтажнаяСхемаToolStripMenuItem.Text = "Монтажная схема"
        '
        'СМ1ToolStripMenuItem
        '
        Me.СМ1ToolStripMenuItem.Name = "СМ1ToolStripMenuItem"
        Me.СМ1ToolStripMenuItem.Text = "СМ-1"
        '
        'СМ2ToolStripMenuItem
        '
        Me.СМ2ToolStripMenuItem.Name = "СМ2ToolStripMenuItem"
        Me.СМ2ToolStripMenuItem.Text = "СМ-2"
        '
        'СМ3ToolStripMenuItem
        '
        Me.СМ3ToolStripMenuItem.Name = "СМ3ToolStripMenuItem"
        Me.СМ3ToolStripMenuItem.Text = "СМ-3"
        '
        'СМ4ToolStripMenuItem
        '
        Me.СМ4ToolStripMenuItem.Name = "СМ4ToolStripMenuItem"
        Me.СМ4ToolStripMenuItem.Text = "СМ-4"
        '
        'СМ5ToolStripMenuItem
        '
        Me.СМ5ToolStripMenuItem.Name = "СМ5ToolStripMenuItem"
        Me.СМ5ToolStripMenuItem.Text = "СМ-5"
        '
        'СМ6ToolStripMenuItem
        '
        Me.СМ6ToolStripMenuItem.Name = "СМ6ToolStripMenuItem"
        Me.СМ6ToolStripMenuItem.Text = "СМ-6"
        '
        'СМ7ToolStripMenuItem
        '
        Me.СМ7ToolStripMenuItem.Name = "СМ7ToolStripMenuItem"
        Me.СМ7ToolStripMenuItem.Text = "СМ-7"
        '
        'СМ8ToolStripMenuItem
        '
        Me.СМ8ToolStripMenuItem.Name = "СМ8ToolStripMenuItem"
        Me.СМ8ToolStripMenuItem.Text = "СМ-8"
        '
        'СМ9ToolStripMenuItem
        '
        Me.СМ9ToolStripMenuItem.Name = "СМ9ToolStripMenuItem"
        Me.СМ9ToolStripMenuItem.Text = "СМ-9"
        '
        'СМ10ToolStripMenuItem
        '
        Me.СМ10ToolStripMenuItem.Name = "СМ10ToolStripMenuItem"
        Me.СМ10ToolStripMenuItem.Text = "СМ-10"
        '
        'СМ11ToolStripMenuItem
        '
        Me.СМ11ToolStripMenuItem.Name = "СМ11ToolStripMenuItem"
        Me.СМ11ToolStripMenuItem.Text = "СМ-11"
        '
        'СМ12ToolStripMenuItem
        '
        Me.СМ12ToolStripMenuItem.Name = "СМ12ToolStripMenuItem"
        Me.СМ12ToolStripMenuItem.Text = "СМ-12"
        '
        'СМ13ToolStripMenuItem
        '
        Me.СМ13ToolStripMenuItem.Name = "СМ13ToolStripMenuItem"
        Me.СМ13ToolStripMenuItem.Text = "СМ-13"
        '
        'СМ14ToolStripMenuItem
        '
        Me.СМ14ToolStripMenuItem.Name = "СМ14ToolStripMenuItem"
        Me.СМ14ToolStripMenuItem.Text = "СМ-14"
        '
        'СМ15ToolStripMenuItem
        '
        Me.СМ15ToolStripMenuItem.Name = "СМ15ToolStripMenuItem"
        Me.СМ15ToolStripMenuItem.Text = "СМ-15"
        '
        'МаркаКолодцаToolStripMenuItem
        '
        Me.МаркаКолодцаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsI, Me.tsII, Me.tsIII})
        Me.МаркаКолодцаToolStripMenuItem.Name = "МаркаКолодцаToolStripMenuItem"
        Me.МаркаКолодцаToolStripMenuItem.Text = "Марка колодца"
        '
        'tsI
        '
        Me.tsI.Name = "tsI"
        Me.tsI.Text = "I - сухие грунты"
        '
        'tsII
        '
        Me.tsII.Name = "tsII"
        Me.tsII.Text = "II - мокрые грунты"
        '
        'tsIII
        '
        Me.tsIII.Name = "tsIII"
        Me.tsIII.Text = "III - мокрые грунты с напором"
        '
        'ВременнаяНагрузкаToolStripMenuItem
        '
        Me.ВременнаяНагрузкаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КПаToolStripMenuItem, Me.Н30ToolStripMenuItem, Me.НК80ToolStripMenuItem})
        Me.ВременнаяНагрузкаToolStripMenuItem.Name = "ВременнаяНагрузкаToolStripMenuItem"
        Me.ВременнаяНагрузкаToolStripMenuItem.Text = "Временная нагрузка"
        '
        'КПаToolStripMenuItem
        '
        Me.КПаToolStripMenuItem.Name = "КПаToolStripMenuItem"
        Me.КПаToolStripMenuItem.Text = "4,9кПа"
        '
        'Н30ToolStripMenuItem
        '
        Me.Н30ToolStripMenuItem.Name = "Н30ToolStripMenuItem"
        Me.Н30ToolStripMenuItem.Text = "Н-30"
        '
        'НК80ToolStripMenuItem
        '
        Me.НК80ToolStripMenuItem.Name = "НК80ToolStripMenuItem"
        Me.НК80ToolStripMenuItem.Text = "НК-80"
        '
        'РасположениеЛюкаToolStripMenuItem
        '
        Me.РасположениеЛюкаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЗеленаяЗонаToolStripMenuItem, Me.ДорогаToolStripMenuItem, Me.ДорогагрунтToolStripMenuItem, Me.НезастроеннаяТерриторияToolStripMenuItem})
        Me.РасположениеЛюкаToolStripMenuItem.Name = "РасположениеЛюкаToolStripMenuItem"
        Me.РасположениеЛюкаToolStripMenuItem.Text = "Расположение люка"
        '
        'ЗеленаяЗонаToolStripMenuItem
        '
        Me.ЗеленаяЗонаToolStripMenuItem.Name = "ЗеленаяЗонаToolStripMenuItem"
        Me.ЗеленаяЗонаToolStripMenuItem.Text = "Зеленая зона"
        '
        'ДорогаToolStripMenuItem
        '
        Me.ДорогаToolStripMenuItem.Name = "ДорогаToolStripMenuItem"
        Me.ДорогаToolStripMenuItem.Text = "Дорога"
        '
        'ДорогагрунтToolStripMenuItem
        '
        Me.ДорогагрунтToolStripMenuItem.Name = "ДорогагрунтToolStripMenuItem"
        Me.ДорогагрунтToolStripMenuItem.Text = "Дорога грунтовая"
        '
        'НезастроеннаяТерриторияToolStripMenuItem
        '
        Me.НезастроеннаяТерриторияToolStripMenuItem.Name = "НезастроеннаяТерриторияToolStripMenuItem"
        Me.НезастроеннаяТерриторияToolStripMenuItem.Text = "Незастроенная территория"
        '
        'РабочаяЧастьToolStripMenuItem
        '
        Me.РабочаяЧастьToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14})
        Me.РабочаяЧастьToolStripMenuItem.Name = "РабочаяЧастьToolStripMenuItem"
        Me.РабочаяЧастьToolStripMenuItem.Text = "Рабочая часть"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "1200"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "1500"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "1800"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "2100"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "2400"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "2700"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "3000"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = "3300"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = "3600"
        '
        'ДиаметрКолодцаToolStripMenuItem
        '
        Me.ДиаметрКолодцаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ДиаметрКолодцаToolStripMenuItem.Name = "ДиаметрКолодцаToolStripMenuItem"
        Me.ДиаметрКолодцаToolStripMenuItem.Text = "Диаметр колодца"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "1000"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "1500"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "2000"
        '
        'mnuZeroNull
        '
        Me.mnuZeroNull.Name = "mnuZeroNull"
        Me.mnuZeroNull.Text = "Обнулить недостачу"
        '
        'btnVert
        '
        Me.btnVert.Name = "btnVert"
        Me.btnVert.Text = "Вертикально"
        '
        'btnHorizont
        '
        Me.btnHorizont.Name = "btnHorizont"
        Me.btnHorizont.Text = "Горизонтально"
        '
        'tsMainTable
        '
        Me.tsMainTable.CheckOnClick = True
        Me.tsMainTable.Name = "tsMainTable"
        Me.tsMainTable.Text = "Скрыть таблицу"
        '
        'status
        '
        Me.status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsProg, Me.lblProg})
        Me.status.Location = New System.Drawing.Point(0, 678)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(1200, 22)
        Me.status.TabIndex = 2
        '
        'tsProg
        '
        Me.tsProg.Name = "tsProg"
        Me.tsProg.Size = New System.Drawing.Size(200, 16)
        Me.tsProg.Visible = False
        '
        'lblProg
        '
        Me.lblProg.Name = "lblProg"
        Me.lblProg.Visible = False
        '
        'pnlFind
        '
        Me.pnlFind.Controls.Add(Me.lstFind)
        Me.pnlFind.Location = New System.Drawing.Point(700, 25)
        Me.pnlFind.Name = "pnlFind"
        Me.pnlFind.Size = New System.Drawing.Size(160, 200)
        Me.pnlFind.TabIndex = 3
        Me.pnlFind.Visible = False
        '
        'lstFind
        '
        Me.lstFind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFind.Name = "lstFind"
        Me.lstFind.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpDubl)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpInfo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.splMain)
        Me.SplitContainer1.Size = New System.Drawing.Size(1200, 653)
        Me.SplitContainer1.SplitterDistance = 180
        Me.SplitContainer1.TabIndex = 1
        '
        'grpInfo
        '
        Me.grpInfo.Controls.Add(Me.tlpInfo)
        Me.grpInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpInfo.Name = "grpInfo"
        Me.grpInfo.Size = New System.Drawing.Size(163, 815)
        Me.grpInfo.TabIndex = 0
        Me.grpInfo.TabStop = False
        Me.grpInfo.Text = "Узлы и монтажные схемы"
        '
        'tlpInfo
        '
        Me.tlpInfo.ColumnCount = 2
        Me.tlpInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpInfo.Controls.Add(Me.UnitPicture1, 0, 0)
        Me.tlpInfo.Controls.Add(Me.CmPicture1, 1, 0)
        Me.tlpInfo.Controls.Add(Me.UnitPicture2, 0, 1)
        Me.tlpInfo.Controls.Add(Me.UnitPicture2A, 1, 1)
        Me.tlpInfo.Controls.Add(Me.CmPicture2, 0, 2)
        Me.tlpInfo.Controls.Add(Me.UnitPicture3, 1, 2)
        Me.tlpInfo.Controls.Add(Me.CmPicture3, 0, 3)
        Me.tlpInfo.Controls.Add(Me.UnitPicture4, 1, 3)
        Me.tlpInfo.Controls.Add(Me.CmPicture4, 0, 4)
        Me.tlpInfo.Controls.Add(Me.UnitPicture5, 1, 4)
        Me.tlpInfo.Controls.Add(Me.CmPicture5, 0, 5)
        Me.tlpInfo.Controls.Add(Me.UnitPicture6, 1, 5)
        Me.tlpInfo.Controls.Add(Me.CmPicture6, 0, 6)
        Me.tlpInfo.Controls.Add(Me.UnitPicture7, 1, 6)
        Me.tlpInfo.Controls.Add(Me.CmPicture7, 0, 7)
        Me.tlpInfo.Controls.Add(Me.UnitPicture8, 1, 7)
        Me.tlpInfo.Controls.Add(Me.CmPicture8, 0, 8)
        Me.tlpInfo.Controls.Add(Me.UnitPicture9, 1, 8)
        Me.tlpInfo.Controls.Add(Me.CmPicture9, 0, 9)
        Me.tlpInfo.Controls.Add(Me.picU10, 1, 9)
        Me.tlpInfo.Controls.Add(Me.picCM10, 0, 10)
        Me.tlpInfo.Controls.Add(Me.picU11, 1, 10)
        Me.tlpInfo.Controls.Add(Me.picCM11, 0, 11)
        Me.tlpInfo.Controls.Add(Me.picU12, 1, 11)
        Me.tlpInfo.Controls.Add(Me.picCM12, 0, 12)
        Me.tlpInfo.Controls.Add(Me.picU13, 1, 12)
        Me.tlpInfo.Controls.Add(Me.picCM13, 0, 13)
        Me.tlpInfo.Controls.Add(Me.picU14, 1, 13)
        Me.tlpInfo.Controls.Add(Me.picCM14, 0, 14)
        Me.tlpInfo.Controls.Add(Me.picU15, 1, 14)
        Me.tlpInfo.Controls.Add(Me.picCM15, 0, 15)
        Me.tlpInfo.Controls.Add(Me.picU16, 1, 15)
        Me.tlpInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpInfo.Name = "tlpInfo"
        Me.tlpInfo.RowCount = 16
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.tlpInfo.TabIndex = 0
        '
        'UnitPicture1
        '
        Me.UnitPicture1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture1.Image = My.Resources.Resources.U_1
        Me.UnitPicture1.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture1.Name = "UnitPicture1"
        Me.UnitPicture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture1.TabStop = False
        Me.UnitPicture1.Tag = "У-1"
        '
        'CmPicture1
        '
        Me.CmPicture1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture1.Image = My.Resources.Resources.CM_1
        Me.CmPicture1.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture1.Name = "CmPicture1"
        Me.CmPicture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture1.TabStop = False
        Me.CmPicture1.Tag = "СМ-1"
        '
        'UnitPicture2
        '
        Me.UnitPicture2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture2.Image = My.Resources.Resources.U_2
        Me.UnitPicture2.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture2.Name = "UnitPicture2"
        Me.UnitPicture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture2.TabStop = False
        Me.UnitPicture2.Tag = "У-2"
        '
        'UnitPicture2A
        '
        Me.UnitPicture2A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture2A.Image = My.Resources.Resources.U_2a
        Me.UnitPicture2A.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture2A.Name = "UnitPicture2A"
        Me.UnitPicture2A.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture2A.TabStop = False
        Me.UnitPicture2A.Tag = "У-2а"
        '
        'CmPicture2
        '
        Me.CmPicture2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture2.Image = My.Resources.Resources.CM_2
        Me.CmPicture2.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture2.Name = "CmPicture2"
        Me.CmPicture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture2.TabStop = False
        Me.CmPicture2.Tag = "СМ-2"
        '
        'UnitPicture3
        '
        Me.UnitPicture3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture3.Image = My.Resources.Resources.U_3
        Me.UnitPicture3.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture3.Name = "UnitPicture3"
        Me.UnitPicture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture3.TabStop = False
        Me.UnitPicture3.Tag = "У-3"
        '
        'CmPicture3
        '
        Me.CmPicture3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture3.Image = My.Resources.Resources.CM_3
        Me.CmPicture3.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture3.Name = "CmPicture3"
        Me.CmPicture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture3.TabStop = False
        Me.CmPicture3.Tag = "СМ-3"
        '
        'UnitPicture4
        '
        Me.UnitPicture4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture4.Image = My.Resources.Resources.U_4
        Me.UnitPicture4.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture4.Name = "UnitPicture4"
        Me.UnitPicture4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture4.TabStop = False
        Me.UnitPicture4.Tag = "У-4г"
        '
        'CmPicture4
        '
        Me.CmPicture4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture4.Image = My.Resources.Resources.CM_4
        Me.CmPicture4.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture4.Name = "CmPicture4"
        Me.CmPicture4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture4.TabStop = False
        Me.CmPicture4.Tag = "СМ-4"
        '
        'UnitPicture5
        '
        Me.UnitPicture5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture5.Image = My.Resources.Resources.U_5
        Me.UnitPicture5.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture5.Name = "UnitPicture5"
        Me.UnitPicture5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture5.TabStop = False
        Me.UnitPicture5.Tag = "У-5"
        '
        'CmPicture5
        '
        Me.CmPicture5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture5.Image = My.Resources.Resources.CM_5
        Me.CmPicture5.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture5.Name = "CmPicture5"
        Me.CmPicture5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture5.TabStop = False
        Me.CmPicture5.Tag = "СМ-5"
        '
        'UnitPicture6
        '
        Me.UnitPicture6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture6.Image = My.Resources.Resources.U_6
        Me.UnitPicture6.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture6.Name = "UnitPicture6"
        Me.UnitPicture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture6.TabStop = False
        Me.UnitPicture6.Tag = "У-6г"
        '
        'CmPicture6
        '
        Me.CmPicture6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture6.Image = My.Resources.Resources.CM_6
        Me.CmPicture6.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture6.Name = "CmPicture6"
        Me.CmPicture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture6.TabStop = False
        Me.CmPicture6.Tag = "СМ-6"
        '
        'UnitPicture7
        '
        Me.UnitPicture7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture7.Image = My.Resources.Resources.U_7
        Me.UnitPicture7.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture7.Name = "UnitPicture7"
        Me.UnitPicture7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture7.TabStop = False
        Me.UnitPicture7.Tag = "У-7"
        '
        'CmPicture7
        '
        Me.CmPicture7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture7.Image = My.Resources.Resources.CM_7
        Me.CmPicture7.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture7.Name = "CmPicture7"
        Me.CmPicture7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture7.TabStop = False
        Me.CmPicture7.Tag = "СМ-7"
        '
        'UnitPicture8
        '
        Me.UnitPicture8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture8.Image = My.Resources.Resources.U_8
        Me.UnitPicture8.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture8.Name = "UnitPicture8"
        Me.UnitPicture8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture8.TabStop = False
        Me.UnitPicture8.Tag = "У-8г"
        '
        'CmPicture8
        '
        Me.CmPicture8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture8.Image = My.Resources.Resources.CM_8
        Me.CmPicture8.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture8.Name = "CmPicture8"
        Me.CmPicture8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture8.TabStop = False
        Me.CmPicture8.Tag = "СМ-8"
        '
        'UnitPicture9
        '
        Me.UnitPicture9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnitPicture9.Image = My.Resources.Resources.U_9
        Me.UnitPicture9.Margin = New System.Windows.Forms.Padding(5)
        Me.UnitPicture9.Name = "UnitPicture9"
        Me.UnitPicture9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UnitPicture9.TabStop = False
        Me.UnitPicture9.Tag = "У-9"
        '
        'CmPicture9
        '
        Me.CmPicture9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmPicture9.Image = My.Resources.Resources.CM_9
        Me.CmPicture9.Margin = New System.Windows.Forms.Padding(5)
        Me.CmPicture9.Name = "CmPicture9"
        Me.CmPicture9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CmPicture9.TabStop = False
        Me.CmPicture9.Tag = "СМ-9"
        '
        'picU10
        '
        Me.picU10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picU10.Image = My.Resources.Resources.U_10
        Me.picU10.Margin = New System.Windows.Forms.Padding(5)
        Me.picU10.Name = "picU10"
        Me.picU10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picU10.TabStop = False
        Me.picU10.Tag = "У-10г"
        '
        'picCM10
        '
        Me.picCM10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCM10.Image = My.Resources.Resources.CM_10
        Me.picCM10.Margin = New System.Windows.Forms.Padding(5)
        Me.picCM10.Name = "picCM10"
        Me.picCM10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCM10.TabStop = False
        Me.picCM10.Tag = "СМ-10"
        '
        'picU11
        '
        Me.picU11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picU11.Image = My.Resources.Resources.U_11
        Me.picU11.Margin = New System.Windows.Forms.Padding(5)
        Me.picU11.Name = "picU11"
        Me.picU11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picU11.TabStop = False
        Me.picU11.Tag = "У-11"
        '
        'picCM11
        '
        Me.picCM11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCM11.Image = My.Resources.Resources.CM_11
        Me.picCM11.Margin = New System.Windows.Forms.Padding(5)
        Me.picCM11.Name = "picCM11"
        Me.picCM11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCM11.TabStop = False
        Me.picCM11.Tag = "СМ-11"
        '
        'picU12
        '
        Me.picU12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picU12.Image = My.Resources.Resources.U_12
        Me.picU12.Margin = New System.Windows.Forms.Padding(5)
        Me.picU12.Name = "picU12"
        Me.picU12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picU12.TabStop = False
        Me.picU12.Tag = "У-12г"
        '
        'picCM12
        '
        Me.picCM12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCM12.Image = My.Resources.Resources.CM_12
        Me.picCM12.Margin = New System.Windows.Forms.Padding(5)
        Me.picCM12.Name = "picCM12"
        Me.picCM12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCM12.TabStop = False
        Me.picCM12.Tag = "СМ-12"
        '
        'picU13
        '
        Me.picU13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picU13.Image = My.Resources.Resources.U_13
        Me.picU13.Margin = New System.Windows.Forms.Padding(5)
        Me.picU13.Name = "picU13"
        Me.picU13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picU13.TabStop = False
        Me.picU13.Tag = "У-13"
        '
        'picCM13
        '
        Me.picCM13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCM13.Image = My.Resources.Resources.CM_13
        Me.picCM13.Margin = New System.Windows.Forms.Padding(5)
        Me.picCM13.Name = "picCM13"
        Me.picCM13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCM13.TabStop = False
        Me.picCM13.Tag = "СМ-13"
        '
        'picU14
        '
        Me.picU14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picU14.Image = My.Resources.Resources.U_14
        Me.picU14.Margin = New System.Windows.Forms.Padding(5)
        Me.picU14.Name = "picU14"
        Me.picU14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picU14.TabStop = False
        Me.picU14.Tag = "У-14г"
        '
        'picCM14
        '
        Me.picCM14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCM14.Image = My.Resources.Resources.CM_14
        Me.picCM14.Margin = New System.Windows.Forms.Padding(5)
        Me.picCM14.Name = "picCM14"
        Me.picCM14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCM14.TabStop = False
        Me.picCM14.Tag = "СМ-14"
        '
        'picU15
        '
        Me.picU15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picU15.Image = My.Resources.Resources.U_15
        Me.picU15.Margin = New System.Windows.Forms.Padding(5)
        Me.picU15.Name = "picU15"
        Me.picU15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picU15.TabStop = False
        Me.picU15.Tag = "У-15"
        '
        'picCM15
        '
        Me.picCM15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCM15.Image = My.Resources.Resources.CM_15
        Me.picCM15.Margin = New System.Windows.Forms.Padding(5)
        Me.picCM15.Name = "picCM15"
        Me.picCM15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCM15.TabStop = False
        Me.picCM15.Tag = "СМ-15"
        '
        'picU16
        '
        Me.picU16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picU16.Image = My.Resources.Resources.U_16
        Me.picU16.Margin = New System.Windows.Forms.Padding(5)
        Me.picU16.Name = "picU16"
        Me.picU16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picU16.TabStop = False
        Me.picU16.Tag = "У-16г"
        '
        'grpDubl
        '
        Me.grpDubl.Controls.Add(Me.chkDubl)
        Me.grpDubl.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpDubl.Name = "grpDubl"
        Me.grpDubl.Size = New System.Drawing.Size(163, 150)
        Me.grpDubl.TabIndex = 1
        Me.grpDubl.TabStop = False
        Me.grpDubl.Text = "Дубли"
        '
        'chkDubl
        '
        Me.chkDubl.CheckOnClick = True
        Me.chkDubl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDubl.Name = "chkDubl"
        Me.chkDubl.TabIndex = 0
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.splMain.Panel1.Controls.Add(Me.grdData)
        Me.splMain.Panel2.Controls.Add(Me.TabControl1)
        Me.splMain.Size = New System.Drawing.Size(1016, 653)
        Me.splMain.SplitterDistance = 300
        Me.splMain.TabIndex = 0
        '
        'grdData
        '
        Me.grdData.ColumnHeadersHeight = 130
        Me.grdData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column4, Me.Column3, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column12, Me.colOtstoynik, Me.Column11, Me.Column13, Me.Column76, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column62, Me.Column66, Me.Column47, Me.Column48, Me.Column58, Me.Column59, Me.Column61, Me.Column63, Me.Column65, Me.Column64, Me.Column10})
        Me.grdData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdData.Name = "grdData"
        Me.grdData.RowHeadersWidth = 70
        Me.grdData.TabIndex = 0
        AddHandler Me.grdData.CellValueChanged, AddressOf KeepEditorInStep
        KeepShortcutsOutOfEdit(Me.grdData)
        RaiseUserDeletingRow(Me.grdData, AddressOf grdData_UserDeletingRow)
        AddHandler Me.grdData.HandleCreated, AddressOf HoldNewRowUntilLoaded
        '
        'Column2
        '
        Me.Column2.HeaderText = "Позиция"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 45
        '
        'Column4
        '
        Me.Column4.HeaderText = "Тип гильзы"
        Me.Column4.Items.AddRange(New Object() {"Метал", "Муфта", "ПП", "ПЭ", "Сальник"})
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 45
        '
        'Column3
        '
        Me.Column3.HeaderText = "Ду 1"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "Ду 2"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 45
        '
        'Column6
        '
        Me.Column6.HeaderText = "Ду 3"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 45
        '
        'Column7
        '
        Me.Column7.HeaderText = "Ду 4"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 45
        '
        'Column8
        '
        Me.Column8.HeaderText = "Ду 5"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 45
        '
        'Column9
        '
        Me.Column9.HeaderText = "Н по профилю"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 45
        '
        'Column12
        '
        Me.Column12.HeaderText = "Сейсмичность"
        Me.Column12.Items.AddRange(New Object() {"1 балл", "2 балла", "3 балла", "4 балла", "5 баллов", "6 баллов", "7 баллов", "8 баллов", "9 баллов"})
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 45
        '
        'colOtstoynik
        '
        Me.colOtstoynik.HeaderText = "Горловина смещена (г)"
        Me.colOtstoynik.Name = "colOtstoynik"
        Me.colOtstoynik.Width = 45
        '
        'Column11
        '
        Me.Column11.HeaderText = "Поправка высоты, мм"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 45
        '
        'Column13
        '
        Me.Column13.HeaderText = "Тип узла"
        Me.Column13.Items.AddRange(New Object() {"У-1", "У-2", "У-2а", "У-3", "У-4г", "У-5", "У-6г", "У-7", "У-8г", "У-9", "У-10г", "У-11", "У-12г", "У-13", "У-14г", "У-15", "У-16г"})
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 45
        '
        'Column76
        '
        Me.Column76.HeaderText = "Монтажная схема"
        Me.Column76.Items.AddRange(New Object() {"СМ-1", "СМ-2", "СМ-3", "СМ-4", "СМ-5", "СМ-6", "СМ-7", "СМ-8", "СМ-9", "СМ-10", "СМ-11", "СМ-12", "СМ-13", "СМ-14", "СМ-15"})
        Me.Column76.Name = "Column76"
        Me.Column76.Width = 45
        '
        'Column14
        '
        Me.Column14.HeaderText = "Марка колодца"
        Me.Column14.Items.AddRange(New Object() {"I - сухие грунты", "II - мокрые грунты", "III - мокрые грунты с напором"})
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 45
        '
        'Column15
        '
        Me.Column15.HeaderText = "Временная нагрузка"
        Me.Column15.Items.AddRange(New Object() {"4,9кПа", "Н-30", "НК-80"})
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 45
        '
        'Column16
        '
        Me.Column16.HeaderText = "Расположение люка"
        Me.Column16.Items.AddRange(New Object() {"Зеленая зона", "Дорога", "Дорога грунтовая", "Незастроенная территория"})
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 45
        '
        'Column17
        '
        Me.Column17.HeaderText = "Рабочая часть Hр"
        Me.Column17.Items.AddRange(New Object() {"1200", "1500", "1800", "2100", "2400", "2700", "3000", "3300", "3600"})
        Me.Column17.Name = "Column17"
        Me.Column17.Width = 45
        '
        'Column18
        '
        Me.Column18.HeaderText = "Диаметр колодца Дк"
        Me.Column18.Items.AddRange(New Object() {"1000", "1500", "2000"})
        Me.Column18.Name = "Column18"
        Me.Column18.Width = 45
        '
        'Column19
        '
        Me.Column19.HeaderText = "Люк над землёй"
        Me.Column19.Name = "Column19"
        Me.Column19.Width = 45
        '
        'Column62
        '
        Me.Column62.HeaderText = "Высота горловины"
        Me.Column62.Name = "Column62"
        Me.Column62.Width = 45
        '
        'Column66
        '
        Me.Column66.HeaderText = "Ручной режим"
        Me.Column66.Name = "Column66"
        Me.Column66.Width = 45
        '
        'Column47
        '
        Me.Column47.HeaderText = "К06, шт"
        Me.Column47.Name = "Column47"
        Me.Column47.Width = 45
        '
        'Column48
        '
        Me.Column48.HeaderText = "ПД6, шт"
        Me.Column48.Name = "Column48"
        Me.Column48.Width = 45
        '
        'Column58
        '
        Me.Column58.HeaderText = "КС7.3-с, шт"
        Me.Column58.Name = "Column58"
        Me.Column58.Width = 45
        '
        'Column59
        '
        Me.Column59.HeaderText = "КС7.9-с, шт"
        Me.Column59.Name = "Column59"
        Me.Column59.Width = 45
        '
        'Column61
        '
        Me.Column61.HeaderText = "Примечание"
        Me.Column61.Name = "Column61"
        Me.Column61.Width = 45
        '
        'Column63
        '
        Me.Column63.HeaderText = "Добор, мм"
        Me.Column63.Name = "Column63"
        Me.Column63.Width = 45
        '
        'Column65
        '
        Me.Column65.HeaderText = "Плита перекрытия, мм"
        Me.Column65.Name = "Column65"
        Me.Column65.Width = 45
        '
        'Column64
        '
        Me.Column64.HeaderText = "Опорное кольцо, мм"
        Me.Column64.Name = "Column64"
        Me.Column64.Width = 45
        '
        'Column10
        '
        Me.Column10.HeaderText = "Высота горловины без плиты"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 45
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grdVyborka)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Выборка"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Бетон - Сталь"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.grdItog)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Итог"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Гильзы"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "Сводка"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'grdVyborka
        '
        Me.grdVyborka.AllowUserToAddRows = False
        Me.grdVyborka.ColumnHeadersHeight = 130
        Me.grdVyborka.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdVyborka.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column21, Me.Column22, Me.Column20, Me.Column77, Me.Column24, Me.Column78, Me.Column26, Me.Column25, Me.Column27, Me.Column23, Me.Column29, Me.Column28, Me.Column30, Me.Column31, Me.Column32, Me.Column35, Me.Column36, Me.Column84, Me.Column37, Me.Column85, Me.Column38, Me.Column86, Me.Column87, Me.Column39, Me.Column88, Me.Column40, Me.Column89, Me.Column43, Me.Column44, Me.Column45, Me.Column46, Me.Column79, Me.Column80, Me.Column56, Me.Column81, Me.Column57, Me.Column82, Me.Column34, Me.Column49, Me.Column50, Me.Column51, Me.Column52, Me.Column53, Me.Column54, Me.Column55})
        Me.grdVyborka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdVyborka.Name = "grdVyborka"
        Me.grdVyborka.RowHeadersWidth = 70
        Me.grdVyborka.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "Позиция"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 45
        '
        'Column21
        '
        Me.Column21.HeaderText = "Марка"
        Me.Column21.Name = "Column21"
        Me.Column21.Width = 45
        '
        'Column22
        '
        Me.Column22.HeaderText = "Ду наибольший"
        Me.Column22.Name = "Column22"
        Me.Column22.Width = 45
        '
        'Column20
        '
        Me.Column20.HeaderText = "Ду 1"
        Me.Column20.Name = "Column20"
        Me.Column20.Width = 45
        '
        'Column77
        '
        Me.Column77.HeaderText = "Тип узла"
        Me.Column77.Name = "Column77"
        Me.Column77.Width = 45
        '
        'Column24
        '
        Me.Column24.HeaderText = "Дк"
        Me.Column24.Name = "Column24"
        Me.Column24.Width = 45
        '
        'Column78
        '
        Me.Column78.HeaderText = "Общая высота"
        Me.Column78.Name = "Column78"
        Me.Column78.Width = 45
        '
        'Column26
        '
        Me.Column26.HeaderText = "Рабочая часть Hр"
        Me.Column26.Name = "Column26"
        Me.Column26.Width = 45
        '
        'Column25
        '
        Me.Column25.HeaderText = "СМ"
        Me.Column25.Name = "Column25"
        Me.Column25.Width = 45
        '
        'Column27
        '
        Me.Column27.HeaderText = "Высота горловины"
        Me.Column27.Name = "Column27"
        Me.Column27.Width = 45
        '
        'Column23
        '
        Me.Column23.HeaderText = "Поправка высоты"
        Me.Column23.Name = "Column23"
        Me.Column23.Width = 45
        '
        'Column29
        '
        Me.Column29.HeaderText = "Лоток, м3"
        Me.Column29.Name = "Column29"
        Me.Column29.Width = 45
        '
        'Column28
        '
        Me.Column28.HeaderText = "Подготовка, м3"
        Me.Column28.Name = "Column28"
        Me.Column28.Width = 45
        '
        'Column30
        '
        Me.Column30.HeaderText = "ПН10"
        Me.Column30.Name = "Column30"
        Me.Column30.Width = 45
        '
        'Column31
        '
        Me.Column31.HeaderText = "ПН15"
        Me.Column31.Name = "Column31"
        Me.Column31.Width = 45
        '
        'Column32
        '
        Me.Column32.HeaderText = "ПН20"
        Me.Column32.Name = "Column32"
        Me.Column32.Width = 45
        '
        'Column35
        '
        Me.Column35.HeaderText = "КС10.6"
        Me.Column35.Name = "Column35"
        Me.Column35.Width = 45
        '
        'Column36
        '
        Me.Column36.HeaderText = "КС10.9"
        Me.Column36.Name = "Column36"
        Me.Column36.Width = 45
        '
        'Column84
        '
        Me.Column84.HeaderText = "КС10.9а"
        Me.Column84.Name = "Column84"
        Me.Column84.Width = 45
        '
        'Column37
        '
        Me.Column37.HeaderText = "КС15.6"
        Me.Column37.Name = "Column37"
        Me.Column37.Width = 45
        '
        'Column85
        '
        Me.Column85.HeaderText = "КС15.6б"
        Me.Column85.Name = "Column85"
        Me.Column85.Width = 45
        '
        'Column38
        '
        Me.Column38.HeaderText = "КС15.9"
        Me.Column38.Name = "Column38"
        Me.Column38.Width = 45
        '
        'Column86
        '
        Me.Column86.HeaderText = "КС15.9а"
        Me.Column86.Name = "Column86"
        Me.Column86.Width = 45
        '
        'Column87
        '
        Me.Column87.HeaderText = "КС15.9б"
        Me.Column87.Name = "Column87"
        Me.Column87.Width = 45
        '
        'Column39
        '
        Me.Column39.HeaderText = "КС20.6"
        Me.Column39.Name = "Column39"
        Me.Column39.Width = 45
        '
        'Column88
        '
        Me.Column88.HeaderText = "КС20.6б"
        Me.Column88.Name = "Column88"
        Me.Column88.Width = 45
        '
        'Column40
        '
        Me.Column40.HeaderText = "КС20.9"
        Me.Column40.Name = "Column40"
        Me.Column40.Width = 45
        '
        'Column89
        '
        Me.Column89.HeaderText = "КС20.9б"
        Me.Column89.Name = "Column89"
        Me.Column89.Width = 45
        '
        'Column43
        '
        Me.Column43.HeaderText = "ПП10-1"
        Me.Column43.Name = "Column43"
        Me.Column43.Width = 45
        '
        'Column44
        '
        Me.Column44.HeaderText = "ПП10-2"
        Me.Column44.Name = "Column44"
        Me.Column44.Width = 45
        '
        'Column45
        '
        Me.Column45.HeaderText = "1ПП15-1"
        Me.Column45.Name = "Column45"
        Me.Column45.Width = 45
        '
        'Column46
        '
        Me.Column46.HeaderText = "1ПП15-2"
        Me.Column46.Name = "Column46"
        Me.Column46.Width = 45
        '
        'Column79
        '
        Me.Column79.HeaderText = "2ПП15-1"
        Me.Column79.Name = "Column79"
        Me.Column79.Width = 45
        '
        'Column80
        '
        Me.Column80.HeaderText = "2ПП15-2"
        Me.Column80.Name = "Column80"
        Me.Column80.Width = 45
        '
        'Column56
        '
        Me.Column56.HeaderText = "1ПП20-1"
        Me.Column56.Name = "Column56"
        Me.Column56.Width = 45
        '
        'Column81
        '
        Me.Column81.HeaderText = "1ПП20-2"
        Me.Column81.Name = "Column81"
        Me.Column81.Width = 45
        '
        'Column57
        '
        Me.Column57.HeaderText = "2ПП20-1"
        Me.Column57.Name = "Column57"
        Me.Column57.Width = 45
        '
        'Column82
        '
        Me.Column82.HeaderText = "2ПП20-2"
        Me.Column82.Name = "Column82"
        Me.Column82.Width = 45
        '
        'Column34
        '
        Me.Column34.HeaderText = "К06"
        Me.Column34.Name = "Column34"
        Me.Column34.Width = 45
        '
        'Column49
        '
        Me.Column49.HeaderText = "ПД6"
        Me.Column49.Name = "Column49"
        Me.Column49.Width = 45
        '
        'Column50
        '
        Me.Column50.HeaderText = "КС7.3-с"
        Me.Column50.Name = "Column50"
        Me.Column50.Width = 45
        '
        'Column51
        '
        Me.Column51.HeaderText = "КС7.9-с"
        Me.Column51.Name = "Column51"
        Me.Column51.Width = 45
        '
        'Column52
        '
        Me.Column52.HeaderText = "-"
        Me.Column52.Name = "Column52"
        Me.Column52.Width = 45
        '
        'Column53
        '
        Me.Column53.HeaderText = "Тип люка"
        Me.Column53.Name = "Column53"
        Me.Column53.Width = 45
        '
        'Column54
        '
        Me.Column54.HeaderText = "Масса лестницы, кг"
        Me.Column54.Name = "Column54"
        Me.Column54.Width = 45
        '
        'Column55
        '
        Me.Column55.HeaderText = "Соединительные элементы, кг"
        Me.Column55.Name = "Column55"
        Me.Column55.Width = 45
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 320.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grdBetonStal, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdSeriya)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Серия"
        '
        'grdSeriya
        '
        Me.grdSeriya.AllowUserToAddRows = False
        Me.grdSeriya.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSeriya.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSeriya.Name = "grdSeriya"
        Me.grdSeriya.RowHeadersWidth = 70
        Me.grdSeriya.ReadOnly = True
        Me.grdSeriya.TabIndex = 0
        '
        'grdBetonStal
        '
        Me.grdBetonStal.AllowUserToAddRows = False
        Me.grdBetonStal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdBetonStal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdBetonStal.Name = "grdBetonStal"
        Me.grdBetonStal.RowHeadersWidth = 70
        Me.grdBetonStal.ReadOnly = True
        Me.grdBetonStal.TabIndex = 1
        '
        'grdItog
        '
        Me.grdItog.AllowUserToAddRows = False
        Me.grdItog.ColumnHeadersHeight = 130
        Me.grdItog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdItog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDoborBeton, Me.colDoborObem, Me.colTipL, Me.colOboznachL, Me.colVesL, Me.colRBeton, Me.colRStal, Me.colTipS, Me.colMassaS, Me.colSkobaS, Me.colSkobaM, Me.colGidrNar, Me.colPesokKol, Me.colBetonKol, Me.colZamok, Me.colGidrVnutr, Me.colOtmostB, Me.colOtmostS, Me.colLotokM, Me.colMS1, Me.colMS2, Me.colMS3, Me.colMS4, Me.colMS5, Me.colMS6, Me.colMS7, Me.colMS8, Me.colMSSumm, Me.colMSGorl})
        Me.grdItog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdItog.Name = "grdItog"
        Me.grdItog.RowHeadersWidth = 70
        Me.grdItog.ReadOnly = True
        Me.grdItog.TabIndex = 0
        '
        'colDoborBeton
        '
        Me.colDoborBeton.HeaderText = "Добор, мм"
        Me.colDoborBeton.Name = "colDoborBeton"
        Me.colDoborBeton.Width = 45
        '
        'colDoborObem
        '
        Me.colDoborObem.HeaderText = "Добор бетона, м3"
        Me.colDoborObem.Name = "colDoborObem"
        Me.colDoborObem.Width = 45
        '
        'colTipL
        '
        Me.colTipL.HeaderText = "Тип люка"
        Me.colTipL.Name = "colTipL"
        Me.colTipL.Width = 45
        '
        'colOboznachL
        '
        Me.colOboznachL.HeaderText = "Обозначение люка"
        Me.colOboznachL.Name = "colOboznachL"
        Me.colOboznachL.Width = 45
        '
        'colVesL
        '
        Me.colVesL.HeaderText = "Масса люка, кг"
        Me.colVesL.Name = "colVesL"
        Me.colVesL.Width = 45
        '
        'colRBeton
        '
        Me.colRBeton.HeaderText = "Бетон, м3"
        Me.colRBeton.Name = "colRBeton"
        Me.colRBeton.Width = 45
        '
        'colRStal
        '
        Me.colRStal.HeaderText = "Сталь, кг"
        Me.colRStal.Name = "colRStal"
        Me.colRStal.Width = 45
        '
        'colTipS
        '
        Me.colTipS.HeaderText = "Тип лестницы"
        Me.colTipS.Name = "colTipS"
        Me.colTipS.Width = 45
        '
        'colMassaS
        '
        Me.colMassaS.HeaderText = "Масса лестницы, кг"
        Me.colMassaS.Name = "colMassaS"
        Me.colMassaS.Width = 45
        '
        'colSkobaS
        '
        Me.colSkobaS.HeaderText = "Скобы, шт"
        Me.colSkobaS.Name = "colSkobaS"
        Me.colSkobaS.Width = 45
        '
        'colSkobaM
        '
        Me.colSkobaM.HeaderText = "Скобы, кг"
        Me.colSkobaM.Name = "colSkobaM"
        Me.colSkobaM.Width = 45
        '
        'colGidrNar
        '
        Me.colGidrNar.HeaderText = "Гидроизоляция наружная, м2"
        Me.colGidrNar.Name = "colGidrNar"
        Me.colGidrNar.Width = 45
        '
        'colPesokKol
        '
        Me.colPesokKol.HeaderText = "Песок, м3"
        Me.colPesokKol.Name = "colPesokKol"
        Me.colPesokKol.Width = 45
        '
        'colBetonKol
        '
        Me.colBetonKol.HeaderText = "Бетонная подготовка, м3"
        Me.colBetonKol.Name = "colBetonKol"
        Me.colBetonKol.Width = 45
        '
        'colZamok
        '
        Me.colZamok.HeaderText = "Глиняный замок, м3"
        Me.colZamok.Name = "colZamok"
        Me.colZamok.Width = 45
        '
        'colGidrVnutr
        '
        Me.colGidrVnutr.HeaderText = "Гидроизоляция внутренняя, м2"
        Me.colGidrVnutr.Name = "colGidrVnutr"
        Me.colGidrVnutr.Width = 45
        '
        'colOtmostB
        '
        Me.colOtmostB.HeaderText = "Отмостка бетон, м3"
        Me.colOtmostB.Name = "colOtmostB"
        Me.colOtmostB.Width = 45
        '
        'colOtmostS
        '
        Me.colOtmostS.HeaderText = "Отмостка щебень, м3"
        Me.colOtmostS.Name = "colOtmostS"
        Me.colOtmostS.Width = 45
        '
        'colLotokM
        '
        Me.colLotokM.HeaderText = "Лоток, м"
        Me.colLotokM.Name = "colLotokM"
        Me.colLotokM.Width = 45
        '
        'colMS1
        '
        Me.colMS1.HeaderText = "МС-1, кг"
        Me.colMS1.Name = "colMS1"
        Me.colMS1.Width = 45
        '
        'colMS2
        '
        Me.colMS2.HeaderText = "МС-2, кг"
        Me.colMS2.Name = "colMS2"
        Me.colMS2.Width = 45
        '
        'colMS3
        '
        Me.colMS3.HeaderText = "МС-3, кг"
        Me.colMS3.Name = "colMS3"
        Me.colMS3.Width = 45
        '
        'colMS4
        '
        Me.colMS4.HeaderText = "МС-4, кг"
        Me.colMS4.Name = "colMS4"
        Me.colMS4.Width = 45
        '
        'colMS5
        '
        Me.colMS5.HeaderText = "МС-5, кг"
        Me.colMS5.Name = "colMS5"
        Me.colMS5.Width = 45
        '
        'colMS6
        '
        Me.colMS6.HeaderText = "МС-6, кг"
        Me.colMS6.Name = "colMS6"
        Me.colMS6.Width = 45
        '
        'colMS7
        '
        Me.colMS7.HeaderText = "МС-7, кг"
        Me.colMS7.Name = "colMS7"
        Me.colMS7.Width = 45
        '
        'colMS8
        '
        Me.colMS8.HeaderText = "МС-8, кг"
        Me.colMS8.Name = "colMS8"
        Me.colMS8.Width = 45
        '
        'colMSSumm
        '
        Me.colMSSumm.HeaderText = "Соединительные элементы, кг"
        Me.colMSSumm.Name = "colMSSumm"
        Me.colMSSumm.Width = 45
        '
        'colMSGorl
        '
        Me.colMSGorl.HeaderText = "Соединительные элементы горловины, кг"
        Me.colMSGorl.Name = "colMSGorl"
        Me.colMSGorl.Width = 45
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GilzaGrid)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Гильзы по колодцам"
        '
        'GilzaGrid
        '
        Me.GilzaGrid.AllowUserToAddRows = False
        Me.GilzaGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GilzaGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column71, Me.Column69, Me.Column70, Me.Column72, Me.Column33, Me.Column41})
        Me.GilzaGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GilzaGrid.Name = "GilzaGrid"
        Me.GilzaGrid.RowHeadersWidth = 70
        Me.GilzaGrid.TabIndex = 0
        '
        'Column71
        '
        Me.Column71.HeaderText = "Тип гильзы"
        Me.Column71.Name = "Column71"
        '
        'Column69
        '
        Me.Column69.HeaderText = "Гильза 1"
        Me.Column69.Name = "Column69"
        '
        'Column70
        '
        Me.Column70.HeaderText = "Гильза 2"
        Me.Column70.Name = "Column70"
        '
        'Column72
        '
        Me.Column72.HeaderText = "Гильза 3"
        Me.Column72.Name = "Column72"
        '
        'Column33
        '
        Me.Column33.HeaderText = "Гильза 4"
        Me.Column33.Name = "Column33"
        '
        'Column41
        '
        Me.Column41.HeaderText = "Гильза 5"
        Me.Column41.Name = "Column41"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.grdGData)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(380, 300)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "База гильз"
        '
        'grdGData
        '
        Me.grdGData.AllowUserToAddRows = False
        Me.grdGData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column73, Me.Column74, Me.Column75})
        Me.grdGData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGData.Name = "grdGData"
        Me.grdGData.RowHeadersWidth = 70
        Me.grdGData.TabIndex = 0
        '
        'Column73
        '
        Me.Column73.HeaderText = "Ду до"
        Me.Column73.Name = "Column73"
        '
        'Column74
        '
        Me.Column74.HeaderText = "Обозначение"
        Me.Column74.Name = "Column74"
        '
        'Column75
        '
        Me.Column75.HeaderText = "Примечание"
        Me.Column75.Name = "Column75"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox7, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox8, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rtfItog)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Сводка"
        '
        'rtfItog
        '
        Me.rtfItog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfItog.Name = "rtfItog"
        Me.rtfItog.Text = ""
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rtfNullItog)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Сводка без нулевых строк"
        '
        'rtfNullItog
        '
        Me.rtfNullItog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfNullItog.Name = "rtfNullItog"
        Me.rtfNullItog.Text = ""
        '
        'F_Voda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Controls.Add(Me.pnlFind)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.status)
        Me.Controls.Add(Me.tsMain)
        Me.Name = "F_Voda"
        Me.Text = "Выборка водопроводных колодцев"
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture2A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitPicture9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmPicture9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picU10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCM10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picU11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCM11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picU12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCM12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picU13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCM13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picU14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCM14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picU15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCM15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picU16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVyborka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSeriya, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdBetonStal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdItog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GilzaGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        Me.splMain.ResumeLayout(False)
        Me.grpDubl.ResumeLayout(False)
        Me.grpDubl.PerformLayout()
        Me.tlpInfo.ResumeLayout(False)
        Me.grpInfo.ResumeLayout(False)
        Me.grpInfo.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlFind.ResumeLayout(False)
        Me.pnlFind.PerformLayout()
        Me.status.ResumeLayout(False)
        Me.status.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
