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
        Me.tsErrColor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsDefColor = New System.Windows.Forms.ToolStripButton()
        Me.tsEditColor = New System.Windows.Forms.ToolStripButton()
        Me.tsCellColor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbFont = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtFontSize = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsInfo = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmbColName = New System.Windows.Forms.ToolStripComboBox()
        Me.btnUslovie = New System.Windows.Forms.ToolStripButton()
        Me.txtFind = New System.Windows.Forms.ToolStripTextBox()
        Me.btnFind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsDublUpd = New System.Windows.Forms.ToolStripButton()
        Me.tsDubl = New System.Windows.Forms.ToolStripButton()
        Me.УстановитьЗначаниеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МеталToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МуфтаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ППToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПЭToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СальникToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.КСЛToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КСПToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КСУ1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КСУ2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДиаметрКолодцаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnVert = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnHorizont = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMainTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsProg = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblProg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlFind = New System.Windows.Forms.Panel()
        Me.lstFind = New System.Windows.Forms.ListBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grpKolodec = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.KslPicture = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Ksu1Picture = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Ksu2Picture = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.KspPicture = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpOtstoynik = New System.Windows.Forms.GroupBox()
        Me.OpenPicture = New System.Windows.Forms.PictureBox()
        Me.ClosedPicture = New System.Windows.Forms.PictureBox()
        Me.grpShema = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numDk10 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numDk15 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.chkDiamKol = New System.Windows.Forms.CheckBox()
        Me.grpDubl = New System.Windows.Forms.GroupBox()
        Me.chkDubl = New System.Windows.Forms.CheckedListBox()
        Me.grpFormula = New System.Windows.Forms.GroupBox()
        Me.rtfFormula = New System.Windows.Forms.RichTextBox()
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
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOtstoynik = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column66 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKirpCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKirpObyom = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.colLotokB = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Column69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column74 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlFind.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpKolodec.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.grpOtstoynik.SuspendLayout()
        Me.grpShema.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpDubl.SuspendLayout()
        Me.grpFormula.SuspendLayout()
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
        CType(Me.KslPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ksu1Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ksu2Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KspPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpenPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClosedPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDk10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDk15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsOpen, Me.tsSave, Me.tsSaveAs, Me.toolStripSeparator, Me.tsExcel, Me.tsCSVtoAcad, Me.tsCopyPaste, Me.tsCut, Me.tsCopy, Me.tsPaste, Me.tsAddRow, Me.tsDeleteRow, Me.tsUp, Me.tsDown, Me.tsUndo, Me.tsRedo, Me.ToolStripSeparator3, Me.tsGEdit, Me.tsEdit, Me.tsErrColor, Me.ToolStripSeparator4, Me.tsDefColor, Me.tsEditColor, Me.tsCellColor, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.cmbFont, Me.ToolStripLabel2, Me.txtFontSize, Me.ToolStripSplitButton1, Me.tsInfo, Me.toolStripSeparator1, Me.tsHelp, Me.cmbColName, Me.btnUslovie, Me.txtFind, Me.btnFind, Me.ToolStripSeparator5, Me.ToolStripLabel3, Me.tsDublUpd, Me.tsDubl})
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
        Me.tsGEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.УстановитьЗначаниеToolStripMenuItem, Me.СейсмичностьToolStripMenuItem, Me.ТипКолодцаToolStripMenuItem, Me.МаркаКолодцаToolStripMenuItem, Me.ВременнаяНагрузкаToolStripMenuItem, Me.РасположениеЛюкаToolStripMenuItem, Me.РабочаяЧастьToolStripMenuItem, Me.ДиаметрКолодцаToolStripMenuItem})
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
        'tsErrColor
        '
        Me.tsErrColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsErrColor.Name = "tsErrColor"
        Me.tsErrColor.Text = "Ошибка"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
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
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        '
        'tsHelp
        '
        Me.tsHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsHelp.Name = "tsHelp"
        Me.tsHelp.Text = "Справка"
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
        'УстановитьЗначаниеToolStripMenuItem
        '
        Me.УстановитьЗначаниеToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.МеталToolStripMenuItem, Me.МуфтаToolStripMenuItem, Me.ППToolStripMenuItem, Me.ПЭToolStripMenuItem, Me.СальникToolStripMenuItem, Me.ОчиститьToolStripMenuItem})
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
        Me.ТипКолодцаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КСЛToolStripMenuItem, Me.КСПToolStripMenuItem, Me.КСУ1ToolStripMenuItem, Me.КСУ2ToolStripMenuItem})
        Me.ТипКолодцаToolStripMenuItem.Name = "ТипКолодцаToolStripMenuItem"
        Me.ТипКолодцаToolStripMenuItem.Text = "Тип колодца"
        '
        'КСЛToolStripMenuItem
        '
        Me.КСЛToolStripMenuItem.Name = "КСЛToolStripMenuItem"
        Me.КСЛToolStripMenuItem.Text = "КСЛ"
        '
        'КСПToolStripMenuItem
        '
        Me.КСПToolStripMenuItem.Name = "КСПToolStripMenuItem"
        Me.КСПToolStripMenuItem.Text = "КСП"
        '
        'КСУ1ToolStripMenuItem
        '
        Me.КСУ1ToolStripMenuItem.Name = "КСУ1ToolStripMenuItem"
        Me.КСУ1ToolStripMenuItem.Text = "КСУ-1"
        '
        'КСУ2ToolStripMenuItem
        '
        Me.КСУ2ToolStripMenuItem.Name = "КСУ2ToolStripMenuItem"
        Me.КСУ2ToolStripMenuItem.Text = "КСУ-2"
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
        Me.РабочаяЧастьToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23, Me.ToolStripMenuItem24})
        Me.РабочаяЧастьToolStripMenuItem.Name = "РабочаяЧастьToolStripMenuItem"
        Me.РабочаяЧастьToolStripMenuItem.Text = "Рабочая часть"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "600"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "900"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "1200"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "1500"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "1800"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "2100"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "2400"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = "2700"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = "3000"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Text = "3300"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Text = "3600"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Text = "3900"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Text = "4200"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Text = "4500"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Text = "4800"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Text = "5100"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Text = "5400"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Text = "5700"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Text = "6000"
        '
        'ДиаметрКолодцаToolStripMenuItem
        '
        Me.ДиаметрКолодцаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5})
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
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "2500"
        '
        'btnVert
        '
        Me.btnVert.Checked = True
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
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsProg, Me.lblProg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 678)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1200, 22)
        Me.StatusStrip1.TabIndex = 2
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpFormula)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpDubl)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpShema)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpOtstoynik)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpKolodec)
        Me.SplitContainer1.Panel2.Controls.Add(Me.splMain)
        Me.SplitContainer1.Size = New System.Drawing.Size(1200, 653)
        Me.SplitContainer1.SplitterDistance = 230
        Me.SplitContainer1.TabIndex = 1
        '
        'grpKolodec
        '
        Me.grpKolodec.Controls.Add(Me.TableLayoutPanel2)
        Me.grpKolodec.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpKolodec.Name = "grpKolodec"
        Me.grpKolodec.Size = New System.Drawing.Size(230, 138)
        Me.grpKolodec.TabIndex = 0
        Me.grpKolodec.TabStop = False
        Me.grpKolodec.Text = "Тип колодца"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.KslPicture)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        '
        'KslPicture
        '
        Me.KslPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KslPicture.Image = My.Resources.Resources.KSL
        Me.KslPicture.Name = "KslPicture"
        Me.KslPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.KslPicture.TabStop = False
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.Text = "КСЛ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Ksu1Picture)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        '
        'Ksu1Picture
        '
        Me.Ksu1Picture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ksu1Picture.Image = My.Resources.Resources.KSU1
        Me.Ksu1Picture.Name = "Ksu1Picture"
        Me.Ksu1Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Ksu1Picture.TabStop = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.Text = "КСУ-1"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Ksu2Picture)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        '
        'Ksu2Picture
        '
        Me.Ksu2Picture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ksu2Picture.Image = My.Resources.Resources.KSU2
        Me.Ksu2Picture.Name = "Ksu2Picture"
        Me.Ksu2Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Ksu2Picture.TabStop = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.Text = "КСУ-2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.KspPicture)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Name = "Panel4"
        '
        'KspPicture
        '
        Me.KspPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KspPicture.Image = My.Resources.Resources.KSP
        Me.KspPicture.Name = "KspPicture"
        Me.KspPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.KspPicture.TabStop = False
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 15)
        Me.Label3.Text = "КСП"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpOtstoynik
        '
        Me.grpOtstoynik.Controls.Add(Me.ClosedPicture)
        Me.grpOtstoynik.Controls.Add(Me.OpenPicture)
        Me.grpOtstoynik.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpOtstoynik.Name = "grpOtstoynik"
        Me.grpOtstoynik.Size = New System.Drawing.Size(230, 138)
        Me.grpOtstoynik.TabIndex = 1
        Me.grpOtstoynik.TabStop = False
        Me.grpOtstoynik.Text = "Отстойник"
        '
        'OpenPicture
        '
        Me.OpenPicture.Dock = System.Windows.Forms.DockStyle.Left
        Me.OpenPicture.Image = My.Resources.Resources.image1
        Me.OpenPicture.Name = "OpenPicture"
        Me.OpenPicture.Size = New System.Drawing.Size(110, 119)
        Me.OpenPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.OpenPicture.TabStop = False
        '
        'ClosedPicture
        '
        Me.ClosedPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClosedPicture.Image = My.Resources.Resources.image2
        Me.ClosedPicture.Name = "ClosedPicture"
        Me.ClosedPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ClosedPicture.TabStop = False
        '
        'grpShema
        '
        Me.grpShema.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpShema.Name = "grpShema"
        Me.grpShema.Size = New System.Drawing.Size(230, 280)
        Me.grpShema.TabIndex = 2
        Me.grpShema.TabStop = False
        Me.grpShema.Text = "Схема"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkDiamKol)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.numDk15)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.numDk10)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(230, 125)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Рабочая часть по диаметру, мм"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Дк 1000 не более"
        '
        'numDk10
        '
        Me.numDk10.Increment = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numDk10.Location = New System.Drawing.Point(130, 20)
        Me.numDk10.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numDk10.Name = "numDk10"
        Me.numDk10.Size = New System.Drawing.Size(80, 20)
        Me.numDk10.TabIndex = 0
        Me.numDk10.Value = New Decimal(New Integer() {2100, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Дк 1500 не более"
        '
        'numDk15
        '
        Me.numDk15.Increment = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numDk15.Location = New System.Drawing.Point(130, 46)
        Me.numDk15.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numDk15.Name = "numDk15"
        Me.numDk15.Size = New System.Drawing.Size(80, 20)
        Me.numDk15.TabIndex = 1
        Me.numDk15.Value = New Decimal(New Integer() {2700, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Дк 2000 не более"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Increment = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown3.Location = New System.Drawing.Point(130, 72)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown3.TabIndex = 2
        Me.NumericUpDown3.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'chkDiamKol
        '
        Me.chkDiamKol.AutoSize = True
        Me.chkDiamKol.Location = New System.Drawing.Point(6, 100)
        Me.chkDiamKol.Name = "chkDiamKol"
        Me.chkDiamKol.TabIndex = 3
        Me.chkDiamKol.Text = "Выделить строки"
        '
        'grpDubl
        '
        Me.grpDubl.Controls.Add(Me.chkDubl)
        Me.grpDubl.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpDubl.Name = "grpDubl"
        Me.grpDubl.Size = New System.Drawing.Size(230, 150)
        Me.grpDubl.TabIndex = 4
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
        'grpFormula
        '
        Me.grpFormula.Controls.Add(Me.rtfFormula)
        Me.grpFormula.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpFormula.Name = "grpFormula"
        Me.grpFormula.Size = New System.Drawing.Size(230, 300)
        Me.grpFormula.TabIndex = 5
        Me.grpFormula.TabStop = False
        Me.grpFormula.Text = "Формула"
        Me.grpFormula.Visible = False
        '
        'rtfFormula
        '
        Me.rtfFormula.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfFormula.Name = "rtfFormula"
        Me.rtfFormula.ReadOnly = True
        Me.rtfFormula.TabIndex = 0
        Me.rtfFormula.Text = ""
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.splMain.Panel1.Controls.Add(Me.grdData)
        Me.splMain.Panel2.Controls.Add(Me.TabControl1)
        Me.splMain.Size = New System.Drawing.Size(966, 653)
        Me.splMain.SplitterDistance = 300
        Me.splMain.TabIndex = 0
        '
        'grdData
        '
        Me.grdData.ColumnHeadersHeight = 130
        Me.grdData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.colOtstoynik, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20, Me.Column66, Me.Column22, Me.Column23, Me.Column24, Me.Column25, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30})
        Me.grdData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdData.Name = "grdData"
        Me.grdData.RowHeadersWidth = 70
        Me.grdData.TabIndex = 0
        AddHandler Me.grdData.CellValueChanged, AddressOf KeepEditorInStep
        KeepShortcutsOutOfEdit(Me.grdData)
        RaiseUserDeletingRow(Me.grdData, AddressOf grdData_UserDeletingRow)
        AddHandler Me.grdData.HandleCreated, AddressOf HoldNewRowUntilLoaded
        '
        'Column1
        '
        Me.Column1.HeaderText = "Позиция"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 45
        '
        'Column2
        '
        Me.Column2.HeaderText = "Ду трубы"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 45
        '
        'Column3
        '
        Me.Column3.HeaderText = "Тип гильзы"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 45
        '
        'Column4
        '
        Me.Column4.HeaderText = "Ду бок. трубы 1"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "Ду бок. трубы 2"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 45
        '
        'Column6
        '
        Me.Column6.HeaderText = "Ду бок. трубы 3"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 45
        '
        'Column7
        '
        Me.Column7.HeaderText = "Ду лотка"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 45
        '
        'Column8
        '
        Me.Column8.HeaderText = "Н по профилю"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 45
        '
        'colOtstoynik
        '
        Me.colOtstoynik.HeaderText = "Отстойник"
        Me.colOtstoynik.Name = "colOtstoynik"
        Me.colOtstoynik.Width = 45
        '
        'Column10
        '
        Me.Column10.HeaderText = "Глубина отстойника"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 45
        '
        'Column11
        '
        Me.Column11.HeaderText = "Сейсмичность"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 45
        '
        'Column12
        '
        Me.Column12.HeaderText = "Тип колодца"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 45
        '
        'Column13
        '
        Me.Column13.HeaderText = "Марка колодца"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 45
        '
        'Column14
        '
        Me.Column14.HeaderText = "Временная нагрузка"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 45
        '
        'Column15
        '
        Me.Column15.HeaderText = "Расположение люка"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 45
        '
        'Column16
        '
        Me.Column16.HeaderText = "Рабочая часть Hp"
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 45
        '
        'Column17
        '
        Me.Column17.HeaderText = "Диаметр колодца Дк"
        Me.Column17.Name = "Column17"
        Me.Column17.Width = 45
        '
        'Column18
        '
        Me.Column18.HeaderText = "Люк над землёй"
        Me.Column18.Name = "Column18"
        Me.Column18.Width = 45
        '
        'Column19
        '
        Me.Column19.HeaderText = "Высота лотка"
        Me.Column19.Name = "Column19"
        Me.Column19.Width = 45
        '
        'Column20
        '
        Me.Column20.HeaderText = "Высота на горловину"
        Me.Column20.Name = "Column20"
        Me.Column20.Width = 45
        '
        'Column66
        '
        Me.Column66.HeaderText = "Ручной режим"
        Me.Column66.Name = "Column66"
        Me.Column66.Width = 45
        '
        'Column22
        '
        Me.Column22.HeaderText = "К06, шт"
        Me.Column22.Name = "Column22"
        Me.Column22.Width = 45
        '
        'Column23
        '
        Me.Column23.HeaderText = "ПД6, шт"
        Me.Column23.Name = "Column23"
        Me.Column23.Width = 45
        '
        'Column24
        '
        Me.Column24.HeaderText = "КС7.3-с, шт"
        Me.Column24.Name = "Column24"
        Me.Column24.Width = 45
        '
        'Column25
        '
        Me.Column25.HeaderText = "КС7.9-с, шт"
        Me.Column25.Name = "Column25"
        Me.Column25.Width = 45
        '
        'Column26
        '
        Me.Column26.HeaderText = "Примечание"
        Me.Column26.Name = "Column26"
        Me.Column26.Width = 45
        '
        'Column27
        '
        Me.Column27.HeaderText = "Добор, мм"
        Me.Column27.Name = "Column27"
        Me.Column27.Width = 45
        '
        'Column28
        '
        Me.Column28.HeaderText = "Плита перекрытия, мм"
        Me.Column28.Name = "Column28"
        Me.Column28.Width = 45
        '
        'Column29
        '
        Me.Column29.HeaderText = "Опорное кольцо, мм"
        Me.Column29.Name = "Column29"
        Me.Column29.Width = 45
        '
        'Column30
        '
        Me.Column30.HeaderText = "Высота горловины"
        Me.Column30.Name = "Column30"
        Me.Column30.Width = 45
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
        Me.TabPage1.Text = "Выборка ж/б элементов"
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
        Me.grdVyborka.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column31, Me.Column32, Me.Column33, Me.Column34, Me.Column35, Me.Column36, Me.Column37, Me.Column38, Me.Column39, Me.Column40, Me.Column41, Me.Column42, Me.Column43, Me.Column44, Me.Column45, Me.Column46, Me.Column47, Me.Column48, Me.Column49, Me.Column50, Me.Column51, Me.Column52, Me.Column53, Me.Column54, Me.Column55, Me.Column56, Me.Column57, Me.Column58, Me.Column59, Me.Column60, Me.Column61, Me.Column62, Me.Column63, Me.Column64, Me.Column65, Me.Column67, Me.Column68})
        Me.grdVyborka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdVyborka.Name = "grdVyborka"
        Me.grdVyborka.RowHeadersWidth = 70
        Me.grdVyborka.ReadOnly = True
        Me.grdVyborka.TabIndex = 0
        '
        'Column31
        '
        Me.Column31.HeaderText = "Позиция"
        Me.Column31.Name = "Column31"
        Me.Column31.Width = 45
        '
        'Column32
        '
        Me.Column32.HeaderText = "Марка"
        Me.Column32.Name = "Column32"
        Me.Column32.Width = 45
        '
        'Column33
        '
        Me.Column33.HeaderText = "Тип колодца"
        Me.Column33.Name = "Column33"
        Me.Column33.Width = 45
        '
        'Column34
        '
        Me.Column34.HeaderText = "Н"
        Me.Column34.Name = "Column34"
        Me.Column34.Width = 45
        '
        'Column35
        '
        Me.Column35.HeaderText = "Дк"
        Me.Column35.Name = "Column35"
        Me.Column35.Width = 45
        '
        'Column36
        '
        Me.Column36.HeaderText = "Высота лотка"
        Me.Column36.Name = "Column36"
        Me.Column36.Width = 45
        '
        'Column37
        '
        Me.Column37.HeaderText = "Рабочая часть"
        Me.Column37.Name = "Column37"
        Me.Column37.Width = 45
        '
        'Column38
        '
        Me.Column38.HeaderText = "Горловина"
        Me.Column38.Name = "Column38"
        Me.Column38.Width = 45
        '
        'Column39
        '
        Me.Column39.HeaderText = "Общая высота"
        Me.Column39.Name = "Column39"
        Me.Column39.Width = 45
        '
        'Column40
        '
        Me.Column40.HeaderText = "Бетон лотка, м3"
        Me.Column40.Name = "Column40"
        Me.Column40.Width = 45
        '
        'Column41
        '
        Me.Column41.HeaderText = "ПН10"
        Me.Column41.Name = "Column41"
        Me.Column41.Width = 45
        '
        'Column42
        '
        Me.Column42.HeaderText = "ПН15"
        Me.Column42.Name = "Column42"
        Me.Column42.Width = 45
        '
        'Column43
        '
        Me.Column43.HeaderText = "ПН20"
        Me.Column43.Name = "Column43"
        Me.Column43.Width = 45
        '
        'Column44
        '
        Me.Column44.HeaderText = "ПН25"
        Me.Column44.Name = "Column44"
        Me.Column44.Width = 45
        '
        'Column45
        '
        Me.Column45.HeaderText = "КС10.6"
        Me.Column45.Name = "Column45"
        Me.Column45.Width = 45
        '
        'Column46
        '
        Me.Column46.HeaderText = "КС10.9"
        Me.Column46.Name = "Column46"
        Me.Column46.Width = 45
        '
        'Column47
        '
        Me.Column47.HeaderText = "КС15.6"
        Me.Column47.Name = "Column47"
        Me.Column47.Width = 45
        '
        'Column48
        '
        Me.Column48.HeaderText = "КС15.9"
        Me.Column48.Name = "Column48"
        Me.Column48.Width = 45
        '
        'Column49
        '
        Me.Column49.HeaderText = "КС20.6"
        Me.Column49.Name = "Column49"
        Me.Column49.Width = 45
        '
        'Column50
        '
        Me.Column50.HeaderText = "КС20.9"
        Me.Column50.Name = "Column50"
        Me.Column50.Width = 45
        '
        'Column51
        '
        Me.Column51.HeaderText = "КС25.6"
        Me.Column51.Name = "Column51"
        Me.Column51.Width = 45
        '
        'Column52
        '
        Me.Column52.HeaderText = "КС25.9"
        Me.Column52.Name = "Column52"
        Me.Column52.Width = 45
        '
        'Column53
        '
        Me.Column53.HeaderText = "ПП10-1"
        Me.Column53.Name = "Column53"
        Me.Column53.Width = 45
        '
        'Column54
        '
        Me.Column54.HeaderText = "ПП10-2"
        Me.Column54.Name = "Column54"
        Me.Column54.Width = 45
        '
        'Column55
        '
        Me.Column55.HeaderText = "1ПП15-1"
        Me.Column55.Name = "Column55"
        Me.Column55.Width = 45
        '
        'Column56
        '
        Me.Column56.HeaderText = "1ПП15-2"
        Me.Column56.Name = "Column56"
        Me.Column56.Width = 45
        '
        'Column57
        '
        Me.Column57.HeaderText = "1ПП20-1"
        Me.Column57.Name = "Column57"
        Me.Column57.Width = 45
        '
        'Column58
        '
        Me.Column58.HeaderText = "1ПП20-2"
        Me.Column58.Name = "Column58"
        Me.Column58.Width = 45
        '
        'Column59
        '
        Me.Column59.HeaderText = "1ПП25-2"
        Me.Column59.Name = "Column59"
        Me.Column59.Width = 45
        '
        'Column60
        '
        Me.Column60.HeaderText = "К06"
        Me.Column60.Name = "Column60"
        Me.Column60.Width = 45
        '
        'Column61
        '
        Me.Column61.HeaderText = "ПД6"
        Me.Column61.Name = "Column61"
        Me.Column61.Width = 45
        '
        'Column62
        '
        Me.Column62.HeaderText = "КС7.3-с"
        Me.Column62.Name = "Column62"
        Me.Column62.Width = 45
        '
        'Column63
        '
        Me.Column63.HeaderText = "КС7.9-с"
        Me.Column63.Name = "Column63"
        Me.Column63.Width = 45
        '
        'Column64
        '
        Me.Column64.HeaderText = "-"
        Me.Column64.Name = "Column64"
        Me.Column64.Width = 45
        '
        'Column65
        '
        Me.Column65.HeaderText = "Тип люка"
        Me.Column65.Name = "Column65"
        Me.Column65.Width = 45
        '
        'Column67
        '
        Me.Column67.HeaderText = "Масса стойки, кг"
        Me.Column67.Name = "Column67"
        Me.Column67.Width = 45
        '
        'Column68
        '
        Me.Column68.HeaderText = "Соединительные элементы, кг"
        Me.Column68.Name = "Column68"
        Me.Column68.Width = 45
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
        Me.grdItog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colKirpCount, Me.colKirpObyom, Me.colDoborBeton, Me.colDoborObem, Me.colTipL, Me.colOboznachL, Me.colVesL, Me.colRBeton, Me.colRStal, Me.colTipS, Me.colMassaS, Me.colSkobaS, Me.colSkobaM, Me.colGidrNar, Me.colPesokKol, Me.colBetonKol, Me.colZamok, Me.colGidrVnutr, Me.colOtmostB, Me.colOtmostS, Me.colLotokB, Me.colLotokM, Me.colMS1, Me.colMS2, Me.colMS3, Me.colMS4, Me.colMS5, Me.colMS6, Me.colMS7, Me.colMS8, Me.colMSSumm, Me.colMSGorl})
        Me.grdItog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdItog.Name = "grdItog"
        Me.grdItog.RowHeadersWidth = 70
        Me.grdItog.ReadOnly = True
        Me.grdItog.TabIndex = 0
        '
        'colKirpCount
        '
        Me.colKirpCount.HeaderText = "Кирпич, шт"
        Me.colKirpCount.Name = "colKirpCount"
        Me.colKirpCount.Width = 45
        '
        'colKirpObyom
        '
        Me.colKirpObyom.HeaderText = "Кирпич, м3"
        Me.colKirpObyom.Name = "colKirpObyom"
        Me.colKirpObyom.Width = 45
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
        Me.colTipS.HeaderText = "Тип стойки"
        Me.colTipS.Name = "colTipS"
        Me.colTipS.Width = 45
        '
        'colMassaS
        '
        Me.colMassaS.HeaderText = "Масса стойки, кг"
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
        'colLotokB
        '
        Me.colLotokB.HeaderText = "Бетон лотка, м3"
        Me.colLotokB.Name = "colLotokB"
        Me.colLotokB.Width = 45
        '
        'colLotokM
        '
        Me.colLotokM.HeaderText = "Лоток монолитный, м3"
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
        Me.GilzaGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column69, Me.Column70, Me.Column71, Me.Column72})
        Me.GilzaGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GilzaGrid.Name = "GilzaGrid"
        Me.GilzaGrid.RowHeadersWidth = 70
        Me.GilzaGrid.TabIndex = 0
        '
        'Column69
        '
        Me.Column69.HeaderText = "Тип гильзы"
        Me.Column69.Name = "Column69"
        '
        'Column70
        '
        Me.Column70.HeaderText = "Гильза 1"
        Me.Column70.Name = "Column70"
        '
        'Column71
        '
        Me.Column71.HeaderText = "Гильза 2"
        Me.Column71.Name = "Column71"
        '
        'Column72
        '
        Me.Column72.HeaderText = "Гильза 3"
        Me.Column72.Name = "Column72"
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
        Me.grdGData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGData.AllowUserToAddRows = False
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
        'F_Kanal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Controls.Add(Me.pnlFind)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tsMain)
        Me.Name = "F_Kanal"
        Me.Text = "Выборка канализационных колодцев"
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KslPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ksu1Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ksu2Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KspPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpenPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClosedPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDk10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDk15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.grpFormula.ResumeLayout(False)
        Me.grpFormula.PerformLayout()
        Me.grpDubl.ResumeLayout(False)
        Me.grpDubl.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpShema.ResumeLayout(False)
        Me.grpShema.PerformLayout()
        Me.grpOtstoynik.ResumeLayout(False)
        Me.grpOtstoynik.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.grpKolodec.ResumeLayout(False)
        Me.grpKolodec.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlFind.ResumeLayout(False)
        Me.pnlFind.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column57 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column68 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
