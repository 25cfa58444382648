Partial Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormProceduraGuidata))
        Me.MenuStrip1 = New MenuStrip()
        Me.FileToolStripMenuItem = New ToolStripMenuItem()
        Me.EsciToolStripMenuItem = New ToolStripMenuItem()
        Me.LinguaToolStripMenuItem = New ToolStripMenuItem()
        Me.HelpT121ToolStripMenuItem = New ToolStripMenuItem()
        Me.VerificaAggiornamentoToolStripMenuItem = New ToolStripMenuItem()
        Me.InformazioniToolStripMenuItem = New ToolStripMenuItem()
        Me.TabControl1 = New TabControl()
        Me.TabPage1 = New DratefenTabPage()
        Me.TabPage2 = New DratefenTabPage()
        Me.TabPage3 = New DratefenTabPage()
        Me.TabPage4 = New DratefenTabPage()
        Me.TabPage5 = New DratefenTabPage()
        Me.TabPage6 = New DratefenTabPage()
        Me.TabPage7 = New DratefenTabPage()
        Me.TabPage8 = New DratefenTabPage()
        Me.TabPage9 = New DratefenTabPage()
        Me.TabPage10 = New DratefenTabPage()
        Me.TabPage11 = New DratefenTabPage()
        Me.TabPage12 = New DratefenTabPage()
        Me.TabPage13 = New DratefenTabPage()
        Me.TabPage14 = New DratefenTabPage()
        Me.TabPage15 = New DratefenTabPage()
        Me.TabPage16 = New DratefenTabPage()
        Me.TabPage17 = New DratefenTabPage()
        Me.TabPage18 = New DratefenTabPage()
        Me.TabPage19 = New DratefenTabPage()
        Me.TabPage20 = New DratefenTabPage()
        Me.TabPage21 = New DratefenTabPage()
        Me.TabPage22 = New DratefenTabPage()
        Me.Label39 = New Label()
        Me.Label38 = New Label()
        Me.Label_version = New Label()
        Me.Label124 = New Label()
        Me.btnT121 = New Button()
        Me.btnT120 = New Button()
        Me.btnK120RTD = New Button()
        Me.btnK121 = New Button()
        Me.Label13 = New Label()
        Me.btnRicercaAut = New Button()
        Me.btnOffline = New Button()
        Me.Label107 = New Label()
        Me.pBarRicercaAut = New ProgressBar()
        Me.Label109 = New Label()
        Me.cmbModbusCom = New ComboBox()
        Me.Label125 = New Label()
        Me.btnNuovaCfg = New Button()
        Me.btnModCfg = New Button()
        Me.btnTestCfg = New Button()
        Me.Label100 = New Label()
        Me.btnLoadFile = New Button()
        Me.btnLoadS311A = New Button()
        Me.pBar2 = New ProgressBar()
        Me.Label101 = New Label()
        Me.btnChangeCfg = New Button()
        Me.btnSendS311A = New Button()
        Me.btnReport2 = New Button()
        Me.pBar3 = New ProgressBar()
        Me.Label42 = New Label()
        Me.Btn_InviaCfg = New Button()
        Me.btnSaveCfgFile = New Button()
        Me.btnReport1 = New Button()
        Me.Button11 = New Button()
        Me.btnTornaMenuCfg = New Button()
        Me.pBar1 = New ProgressBar()
        Me.Label1 = New Label()
        Me.txtVersione = New TextBox()
        Me.Label2 = New Label()
        Me.txtNumSerie = New TextBox()
        Me.Label3 = New Label()
        Me.txtTAG = New TextBox()
        Me.btnEditTag = New Button()
        Me.Label7 = New Label()
        Me.Inpt_type = New ComboBox()
        Me.Label8 = New Label()
        Me.cmbTempUnit = New ComboBox()
        Me.lblNfili = New Label()
        Me.cmbNfili = New ComboBox()
        Me.lblNfiliWarningT121 = New Label()
        Me.lblOffset = New Label()
        Me.txtOffset = New TextBox()
        Me.lblOffsetUnit = New Label()
        Me.btnCorrezione = New Button()
        Me.Label11 = New Label()
        Me.txtInizioScala = New TextBox()
        Me.lblUnitInizioScala = New Label()
        Me.Label12 = New Label()
        Me.txtFondoScala = New TextBox()
        Me.lblUnitFondoScala = New Label()
        Me.btnOutScale = New Button()
        Me.lblGiunto = New Label()
        Me.cmbCJC = New ComboBox()
        Me.btnLinT121 = New Button()
        Me.Label16 = New Label()
        Me.cmbOutInv = New ComboBox()
        Me.Label18 = New Label()
        Me.cmbOutOver = New ComboBox()
        Me.Label19 = New Label()
        Me.cmbOutFault = New ComboBox()
        Me.Label20 = New Label()
        Me.cmbFilter = New ComboBox()
        Me.Label27 = New Label()
        Me.cmbTestJ3open = New ComboBox()
        Me.lblTestSensore = New Label()
        Me.lblTestUscita = New Label()
        Me.lblTestFiltro = New Label()
        Me.lblTestInizioScala = New Label()
        Me.lblTestFondoScala = New Label()
        Me.lblTestNfili = New Label()
        Me.Label22 = New Label()
        Me.txtValMis = New TextBox()
        Me.lblValMis = New Label()
        Me.cmbTestTempUnit = New ComboBox()
        Me.lblCJCtest = New Label()
        Me.txtCJC = New TextBox()
        Me.lblCJCUnit = New Label()
        Me.Label23 = New Label()
        Me.txtOutmA = New TextBox()
        Me.Label24 = New Label()
        Me.txtOutPerc = New TextBox()
        Me.Panel14 = New Panel()
        Me.lblTestAutMan = New Label()
        Me.btnAutMan = New Button()
        Me.Label25 = New Label()
        Me.pnlFlagInterno = New Panel()
        Me.Label28 = New Label()
        Me.pnlFlag3 = New Panel()
        Me.Label29 = New Label()
        Me.pnlFlag8 = New Panel()
        Me.Label30 = New Label()
        Me.pnlFlag9 = New Panel()
        Me.Label31 = New Label()
        Me.pnlFlag10 = New Panel()
        Me.Label32 = New Label()
        Me.pnlFlag11 = New Panel()
        Me.Label40 = New Label()
        Me.pnlFlag12 = New Panel()
        Me.Label47 = New Label()
        Me.pnlFlag14 = New Panel()
        Me.Label9 = New Label()
        Me.pnlFlag15 = New Panel()
        Me.Label15 = New Label()
        Me.pBarTest = New ProgressBar()
        Me.Label93 = New Label()
        Me.cmbSensoreT120 = New ComboBox()
        Me.Label92 = New Label()
        Me.cmbUnitaMisuraT120 = New ComboBox()
        Me.Label91 = New Label()
        Me.cmbNfiliT120 = New ComboBox()
        Me.lblNfiliWarningT120 = New Label()
        Me.lblOffsetT120 = New Label()
        Me.txtOffsetT120 = New TextBox()
        Me.Label90 = New Label()
        Me.btnOffsetT120 = New Button()
        Me.Label99 = New Label()
        Me.txtInizioScalaT120 = New TextBox()
        Me.lblInizioScalaT120 = New Label()
        Me.Label98 = New Label()
        Me.txtFineScalaT120 = New TextBox()
        Me.lblFineScalaT120 = New Label()
        Me.btnScalaT120 = New Button()
        Me.Label95 = New Label()
        Me.cmbFiltroHzT120 = New ComboBox()
        Me.Label113 = New Label()
        Me.cmbOutModeT120 = New ComboBox()
        Me.Label105 = New Label()
        Me.cmbOutOverT120 = New ComboBox()
        Me.Label94 = New Label()
        Me.cmbOutFaultT120 = New ComboBox()
        Me.Label89 = New Label()
        Me.cmbOutFilterT120 = New ComboBox()
        Me.lblSensoreTT120 = New Label()
        Me.lblUscitaTT120 = New Label()
        Me.lblFiltroTT120 = New Label()
        Me.lblInizioSCalaTT120 = New Label()
        Me.lblFineScalaTT120 = New Label()
        Me.lblNfiliTT120 = New Label()
        Me.Label127 = New Label()
        Me.txtMisuraTT120 = New TextBox()
        Me.lblUnitaMisuraTT120 = New Label()
        Me.cmbUnitaMisuraTT120 = New ComboBox()
        Me.Label126 = New Label()
        Me.txtUscitamATT120 = New TextBox()
        Me.Label122 = New Label()
        Me.txtUscitaPercTT120 = New TextBox()
        Me.pnlTT120 = New Panel()
        Me.lblAutManTT120 = New Label()
        Me.btnAutManTT120 = New Button()
        Me.Label130 = New Label()
        Me.pnlFlagInternoT120 = New Panel()
        Me.Label131 = New Label()
        Me.pnlFlag3T120 = New Panel()
        Me.Label132 = New Label()
        Me.pnlFlag8T120 = New Panel()
        Me.Label133 = New Label()
        Me.pnlFlag9T120 = New Panel()
        Me.Label135 = New Label()
        Me.pnlFlag10T120 = New Panel()
        Me.Label136 = New Label()
        Me.pnlFlag11T120 = New Panel()
        Me.Label137 = New Label()
        Me.pnlFLag12T120 = New Panel()
        Me.Label138 = New Label()
        Me.pBarT120 = New ProgressBar()
        Me.Label140 = New Label()
        Me.cmbSensoreK120 = New ComboBox()
        Me.Label139 = New Label()
        Me.cmbUnitaMisuraK120 = New ComboBox()
        Me.Label134 = New Label()
        Me.cmbNfiliK120 = New ComboBox()
        Me.lblOffsetK120 = New Label()
        Me.txtOffsetK120 = New TextBox()
        Me.Label128 = New Label()
        Me.btnOffsetK120 = New Button()
        Me.Label119 = New Label()
        Me.txtInizioScalaK120 = New TextBox()
        Me.lblInizioScalaK120 = New Label()
        Me.Label118 = New Label()
        Me.txtFineScalaK120 = New TextBox()
        Me.lblFineScalaK120 = New Label()
        Me.btnScalaK120 = New Button()
        Me.Label115 = New Label()
        Me.cmbFiltroHzK120 = New ComboBox()
        Me.Label120 = New Label()
        Me.dip1 = New ucDratefenDIPSW1()
        Me.Label141 = New Label()
        Me.dip2 = New ucDratefenDIPSW1()
        Me.Label143 = New Label()
        Me.cmbUscitaModoK120 = New ComboBox()
        Me.Label142 = New Label()
        Me.cmbUscitaOverK120 = New ComboBox()
        Me.Label117 = New Label()
        Me.cmbUscitaFaultK120 = New ComboBox()
        Me.Label116 = New Label()
        Me.cmbUscitaFiltroK120 = New ComboBox()
        Me.lblSensoreTK120 = New Label()
        Me.lblUscitaTK120 = New Label()
        Me.lblFiltroTK120 = New Label()
        Me.lblInizioScalaTK120 = New Label()
        Me.lblFineScalaTK120 = New Label()
        Me.lblNfiliTK120 = New Label()
        Me.Label161 = New Label()
        Me.txtMisuraTK120 = New TextBox()
        Me.lblUnitaMisuraTK120 = New Label()
        Me.cmbUnitaMisuraTK120 = New ComboBox()
        Me.Label160 = New Label()
        Me.txtUscitamATK120 = New TextBox()
        Me.Label159 = New Label()
        Me.txtUscitaPercTK120 = New TextBox()
        Me.pnlAutManTK120 = New Panel()
        Me.lblAutManTK120 = New Label()
        Me.btnAutManTK120 = New Button()
        Me.Label163 = New Label()
        Me.pnlFlagInternoTK120 = New Panel()
        Me.Label144 = New Label()
        Me.pnlFlag3TK120 = New Panel()
        Me.Label145 = New Label()
        Me.pnlFlag8TK120 = New Panel()
        Me.Label146 = New Label()
        Me.pnlFlag9TK120 = New Panel()
        Me.Label147 = New Label()
        Me.pnlFlag10TK120 = New Panel()
        Me.Label148 = New Label()
        Me.pnlFlag11TK120 = New Panel()
        Me.Label149 = New Label()
        Me.pnlFlag12TK120 = New Panel()
        Me.Label150 = New Label()
        Me.pBarK120 = New ProgressBar()
        Me.Label184 = New Label()
        Me.Inpt_typeK121 = New ComboBox()
        Me.Label185 = New Label()
        Me.cmbTempUnitK121 = New ComboBox()
        Me.lblNfiliK121 = New Label()
        Me.cmbNfiliK121 = New ComboBox()
        Me.lblOffsetK121 = New Label()
        Me.txtOffsetK121 = New TextBox()
        Me.lblOffsetUnitK121 = New Label()
        Me.btnCorrezioneK121 = New Button()
        Me.Label181 = New Label()
        Me.txtInizioScalaK121 = New TextBox()
        Me.lblUnitInizioScalaK121 = New Label()
        Me.Label182 = New Label()
        Me.txtFondoScalaK121 = New TextBox()
        Me.lblUnitFondoScalaK121 = New Label()
        Me.btnOutScaleK121 = New Button()
        Me.lblGiuntoK121 = New Label()
        Me.cmbCJCK121 = New ComboBox()
        Me.btnLinK121 = New Button()
        Me.Label190 = New Label()
        Me.cmbOutInvK121 = New ComboBox()
        Me.Label189 = New Label()
        Me.cmbOutOverK121 = New ComboBox()
        Me.Label188 = New Label()
        Me.cmbOutFaultK121 = New ComboBox()
        Me.Label186 = New Label()
        Me.cmbFilterK121 = New ComboBox()
        Me.Label174 = New Label()
        Me.cmbTestJ3openK121 = New ComboBox()
        Me.lblTestSensoreK121 = New Label()
        Me.lblTestUscitaK121 = New Label()
        Me.lblTestFiltroK121 = New Label()
        Me.lblTestInizioScalaK121 = New Label()
        Me.lblTestFondoScalaK121 = New Label()
        Me.lblTestNfiliK121 = New Label()
        Me.Label262 = New Label()
        Me.txtValMisK121 = New TextBox()
        Me.lblValMisK121 = New Label()
        Me.cmbTestTempUnitK121 = New ComboBox()
        Me.lblCJCtestK121 = New Label()
        Me.txtCJCK121 = New TextBox()
        Me.lblCJCUnitK121 = New Label()
        Me.Label259 = New Label()
        Me.txtOutmAK121 = New TextBox()
        Me.Label260 = New Label()
        Me.txtOutPercK121 = New TextBox()
        Me.Panel24 = New Panel()
        Me.lblTestAutManK121 = New Label()
        Me.btnAutManK121 = New Button()
        Me.Label263 = New Label()
        Me.pnlFlagInternoK121 = New Panel()
        Me.Label249 = New Label()
        Me.pnlFlag3K121 = New Panel()
        Me.Label250 = New Label()
        Me.pnlFlag8K121 = New Panel()
        Me.Label251 = New Label()
        Me.pnlFlag9K121 = New Panel()
        Me.Label252 = New Label()
        Me.pnlFlag10K121 = New Panel()
        Me.Label253 = New Label()
        Me.pnlFlag11K121 = New Panel()
        Me.Label254 = New Label()
        Me.pnlFlag12K121 = New Panel()
        Me.Label255 = New Label()
        Me.pnlFlag14K121 = New Panel()
        Me.Label256 = New Label()
        Me.pnlFlag15K121 = New Panel()
        Me.Label247 = New Label()
        Me.pBarTestK121 = New ProgressBar()
        Me.btnHome = New Button()
        Me.btnHelp = New Button()
        Me.btnIndietro = New Button()
        Me.btnAvanti = New Button()
        Me.txtStato = New TextBox()
        Me.Timer1 = New Timer(Me.components)
        Me.Timer2 = New Timer(Me.components)
        Me.Timer3 = New Timer(Me.components)
        Me.Timer4 = New Timer(Me.components)
        Me.Timer5 = New Timer(Me.components)
        Me.SuspendLayout()
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.LinguaToolStripMenuItem, Me.HelpT121ToolStripMenuItem, Me.VerificaAggiornamentoToolStripMenuItem, Me.InformazioniToolStripMenuItem})
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.EsciToolStripMenuItem})
        Me.TabControl1.Controls.AddRange(New Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5, Me.TabPage6, Me.TabPage7, Me.TabPage8, Me.TabPage9, Me.TabPage10, Me.TabPage11, Me.TabPage12, Me.TabPage13, Me.TabPage14, Me.TabPage15, Me.TabPage16, Me.TabPage17, Me.TabPage18, Me.TabPage19, Me.TabPage20, Me.TabPage21, Me.TabPage22})
        Me.TabPage1.Controls.AddRange(New Control() {Me.Label39, Me.Label38, Me.Label_version})
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage2.Controls.AddRange(New Control() {Me.Label124, Me.btnT121, Me.btnT120, Me.btnK120RTD, Me.btnK121})
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage3.Controls.AddRange(New Control() {Me.Label13, Me.btnRicercaAut, Me.btnOffline})
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage4.Controls.AddRange(New Control() {Me.Label107, Me.pBarRicercaAut})
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage5.Controls.AddRange(New Control() {Me.Label109, Me.cmbModbusCom})
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage6.Controls.AddRange(New Control() {Me.Label125, Me.btnNuovaCfg, Me.btnModCfg, Me.btnTestCfg})
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage7.Controls.AddRange(New Control() {Me.Label100, Me.btnLoadFile, Me.btnLoadS311A, Me.pBar2})
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage8.Controls.AddRange(New Control() {Me.Label101, Me.btnChangeCfg, Me.btnSendS311A, Me.btnReport2, Me.pBar3})
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage9.Controls.AddRange(New Control() {Me.Label42, Me.Btn_InviaCfg, Me.btnSaveCfgFile, Me.btnReport1, Me.Button11, Me.btnTornaMenuCfg, Me.pBar1})
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage10.Controls.AddRange(New Control() {Me.Label1, Me.txtVersione, Me.Label2, Me.txtNumSerie, Me.Label3, Me.txtTAG, Me.btnEditTag})
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage11.Controls.AddRange(New Control() {Me.Label7, Me.Inpt_type, Me.Label8, Me.cmbTempUnit, Me.lblNfili, Me.cmbNfili, Me.lblNfiliWarningT121, Me.lblOffset, Me.txtOffset, Me.lblOffsetUnit, Me.btnCorrezione, Me.Label11, Me.txtInizioScala, Me.lblUnitInizioScala, Me.Label12, Me.txtFondoScala, Me.lblUnitFondoScala, Me.btnOutScale, Me.lblGiunto, Me.cmbCJC, Me.btnLinT121})
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage12.Controls.AddRange(New Control() {Me.Label16, Me.cmbOutInv, Me.Label18, Me.cmbOutOver, Me.Label19, Me.cmbOutFault, Me.Label20, Me.cmbFilter, Me.Label27, Me.cmbTestJ3open})
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage13.Controls.AddRange(New Control() {Me.lblTestSensore, Me.lblTestUscita, Me.lblTestFiltro, Me.lblTestInizioScala, Me.lblTestFondoScala, Me.lblTestNfili, Me.Label22, Me.txtValMis, Me.lblValMis, Me.cmbTestTempUnit, Me.lblCJCtest, Me.txtCJC, Me.lblCJCUnit, Me.Label23, Me.txtOutmA, Me.Label24, Me.txtOutPerc, Me.Panel14, Me.lblTestAutMan, Me.btnAutMan, Me.Label25, Me.pnlFlagInterno, Me.Label28, Me.pnlFlag3, Me.Label29, Me.pnlFlag8, Me.Label30, Me.pnlFlag9, Me.Label31, Me.pnlFlag10, Me.Label32, Me.pnlFlag11, Me.Label40, Me.pnlFlag12, Me.Label47, Me.pnlFlag14, Me.Label9, Me.pnlFlag15, Me.Label15, Me.pBarTest})
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage14.Controls.AddRange(New Control() {Me.Label93, Me.cmbSensoreT120, Me.Label92, Me.cmbUnitaMisuraT120, Me.Label91, Me.cmbNfiliT120, Me.lblNfiliWarningT120, Me.lblOffsetT120, Me.txtOffsetT120, Me.Label90, Me.btnOffsetT120, Me.Label99, Me.txtInizioScalaT120, Me.lblInizioScalaT120, Me.Label98, Me.txtFineScalaT120, Me.lblFineScalaT120, Me.btnScalaT120, Me.Label95, Me.cmbFiltroHzT120})
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage15.Controls.AddRange(New Control() {Me.Label113, Me.cmbOutModeT120, Me.Label105, Me.cmbOutOverT120, Me.Label94, Me.cmbOutFaultT120, Me.Label89, Me.cmbOutFilterT120})
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage16.Controls.AddRange(New Control() {Me.lblSensoreTT120, Me.lblUscitaTT120, Me.lblFiltroTT120, Me.lblInizioSCalaTT120, Me.lblFineScalaTT120, Me.lblNfiliTT120, Me.Label127, Me.txtMisuraTT120, Me.lblUnitaMisuraTT120, Me.cmbUnitaMisuraTT120, Me.Label126, Me.txtUscitamATT120, Me.Label122, Me.txtUscitaPercTT120, Me.pnlTT120, Me.lblAutManTT120, Me.btnAutManTT120, Me.Label130, Me.pnlFlagInternoT120, Me.Label131, Me.pnlFlag3T120, Me.Label132, Me.pnlFlag8T120, Me.Label133, Me.pnlFlag9T120, Me.Label135, Me.pnlFlag10T120, Me.Label136, Me.pnlFlag11T120, Me.Label137, Me.pnlFLag12T120, Me.Label138, Me.pBarT120})
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage17.Controls.AddRange(New Control() {Me.Label140, Me.cmbSensoreK120, Me.Label139, Me.cmbUnitaMisuraK120, Me.Label134, Me.cmbNfiliK120, Me.lblOffsetK120, Me.txtOffsetK120, Me.Label128, Me.btnOffsetK120, Me.Label119, Me.txtInizioScalaK120, Me.lblInizioScalaK120, Me.Label118, Me.txtFineScalaK120, Me.lblFineScalaK120, Me.btnScalaK120, Me.Label115, Me.cmbFiltroHzK120, Me.Label120, Me.dip1, Me.Label141, Me.dip2})
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage18.Controls.AddRange(New Control() {Me.Label143, Me.cmbUscitaModoK120, Me.Label142, Me.cmbUscitaOverK120, Me.Label117, Me.cmbUscitaFaultK120, Me.Label116, Me.cmbUscitaFiltroK120})
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage19.Controls.AddRange(New Control() {Me.lblSensoreTK120, Me.lblUscitaTK120, Me.lblFiltroTK120, Me.lblInizioScalaTK120, Me.lblFineScalaTK120, Me.lblNfiliTK120, Me.Label161, Me.txtMisuraTK120, Me.lblUnitaMisuraTK120, Me.cmbUnitaMisuraTK120, Me.Label160, Me.txtUscitamATK120, Me.Label159, Me.txtUscitaPercTK120, Me.pnlAutManTK120, Me.lblAutManTK120, Me.btnAutManTK120, Me.Label163, Me.pnlFlagInternoTK120, Me.Label144, Me.pnlFlag3TK120, Me.Label145, Me.pnlFlag8TK120, Me.Label146, Me.pnlFlag9TK120, Me.Label147, Me.pnlFlag10TK120, Me.Label148, Me.pnlFlag11TK120, Me.Label149, Me.pnlFlag12TK120, Me.Label150, Me.pBarK120})
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage20.Controls.AddRange(New Control() {Me.Label184, Me.Inpt_typeK121, Me.Label185, Me.cmbTempUnitK121, Me.lblNfiliK121, Me.cmbNfiliK121, Me.lblOffsetK121, Me.txtOffsetK121, Me.lblOffsetUnitK121, Me.btnCorrezioneK121, Me.Label181, Me.txtInizioScalaK121, Me.lblUnitInizioScalaK121, Me.Label182, Me.txtFondoScalaK121, Me.lblUnitFondoScalaK121, Me.btnOutScaleK121, Me.lblGiuntoK121, Me.cmbCJCK121, Me.btnLinK121})
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage21.Controls.AddRange(New Control() {Me.Label190, Me.cmbOutInvK121, Me.Label189, Me.cmbOutOverK121, Me.Label188, Me.cmbOutFaultK121, Me.Label186, Me.cmbFilterK121, Me.Label174, Me.cmbTestJ3openK121})
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage22.Controls.AddRange(New Control() {Me.lblTestSensoreK121, Me.lblTestUscitaK121, Me.lblTestFiltroK121, Me.lblTestInizioScalaK121, Me.lblTestFondoScalaK121, Me.lblTestNfiliK121, Me.Label262, Me.txtValMisK121, Me.lblValMisK121, Me.cmbTestTempUnitK121, Me.lblCJCtestK121, Me.txtCJCK121, Me.lblCJCUnitK121, Me.Label259, Me.txtOutmAK121, Me.Label260, Me.txtOutPercK121, Me.Panel24, Me.lblTestAutManK121, Me.btnAutManK121, Me.Label263, Me.pnlFlagInternoK121, Me.Label249, Me.pnlFlag3K121, Me.Label250, Me.pnlFlag8K121, Me.Label251, Me.pnlFlag9K121, Me.Label252, Me.pnlFlag10K121, Me.Label253, Me.pnlFlag11K121, Me.Label254, Me.pnlFlag12K121, Me.Label255, Me.pnlFlag14K121, Me.Label256, Me.pnlFlag15K121, Me.Label247, Me.pBarTestK121})
        Me.TabPage22.Name = "TabPage22"
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.EsciToolStripMenuItem, "EsciToolStripMenuItem")
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        resources.ApplyResources(Me.LinguaToolStripMenuItem, "LinguaToolStripMenuItem")
        Me.LinguaToolStripMenuItem.Name = "LinguaToolStripMenuItem"
        resources.ApplyResources(Me.HelpT121ToolStripMenuItem, "HelpT121ToolStripMenuItem")
        Me.HelpT121ToolStripMenuItem.Name = "HelpT121ToolStripMenuItem"
        resources.ApplyResources(Me.VerificaAggiornamentoToolStripMenuItem, "VerificaAggiornamentoToolStripMenuItem")
        Me.VerificaAggiornamentoToolStripMenuItem.Name = "VerificaAggiornamentoToolStripMenuItem"
        resources.ApplyResources(Me.InformazioniToolStripMenuItem, "InformazioniToolStripMenuItem")
        Me.InformazioniToolStripMenuItem.Name = "InformazioniToolStripMenuItem"
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        Me.Label39.AutoSize = True
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        resources.ApplyResources(Me.Label_version, "Label_version")
        Me.Label_version.Name = "Label_version"
        Me.Label_version.AutoSize = True
        resources.ApplyResources(Me.Label124, "Label124")
        Me.Label124.Name = "Label124"
        Me.Label124.AutoSize = True
        resources.ApplyResources(Me.btnT121, "btnT121")
        Me.btnT121.Name = "btnT121"
        resources.ApplyResources(Me.btnT120, "btnT120")
        Me.btnT120.Name = "btnT120"
        resources.ApplyResources(Me.btnK120RTD, "btnK120RTD")
        Me.btnK120RTD.Name = "btnK120RTD"
        resources.ApplyResources(Me.btnK121, "btnK121")
        Me.btnK121.Name = "btnK121"
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.Label13.AutoSize = True
        resources.ApplyResources(Me.btnRicercaAut, "btnRicercaAut")
        Me.btnRicercaAut.Name = "btnRicercaAut"
        resources.ApplyResources(Me.btnOffline, "btnOffline")
        Me.btnOffline.Name = "btnOffline"
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.Name = "Label107"
        Me.Label107.AutoSize = True
        resources.ApplyResources(Me.pBarRicercaAut, "pBarRicercaAut")
        Me.pBarRicercaAut.Name = "pBarRicercaAut"
        resources.ApplyResources(Me.Label109, "Label109")
        Me.Label109.Name = "Label109"
        Me.Label109.AutoSize = True
        resources.ApplyResources(Me.cmbModbusCom, "cmbModbusCom")
        Me.cmbModbusCom.Name = "cmbModbusCom"
        resources.ApplyResources(Me.Label125, "Label125")
        Me.Label125.Name = "Label125"
        Me.Label125.AutoSize = True
        resources.ApplyResources(Me.btnNuovaCfg, "btnNuovaCfg")
        Me.btnNuovaCfg.Name = "btnNuovaCfg"
        resources.ApplyResources(Me.btnModCfg, "btnModCfg")
        Me.btnModCfg.Name = "btnModCfg"
        resources.ApplyResources(Me.btnTestCfg, "btnTestCfg")
        Me.btnTestCfg.Name = "btnTestCfg"
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.Name = "Label100"
        Me.Label100.AutoSize = True
        resources.ApplyResources(Me.btnLoadFile, "btnLoadFile")
        Me.btnLoadFile.Name = "btnLoadFile"
        resources.ApplyResources(Me.btnLoadS311A, "btnLoadS311A")
        Me.btnLoadS311A.Name = "btnLoadS311A"
        resources.ApplyResources(Me.pBar2, "pBar2")
        Me.pBar2.Name = "pBar2"
        Me.pBar2.Visible = False
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.Name = "Label101"
        Me.Label101.AutoSize = True
        resources.ApplyResources(Me.btnChangeCfg, "btnChangeCfg")
        Me.btnChangeCfg.Name = "btnChangeCfg"
        resources.ApplyResources(Me.btnSendS311A, "btnSendS311A")
        Me.btnSendS311A.Name = "btnSendS311A"
        resources.ApplyResources(Me.btnReport2, "btnReport2")
        Me.btnReport2.Name = "btnReport2"
        resources.ApplyResources(Me.pBar3, "pBar3")
        Me.pBar3.Name = "pBar3"
        Me.pBar3.Visible = False
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        Me.Label42.AutoSize = True
        resources.ApplyResources(Me.Btn_InviaCfg, "Btn_InviaCfg")
        Me.Btn_InviaCfg.Name = "Btn_InviaCfg"
        resources.ApplyResources(Me.btnSaveCfgFile, "btnSaveCfgFile")
        Me.btnSaveCfgFile.Name = "btnSaveCfgFile"
        resources.ApplyResources(Me.btnReport1, "btnReport1")
        Me.btnReport1.Name = "btnReport1"
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.Name = "Button11"
        resources.ApplyResources(Me.btnTornaMenuCfg, "btnTornaMenuCfg")
        Me.btnTornaMenuCfg.Name = "btnTornaMenuCfg"
        resources.ApplyResources(Me.pBar1, "pBar1")
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Visible = False
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        resources.ApplyResources(Me.txtVersione, "txtVersione")
        Me.txtVersione.Name = "txtVersione"
        Me.txtVersione.ReadOnly = True
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        resources.ApplyResources(Me.txtNumSerie, "txtNumSerie")
        Me.txtNumSerie.Name = "txtNumSerie"
        Me.txtNumSerie.ReadOnly = True
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        resources.ApplyResources(Me.txtTAG, "txtTAG")
        Me.txtTAG.Name = "txtTAG"
        Me.txtTAG.ReadOnly = True
        resources.ApplyResources(Me.btnEditTag, "btnEditTag")
        Me.btnEditTag.Name = "btnEditTag"
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        resources.ApplyResources(Me.Inpt_type, "Inpt_type")
        Me.Inpt_type.Name = "Inpt_type"
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        resources.ApplyResources(Me.cmbTempUnit, "cmbTempUnit")
        Me.cmbTempUnit.Name = "cmbTempUnit"
        resources.ApplyResources(Me.lblNfili, "lblNfili")
        Me.lblNfili.Name = "lblNfili"
        Me.lblNfili.AutoSize = True
        resources.ApplyResources(Me.cmbNfili, "cmbNfili")
        Me.cmbNfili.Name = "cmbNfili"
        Me.cmbNfili.Items.AddRange(New Object() {resources.GetString("cmbNfili.Items"), resources.GetString("cmbNfili.Items1"), resources.GetString("cmbNfili.Items2")})
        resources.ApplyResources(Me.lblNfiliWarningT121, "lblNfiliWarningT121")
        Me.lblNfiliWarningT121.Name = "lblNfiliWarningT121"
        Me.lblNfiliWarningT121.AutoSize = True
        resources.ApplyResources(Me.lblOffset, "lblOffset")
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.AutoSize = True
        resources.ApplyResources(Me.txtOffset, "txtOffset")
        Me.txtOffset.Name = "txtOffset"
        resources.ApplyResources(Me.lblOffsetUnit, "lblOffsetUnit")
        Me.lblOffsetUnit.Name = "lblOffsetUnit"
        Me.lblOffsetUnit.AutoSize = True
        resources.ApplyResources(Me.btnCorrezione, "btnCorrezione")
        Me.btnCorrezione.Name = "btnCorrezione"
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = True
        resources.ApplyResources(Me.txtInizioScala, "txtInizioScala")
        Me.txtInizioScala.Name = "txtInizioScala"
        resources.ApplyResources(Me.lblUnitInizioScala, "lblUnitInizioScala")
        Me.lblUnitInizioScala.Name = "lblUnitInizioScala"
        Me.lblUnitInizioScala.AutoSize = True
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.Label12.AutoSize = True
        resources.ApplyResources(Me.txtFondoScala, "txtFondoScala")
        Me.txtFondoScala.Name = "txtFondoScala"
        resources.ApplyResources(Me.lblUnitFondoScala, "lblUnitFondoScala")
        Me.lblUnitFondoScala.Name = "lblUnitFondoScala"
        Me.lblUnitFondoScala.AutoSize = True
        resources.ApplyResources(Me.btnOutScale, "btnOutScale")
        Me.btnOutScale.Name = "btnOutScale"
        resources.ApplyResources(Me.lblGiunto, "lblGiunto")
        Me.lblGiunto.Name = "lblGiunto"
        Me.lblGiunto.AutoSize = True
        resources.ApplyResources(Me.cmbCJC, "cmbCJC")
        Me.cmbCJC.Name = "cmbCJC"
        Me.cmbCJC.Items.AddRange(New Object() {resources.GetString("cmbCJC.Items"), resources.GetString("cmbCJC.Items1")})
        resources.ApplyResources(Me.btnLinT121, "btnLinT121")
        Me.btnLinT121.Name = "btnLinT121"
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.Label16.AutoSize = True
        resources.ApplyResources(Me.cmbOutInv, "cmbOutInv")
        Me.cmbOutInv.Name = "cmbOutInv"
        Me.cmbOutInv.Items.AddRange(New Object() {resources.GetString("cmbOutInv.Items"), resources.GetString("cmbOutInv.Items1")})
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        Me.Label18.AutoSize = True
        resources.ApplyResources(Me.cmbOutOver, "cmbOutOver")
        Me.cmbOutOver.Name = "cmbOutOver"
        Me.cmbOutOver.Items.AddRange(New Object() {resources.GetString("cmbOutOver.Items"), resources.GetString("cmbOutOver.Items1")})
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        Me.Label19.AutoSize = True
        resources.ApplyResources(Me.cmbOutFault, "cmbOutFault")
        Me.cmbOutFault.Name = "cmbOutFault"
        Me.cmbOutFault.Items.AddRange(New Object() {resources.GetString("cmbOutFault.Items"), resources.GetString("cmbOutFault.Items1")})
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        Me.Label20.AutoSize = True
        resources.ApplyResources(Me.cmbFilter, "cmbFilter")
        Me.cmbFilter.Name = "cmbFilter"
        Me.cmbFilter.Items.AddRange(New Object() {resources.GetString("cmbFilter.Items"), resources.GetString("cmbFilter.Items1"), resources.GetString("cmbFilter.Items2"), resources.GetString("cmbFilter.Items3")})
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        Me.Label27.AutoSize = True
        resources.ApplyResources(Me.cmbTestJ3open, "cmbTestJ3open")
        Me.cmbTestJ3open.Name = "cmbTestJ3open"
        Me.cmbTestJ3open.Items.AddRange(New Object() {resources.GetString("cmbTestJ3open.Items"), resources.GetString("cmbTestJ3open.Items1")})
        resources.ApplyResources(Me.lblTestSensore, "lblTestSensore")
        Me.lblTestSensore.Name = "lblTestSensore"
        Me.lblTestSensore.AutoSize = True
        resources.ApplyResources(Me.lblTestUscita, "lblTestUscita")
        Me.lblTestUscita.Name = "lblTestUscita"
        Me.lblTestUscita.AutoSize = True
        resources.ApplyResources(Me.lblTestFiltro, "lblTestFiltro")
        Me.lblTestFiltro.Name = "lblTestFiltro"
        Me.lblTestFiltro.AutoSize = True
        resources.ApplyResources(Me.lblTestInizioScala, "lblTestInizioScala")
        Me.lblTestInizioScala.Name = "lblTestInizioScala"
        Me.lblTestInizioScala.AutoSize = True
        resources.ApplyResources(Me.lblTestFondoScala, "lblTestFondoScala")
        Me.lblTestFondoScala.Name = "lblTestFondoScala"
        Me.lblTestFondoScala.AutoSize = True
        resources.ApplyResources(Me.lblTestNfili, "lblTestNfili")
        Me.lblTestNfili.Name = "lblTestNfili"
        Me.lblTestNfili.AutoSize = True
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        Me.Label22.AutoSize = True
        resources.ApplyResources(Me.txtValMis, "txtValMis")
        Me.txtValMis.Name = "txtValMis"
        Me.txtValMis.ReadOnly = True
        resources.ApplyResources(Me.lblValMis, "lblValMis")
        Me.lblValMis.Name = "lblValMis"
        Me.lblValMis.AutoSize = True
        resources.ApplyResources(Me.cmbTestTempUnit, "cmbTestTempUnit")
        Me.cmbTestTempUnit.Name = "cmbTestTempUnit"
        Me.cmbTestTempUnit.Items.AddRange(New Object() {resources.GetString("cmbTestTempUnit.Items"), resources.GetString("cmbTestTempUnit.Items1")})
        resources.ApplyResources(Me.lblCJCtest, "lblCJCtest")
        Me.lblCJCtest.Name = "lblCJCtest"
        Me.lblCJCtest.AutoSize = True
        resources.ApplyResources(Me.txtCJC, "txtCJC")
        Me.txtCJC.Name = "txtCJC"
        Me.txtCJC.ReadOnly = True
        resources.ApplyResources(Me.lblCJCUnit, "lblCJCUnit")
        Me.lblCJCUnit.Name = "lblCJCUnit"
        Me.lblCJCUnit.AutoSize = True
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        Me.Label23.AutoSize = True
        resources.ApplyResources(Me.txtOutmA, "txtOutmA")
        Me.txtOutmA.Name = "txtOutmA"
        Me.txtOutmA.ReadOnly = True
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        Me.Label24.AutoSize = True
        resources.ApplyResources(Me.txtOutPerc, "txtOutPerc")
        Me.txtOutPerc.Name = "txtOutPerc"
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        Me.Panel14.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblTestAutMan, "lblTestAutMan")
        Me.lblTestAutMan.Name = "lblTestAutMan"
        Me.lblTestAutMan.AutoSize = True
        resources.ApplyResources(Me.btnAutMan, "btnAutMan")
        Me.btnAutMan.Name = "btnAutMan"
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        Me.Label25.AutoSize = True
        resources.ApplyResources(Me.pnlFlagInterno, "pnlFlagInterno")
        Me.pnlFlagInterno.Name = "pnlFlagInterno"
        Me.pnlFlagInterno.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        Me.Label28.AutoSize = True
        resources.ApplyResources(Me.pnlFlag3, "pnlFlag3")
        Me.pnlFlag3.Name = "pnlFlag3"
        Me.pnlFlag3.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        Me.Label29.AutoSize = True
        resources.ApplyResources(Me.pnlFlag8, "pnlFlag8")
        Me.pnlFlag8.Name = "pnlFlag8"
        Me.pnlFlag8.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        Me.Label30.AutoSize = True
        resources.ApplyResources(Me.pnlFlag9, "pnlFlag9")
        Me.pnlFlag9.Name = "pnlFlag9"
        Me.pnlFlag9.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        Me.Label31.AutoSize = True
        resources.ApplyResources(Me.pnlFlag10, "pnlFlag10")
        Me.pnlFlag10.Name = "pnlFlag10"
        Me.pnlFlag10.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        Me.Label32.AutoSize = True
        resources.ApplyResources(Me.pnlFlag11, "pnlFlag11")
        Me.pnlFlag11.Name = "pnlFlag11"
        Me.pnlFlag11.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        Me.Label40.AutoSize = True
        resources.ApplyResources(Me.pnlFlag12, "pnlFlag12")
        Me.pnlFlag12.Name = "pnlFlag12"
        Me.pnlFlag12.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        Me.Label47.AutoSize = True
        resources.ApplyResources(Me.pnlFlag14, "pnlFlag14")
        Me.pnlFlag14.Name = "pnlFlag14"
        Me.pnlFlag14.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        resources.ApplyResources(Me.pnlFlag15, "pnlFlag15")
        Me.pnlFlag15.Name = "pnlFlag15"
        Me.pnlFlag15.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        Me.Label15.AutoSize = True
        resources.ApplyResources(Me.pBarTest, "pBarTest")
        Me.pBarTest.Name = "pBarTest"
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.Name = "Label93"
        Me.Label93.AutoSize = True
        resources.ApplyResources(Me.cmbSensoreT120, "cmbSensoreT120")
        Me.cmbSensoreT120.Name = "cmbSensoreT120"
        Me.cmbSensoreT120.Items.AddRange(New Object() {resources.GetString("cmbSensoreT120.Items"), resources.GetString("cmbSensoreT120.Items1")})
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.Name = "Label92"
        Me.Label92.AutoSize = True
        resources.ApplyResources(Me.cmbUnitaMisuraT120, "cmbUnitaMisuraT120")
        Me.cmbUnitaMisuraT120.Name = "cmbUnitaMisuraT120"
        Me.cmbUnitaMisuraT120.Items.AddRange(New Object() {resources.GetString("cmbUnitaMisuraT120.Items"), resources.GetString("cmbUnitaMisuraT120.Items1")})
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        Me.Label91.AutoSize = True
        resources.ApplyResources(Me.cmbNfiliT120, "cmbNfiliT120")
        Me.cmbNfiliT120.Name = "cmbNfiliT120"
        Me.cmbNfiliT120.Items.AddRange(New Object() {resources.GetString("cmbNfiliT120.Items"), resources.GetString("cmbNfiliT120.Items1"), resources.GetString("cmbNfiliT120.Items2")})
        resources.ApplyResources(Me.lblNfiliWarningT120, "lblNfiliWarningT120")
        Me.lblNfiliWarningT120.Name = "lblNfiliWarningT120"
        Me.lblNfiliWarningT120.AutoSize = True
        resources.ApplyResources(Me.lblOffsetT120, "lblOffsetT120")
        Me.lblOffsetT120.Name = "lblOffsetT120"
        Me.lblOffsetT120.AutoSize = True
        resources.ApplyResources(Me.txtOffsetT120, "txtOffsetT120")
        Me.txtOffsetT120.Name = "txtOffsetT120"
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        Me.Label90.AutoSize = True
        resources.ApplyResources(Me.btnOffsetT120, "btnOffsetT120")
        Me.btnOffsetT120.Name = "btnOffsetT120"
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.Name = "Label99"
        Me.Label99.AutoSize = True
        resources.ApplyResources(Me.txtInizioScalaT120, "txtInizioScalaT120")
        Me.txtInizioScalaT120.Name = "txtInizioScalaT120"
        resources.ApplyResources(Me.lblInizioScalaT120, "lblInizioScalaT120")
        Me.lblInizioScalaT120.Name = "lblInizioScalaT120"
        Me.lblInizioScalaT120.AutoSize = True
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.Name = "Label98"
        Me.Label98.AutoSize = True
        resources.ApplyResources(Me.txtFineScalaT120, "txtFineScalaT120")
        Me.txtFineScalaT120.Name = "txtFineScalaT120"
        resources.ApplyResources(Me.lblFineScalaT120, "lblFineScalaT120")
        Me.lblFineScalaT120.Name = "lblFineScalaT120"
        Me.lblFineScalaT120.AutoSize = True
        resources.ApplyResources(Me.btnScalaT120, "btnScalaT120")
        Me.btnScalaT120.Name = "btnScalaT120"
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.Name = "Label95"
        Me.Label95.AutoSize = True
        resources.ApplyResources(Me.cmbFiltroHzT120, "cmbFiltroHzT120")
        Me.cmbFiltroHzT120.Name = "cmbFiltroHzT120"
        Me.cmbFiltroHzT120.Items.AddRange(New Object() {resources.GetString("cmbFiltroHzT120.Items"), resources.GetString("cmbFiltroHzT120.Items1")})
        resources.ApplyResources(Me.Label113, "Label113")
        Me.Label113.Name = "Label113"
        Me.Label113.AutoSize = True
        resources.ApplyResources(Me.cmbOutModeT120, "cmbOutModeT120")
        Me.cmbOutModeT120.Name = "cmbOutModeT120"
        Me.cmbOutModeT120.Items.AddRange(New Object() {resources.GetString("cmbOutModeT120.Items"), resources.GetString("cmbOutModeT120.Items1")})
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.Name = "Label105"
        Me.Label105.AutoSize = True
        resources.ApplyResources(Me.cmbOutOverT120, "cmbOutOverT120")
        Me.cmbOutOverT120.Name = "cmbOutOverT120"
        Me.cmbOutOverT120.Items.AddRange(New Object() {resources.GetString("cmbOutOverT120.Items"), resources.GetString("cmbOutOverT120.Items1")})
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.Name = "Label94"
        Me.Label94.AutoSize = True
        resources.ApplyResources(Me.cmbOutFaultT120, "cmbOutFaultT120")
        Me.cmbOutFaultT120.Name = "cmbOutFaultT120"
        Me.cmbOutFaultT120.Items.AddRange(New Object() {resources.GetString("cmbOutFaultT120.Items"), resources.GetString("cmbOutFaultT120.Items1")})
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        Me.Label89.AutoSize = True
        resources.ApplyResources(Me.cmbOutFilterT120, "cmbOutFilterT120")
        Me.cmbOutFilterT120.Name = "cmbOutFilterT120"
        Me.cmbOutFilterT120.Items.AddRange(New Object() {resources.GetString("cmbOutFilterT120.Items"), resources.GetString("cmbOutFilterT120.Items1"), resources.GetString("cmbOutFilterT120.Items2"), resources.GetString("cmbOutFilterT120.Items3")})
        resources.ApplyResources(Me.lblSensoreTT120, "lblSensoreTT120")
        Me.lblSensoreTT120.Name = "lblSensoreTT120"
        Me.lblSensoreTT120.AutoSize = True
        resources.ApplyResources(Me.lblUscitaTT120, "lblUscitaTT120")
        Me.lblUscitaTT120.Name = "lblUscitaTT120"
        Me.lblUscitaTT120.AutoSize = True
        resources.ApplyResources(Me.lblFiltroTT120, "lblFiltroTT120")
        Me.lblFiltroTT120.Name = "lblFiltroTT120"
        Me.lblFiltroTT120.AutoSize = True
        resources.ApplyResources(Me.lblInizioSCalaTT120, "lblInizioSCalaTT120")
        Me.lblInizioSCalaTT120.Name = "lblInizioSCalaTT120"
        Me.lblInizioSCalaTT120.AutoSize = True
        resources.ApplyResources(Me.lblFineScalaTT120, "lblFineScalaTT120")
        Me.lblFineScalaTT120.Name = "lblFineScalaTT120"
        Me.lblFineScalaTT120.AutoSize = True
        resources.ApplyResources(Me.lblNfiliTT120, "lblNfiliTT120")
        Me.lblNfiliTT120.Name = "lblNfiliTT120"
        Me.lblNfiliTT120.AutoSize = True
        resources.ApplyResources(Me.Label127, "Label127")
        Me.Label127.Name = "Label127"
        Me.Label127.AutoSize = True
        resources.ApplyResources(Me.txtMisuraTT120, "txtMisuraTT120")
        Me.txtMisuraTT120.Name = "txtMisuraTT120"
        Me.txtMisuraTT120.ReadOnly = True
        resources.ApplyResources(Me.lblUnitaMisuraTT120, "lblUnitaMisuraTT120")
        Me.lblUnitaMisuraTT120.Name = "lblUnitaMisuraTT120"
        Me.lblUnitaMisuraTT120.AutoSize = True
        resources.ApplyResources(Me.cmbUnitaMisuraTT120, "cmbUnitaMisuraTT120")
        Me.cmbUnitaMisuraTT120.Name = "cmbUnitaMisuraTT120"
        Me.cmbUnitaMisuraTT120.Items.AddRange(New Object() {resources.GetString("cmbUnitaMisuraTT120.Items"), resources.GetString("cmbUnitaMisuraTT120.Items1")})
        resources.ApplyResources(Me.Label126, "Label126")
        Me.Label126.Name = "Label126"
        Me.Label126.AutoSize = True
        resources.ApplyResources(Me.txtUscitamATT120, "txtUscitamATT120")
        Me.txtUscitamATT120.Name = "txtUscitamATT120"
        Me.txtUscitamATT120.ReadOnly = True
        resources.ApplyResources(Me.Label122, "Label122")
        Me.Label122.Name = "Label122"
        Me.Label122.AutoSize = True
        resources.ApplyResources(Me.txtUscitaPercTT120, "txtUscitaPercTT120")
        Me.txtUscitaPercTT120.Name = "txtUscitaPercTT120"
        resources.ApplyResources(Me.pnlTT120, "pnlTT120")
        Me.pnlTT120.Name = "pnlTT120"
        Me.pnlTT120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblAutManTT120, "lblAutManTT120")
        Me.lblAutManTT120.Name = "lblAutManTT120"
        Me.lblAutManTT120.AutoSize = True
        resources.ApplyResources(Me.btnAutManTT120, "btnAutManTT120")
        Me.btnAutManTT120.Name = "btnAutManTT120"
        resources.ApplyResources(Me.Label130, "Label130")
        Me.Label130.Name = "Label130"
        Me.Label130.AutoSize = True
        resources.ApplyResources(Me.pnlFlagInternoT120, "pnlFlagInternoT120")
        Me.pnlFlagInternoT120.Name = "pnlFlagInternoT120"
        Me.pnlFlagInternoT120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label131, "Label131")
        Me.Label131.Name = "Label131"
        Me.Label131.AutoSize = True
        resources.ApplyResources(Me.pnlFlag3T120, "pnlFlag3T120")
        Me.pnlFlag3T120.Name = "pnlFlag3T120"
        Me.pnlFlag3T120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label132, "Label132")
        Me.Label132.Name = "Label132"
        Me.Label132.AutoSize = True
        resources.ApplyResources(Me.pnlFlag8T120, "pnlFlag8T120")
        Me.pnlFlag8T120.Name = "pnlFlag8T120"
        Me.pnlFlag8T120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label133, "Label133")
        Me.Label133.Name = "Label133"
        Me.Label133.AutoSize = True
        resources.ApplyResources(Me.pnlFlag9T120, "pnlFlag9T120")
        Me.pnlFlag9T120.Name = "pnlFlag9T120"
        Me.pnlFlag9T120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label135, "Label135")
        Me.Label135.Name = "Label135"
        Me.Label135.AutoSize = True
        resources.ApplyResources(Me.pnlFlag10T120, "pnlFlag10T120")
        Me.pnlFlag10T120.Name = "pnlFlag10T120"
        Me.pnlFlag10T120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label136, "Label136")
        Me.Label136.Name = "Label136"
        Me.Label136.AutoSize = True
        resources.ApplyResources(Me.pnlFlag11T120, "pnlFlag11T120")
        Me.pnlFlag11T120.Name = "pnlFlag11T120"
        Me.pnlFlag11T120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label137, "Label137")
        Me.Label137.Name = "Label137"
        Me.Label137.AutoSize = True
        resources.ApplyResources(Me.pnlFLag12T120, "pnlFLag12T120")
        Me.pnlFLag12T120.Name = "pnlFLag12T120"
        Me.pnlFLag12T120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label138, "Label138")
        Me.Label138.Name = "Label138"
        Me.Label138.AutoSize = True
        resources.ApplyResources(Me.pBarT120, "pBarT120")
        Me.pBarT120.Name = "pBarT120"
        resources.ApplyResources(Me.Label140, "Label140")
        Me.Label140.Name = "Label140"
        Me.Label140.AutoSize = True
        resources.ApplyResources(Me.cmbSensoreK120, "cmbSensoreK120")
        Me.cmbSensoreK120.Name = "cmbSensoreK120"
        Me.cmbSensoreK120.Items.AddRange(New Object() {resources.GetString("cmbSensoreK120.Items"), resources.GetString("cmbSensoreK120.Items1")})
        resources.ApplyResources(Me.Label139, "Label139")
        Me.Label139.Name = "Label139"
        Me.Label139.AutoSize = True
        resources.ApplyResources(Me.cmbUnitaMisuraK120, "cmbUnitaMisuraK120")
        Me.cmbUnitaMisuraK120.Name = "cmbUnitaMisuraK120"
        Me.cmbUnitaMisuraK120.Items.AddRange(New Object() {resources.GetString("cmbUnitaMisuraK120.Items"), resources.GetString("cmbUnitaMisuraK120.Items1")})
        resources.ApplyResources(Me.Label134, "Label134")
        Me.Label134.Name = "Label134"
        Me.Label134.AutoSize = True
        resources.ApplyResources(Me.cmbNfiliK120, "cmbNfiliK120")
        Me.cmbNfiliK120.Name = "cmbNfiliK120"
        Me.cmbNfiliK120.Items.AddRange(New Object() {resources.GetString("cmbNfiliK120.Items"), resources.GetString("cmbNfiliK120.Items1"), resources.GetString("cmbNfiliK120.Items2")})
        resources.ApplyResources(Me.lblOffsetK120, "lblOffsetK120")
        Me.lblOffsetK120.Name = "lblOffsetK120"
        Me.lblOffsetK120.AutoSize = True
        resources.ApplyResources(Me.txtOffsetK120, "txtOffsetK120")
        Me.txtOffsetK120.Name = "txtOffsetK120"
        resources.ApplyResources(Me.Label128, "Label128")
        Me.Label128.Name = "Label128"
        Me.Label128.AutoSize = True
        resources.ApplyResources(Me.btnOffsetK120, "btnOffsetK120")
        Me.btnOffsetK120.Name = "btnOffsetK120"
        resources.ApplyResources(Me.Label119, "Label119")
        Me.Label119.Name = "Label119"
        Me.Label119.AutoSize = True
        resources.ApplyResources(Me.txtInizioScalaK120, "txtInizioScalaK120")
        Me.txtInizioScalaK120.Name = "txtInizioScalaK120"
        resources.ApplyResources(Me.lblInizioScalaK120, "lblInizioScalaK120")
        Me.lblInizioScalaK120.Name = "lblInizioScalaK120"
        Me.lblInizioScalaK120.AutoSize = True
        resources.ApplyResources(Me.Label118, "Label118")
        Me.Label118.Name = "Label118"
        Me.Label118.AutoSize = True
        resources.ApplyResources(Me.txtFineScalaK120, "txtFineScalaK120")
        Me.txtFineScalaK120.Name = "txtFineScalaK120"
        resources.ApplyResources(Me.lblFineScalaK120, "lblFineScalaK120")
        Me.lblFineScalaK120.Name = "lblFineScalaK120"
        Me.lblFineScalaK120.AutoSize = True
        resources.ApplyResources(Me.btnScalaK120, "btnScalaK120")
        Me.btnScalaK120.Name = "btnScalaK120"
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.Name = "Label115"
        Me.Label115.AutoSize = True
        resources.ApplyResources(Me.cmbFiltroHzK120, "cmbFiltroHzK120")
        Me.cmbFiltroHzK120.Name = "cmbFiltroHzK120"
        Me.cmbFiltroHzK120.Items.AddRange(New Object() {resources.GetString("cmbFiltroHzK120.Items"), resources.GetString("cmbFiltroHzK120.Items1")})
        resources.ApplyResources(Me.Label120, "Label120")
        Me.Label120.Name = "Label120"
        Me.Label120.AutoSize = True
        resources.ApplyResources(Me.dip1, "dip1")
        Me.dip1.Name = "dip1"
        resources.ApplyResources(Me.Label141, "Label141")
        Me.Label141.Name = "Label141"
        Me.Label141.AutoSize = True
        resources.ApplyResources(Me.dip2, "dip2")
        Me.dip2.Name = "dip2"
        resources.ApplyResources(Me.Label143, "Label143")
        Me.Label143.Name = "Label143"
        Me.Label143.AutoSize = True
        resources.ApplyResources(Me.cmbUscitaModoK120, "cmbUscitaModoK120")
        Me.cmbUscitaModoK120.Name = "cmbUscitaModoK120"
        Me.cmbUscitaModoK120.Items.AddRange(New Object() {resources.GetString("cmbUscitaModoK120.Items"), resources.GetString("cmbUscitaModoK120.Items1")})
        resources.ApplyResources(Me.Label142, "Label142")
        Me.Label142.Name = "Label142"
        Me.Label142.AutoSize = True
        resources.ApplyResources(Me.cmbUscitaOverK120, "cmbUscitaOverK120")
        Me.cmbUscitaOverK120.Name = "cmbUscitaOverK120"
        Me.cmbUscitaOverK120.Items.AddRange(New Object() {resources.GetString("cmbUscitaOverK120.Items"), resources.GetString("cmbUscitaOverK120.Items1")})
        resources.ApplyResources(Me.Label117, "Label117")
        Me.Label117.Name = "Label117"
        Me.Label117.AutoSize = True
        resources.ApplyResources(Me.cmbUscitaFaultK120, "cmbUscitaFaultK120")
        Me.cmbUscitaFaultK120.Name = "cmbUscitaFaultK120"
        Me.cmbUscitaFaultK120.Items.AddRange(New Object() {resources.GetString("cmbUscitaFaultK120.Items"), resources.GetString("cmbUscitaFaultK120.Items1")})
        resources.ApplyResources(Me.Label116, "Label116")
        Me.Label116.Name = "Label116"
        Me.Label116.AutoSize = True
        resources.ApplyResources(Me.cmbUscitaFiltroK120, "cmbUscitaFiltroK120")
        Me.cmbUscitaFiltroK120.Name = "cmbUscitaFiltroK120"
        Me.cmbUscitaFiltroK120.Items.AddRange(New Object() {resources.GetString("cmbUscitaFiltroK120.Items"), resources.GetString("cmbUscitaFiltroK120.Items1"), resources.GetString("cmbUscitaFiltroK120.Items2"), resources.GetString("cmbUscitaFiltroK120.Items3")})
        resources.ApplyResources(Me.lblSensoreTK120, "lblSensoreTK120")
        Me.lblSensoreTK120.Name = "lblSensoreTK120"
        Me.lblSensoreTK120.AutoSize = True
        resources.ApplyResources(Me.lblUscitaTK120, "lblUscitaTK120")
        Me.lblUscitaTK120.Name = "lblUscitaTK120"
        Me.lblUscitaTK120.AutoSize = True
        resources.ApplyResources(Me.lblFiltroTK120, "lblFiltroTK120")
        Me.lblFiltroTK120.Name = "lblFiltroTK120"
        Me.lblFiltroTK120.AutoSize = True
        resources.ApplyResources(Me.lblInizioScalaTK120, "lblInizioScalaTK120")
        Me.lblInizioScalaTK120.Name = "lblInizioScalaTK120"
        Me.lblInizioScalaTK120.AutoSize = True
        resources.ApplyResources(Me.lblFineScalaTK120, "lblFineScalaTK120")
        Me.lblFineScalaTK120.Name = "lblFineScalaTK120"
        Me.lblFineScalaTK120.AutoSize = True
        resources.ApplyResources(Me.lblNfiliTK120, "lblNfiliTK120")
        Me.lblNfiliTK120.Name = "lblNfiliTK120"
        Me.lblNfiliTK120.AutoSize = True
        resources.ApplyResources(Me.Label161, "Label161")
        Me.Label161.Name = "Label161"
        Me.Label161.AutoSize = True
        resources.ApplyResources(Me.txtMisuraTK120, "txtMisuraTK120")
        Me.txtMisuraTK120.Name = "txtMisuraTK120"
        Me.txtMisuraTK120.ReadOnly = True
        resources.ApplyResources(Me.lblUnitaMisuraTK120, "lblUnitaMisuraTK120")
        Me.lblUnitaMisuraTK120.Name = "lblUnitaMisuraTK120"
        Me.lblUnitaMisuraTK120.AutoSize = True
        resources.ApplyResources(Me.cmbUnitaMisuraTK120, "cmbUnitaMisuraTK120")
        Me.cmbUnitaMisuraTK120.Name = "cmbUnitaMisuraTK120"
        Me.cmbUnitaMisuraTK120.Items.AddRange(New Object() {resources.GetString("cmbUnitaMisuraTK120.Items"), resources.GetString("cmbUnitaMisuraTK120.Items1")})
        resources.ApplyResources(Me.Label160, "Label160")
        Me.Label160.Name = "Label160"
        Me.Label160.AutoSize = True
        resources.ApplyResources(Me.txtUscitamATK120, "txtUscitamATK120")
        Me.txtUscitamATK120.Name = "txtUscitamATK120"
        Me.txtUscitamATK120.ReadOnly = True
        resources.ApplyResources(Me.Label159, "Label159")
        Me.Label159.Name = "Label159"
        Me.Label159.AutoSize = True
        resources.ApplyResources(Me.txtUscitaPercTK120, "txtUscitaPercTK120")
        Me.txtUscitaPercTK120.Name = "txtUscitaPercTK120"
        resources.ApplyResources(Me.pnlAutManTK120, "pnlAutManTK120")
        Me.pnlAutManTK120.Name = "pnlAutManTK120"
        Me.pnlAutManTK120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblAutManTK120, "lblAutManTK120")
        Me.lblAutManTK120.Name = "lblAutManTK120"
        Me.lblAutManTK120.AutoSize = True
        resources.ApplyResources(Me.btnAutManTK120, "btnAutManTK120")
        Me.btnAutManTK120.Name = "btnAutManTK120"
        resources.ApplyResources(Me.Label163, "Label163")
        Me.Label163.Name = "Label163"
        Me.Label163.AutoSize = True
        resources.ApplyResources(Me.pnlFlagInternoTK120, "pnlFlagInternoTK120")
        Me.pnlFlagInternoTK120.Name = "pnlFlagInternoTK120"
        Me.pnlFlagInternoTK120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label144, "Label144")
        Me.Label144.Name = "Label144"
        Me.Label144.AutoSize = True
        resources.ApplyResources(Me.pnlFlag3TK120, "pnlFlag3TK120")
        Me.pnlFlag3TK120.Name = "pnlFlag3TK120"
        Me.pnlFlag3TK120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label145, "Label145")
        Me.Label145.Name = "Label145"
        Me.Label145.AutoSize = True
        resources.ApplyResources(Me.pnlFlag8TK120, "pnlFlag8TK120")
        Me.pnlFlag8TK120.Name = "pnlFlag8TK120"
        Me.pnlFlag8TK120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label146, "Label146")
        Me.Label146.Name = "Label146"
        Me.Label146.AutoSize = True
        resources.ApplyResources(Me.pnlFlag9TK120, "pnlFlag9TK120")
        Me.pnlFlag9TK120.Name = "pnlFlag9TK120"
        Me.pnlFlag9TK120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label147, "Label147")
        Me.Label147.Name = "Label147"
        Me.Label147.AutoSize = True
        resources.ApplyResources(Me.pnlFlag10TK120, "pnlFlag10TK120")
        Me.pnlFlag10TK120.Name = "pnlFlag10TK120"
        Me.pnlFlag10TK120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label148, "Label148")
        Me.Label148.Name = "Label148"
        Me.Label148.AutoSize = True
        resources.ApplyResources(Me.pnlFlag11TK120, "pnlFlag11TK120")
        Me.pnlFlag11TK120.Name = "pnlFlag11TK120"
        Me.pnlFlag11TK120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label149, "Label149")
        Me.Label149.Name = "Label149"
        Me.Label149.AutoSize = True
        resources.ApplyResources(Me.pnlFlag12TK120, "pnlFlag12TK120")
        Me.pnlFlag12TK120.Name = "pnlFlag12TK120"
        Me.pnlFlag12TK120.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label150, "Label150")
        Me.Label150.Name = "Label150"
        Me.Label150.AutoSize = True
        resources.ApplyResources(Me.pBarK120, "pBarK120")
        Me.pBarK120.Name = "pBarK120"
        resources.ApplyResources(Me.Label184, "Label184")
        Me.Label184.Name = "Label184"
        Me.Label184.AutoSize = True
        resources.ApplyResources(Me.Inpt_typeK121, "Inpt_typeK121")
        Me.Inpt_typeK121.Name = "Inpt_typeK121"
        resources.ApplyResources(Me.Label185, "Label185")
        Me.Label185.Name = "Label185"
        Me.Label185.AutoSize = True
        resources.ApplyResources(Me.cmbTempUnitK121, "cmbTempUnitK121")
        Me.cmbTempUnitK121.Name = "cmbTempUnitK121"
        resources.ApplyResources(Me.lblNfiliK121, "lblNfiliK121")
        Me.lblNfiliK121.Name = "lblNfiliK121"
        Me.lblNfiliK121.AutoSize = True
        resources.ApplyResources(Me.cmbNfiliK121, "cmbNfiliK121")
        Me.cmbNfiliK121.Name = "cmbNfiliK121"
        Me.cmbNfiliK121.Items.AddRange(New Object() {resources.GetString("cmbNfiliK121.Items"), resources.GetString("cmbNfiliK121.Items1"), resources.GetString("cmbNfiliK121.Items2")})
        resources.ApplyResources(Me.lblOffsetK121, "lblOffsetK121")
        Me.lblOffsetK121.Name = "lblOffsetK121"
        Me.lblOffsetK121.AutoSize = True
        resources.ApplyResources(Me.txtOffsetK121, "txtOffsetK121")
        Me.txtOffsetK121.Name = "txtOffsetK121"
        resources.ApplyResources(Me.lblOffsetUnitK121, "lblOffsetUnitK121")
        Me.lblOffsetUnitK121.Name = "lblOffsetUnitK121"
        Me.lblOffsetUnitK121.AutoSize = True
        resources.ApplyResources(Me.btnCorrezioneK121, "btnCorrezioneK121")
        Me.btnCorrezioneK121.Name = "btnCorrezioneK121"
        resources.ApplyResources(Me.Label181, "Label181")
        Me.Label181.Name = "Label181"
        Me.Label181.AutoSize = True
        resources.ApplyResources(Me.txtInizioScalaK121, "txtInizioScalaK121")
        Me.txtInizioScalaK121.Name = "txtInizioScalaK121"
        resources.ApplyResources(Me.lblUnitInizioScalaK121, "lblUnitInizioScalaK121")
        Me.lblUnitInizioScalaK121.Name = "lblUnitInizioScalaK121"
        Me.lblUnitInizioScalaK121.AutoSize = True
        resources.ApplyResources(Me.Label182, "Label182")
        Me.Label182.Name = "Label182"
        Me.Label182.AutoSize = True
        resources.ApplyResources(Me.txtFondoScalaK121, "txtFondoScalaK121")
        Me.txtFondoScalaK121.Name = "txtFondoScalaK121"
        resources.ApplyResources(Me.lblUnitFondoScalaK121, "lblUnitFondoScalaK121")
        Me.lblUnitFondoScalaK121.Name = "lblUnitFondoScalaK121"
        Me.lblUnitFondoScalaK121.AutoSize = True
        resources.ApplyResources(Me.btnOutScaleK121, "btnOutScaleK121")
        Me.btnOutScaleK121.Name = "btnOutScaleK121"
        resources.ApplyResources(Me.lblGiuntoK121, "lblGiuntoK121")
        Me.lblGiuntoK121.Name = "lblGiuntoK121"
        Me.lblGiuntoK121.AutoSize = True
        resources.ApplyResources(Me.cmbCJCK121, "cmbCJCK121")
        Me.cmbCJCK121.Name = "cmbCJCK121"
        Me.cmbCJCK121.Items.AddRange(New Object() {resources.GetString("cmbCJCK121.Items"), resources.GetString("cmbCJCK121.Items1")})
        resources.ApplyResources(Me.btnLinK121, "btnLinK121")
        Me.btnLinK121.Name = "btnLinK121"
        resources.ApplyResources(Me.Label190, "Label190")
        Me.Label190.Name = "Label190"
        Me.Label190.AutoSize = True
        resources.ApplyResources(Me.cmbOutInvK121, "cmbOutInvK121")
        Me.cmbOutInvK121.Name = "cmbOutInvK121"
        Me.cmbOutInvK121.Items.AddRange(New Object() {resources.GetString("cmbOutInvK121.Items"), resources.GetString("cmbOutInvK121.Items1")})
        resources.ApplyResources(Me.Label189, "Label189")
        Me.Label189.Name = "Label189"
        Me.Label189.AutoSize = True
        resources.ApplyResources(Me.cmbOutOverK121, "cmbOutOverK121")
        Me.cmbOutOverK121.Name = "cmbOutOverK121"
        Me.cmbOutOverK121.Items.AddRange(New Object() {resources.GetString("cmbOutOverK121.Items"), resources.GetString("cmbOutOverK121.Items1")})
        resources.ApplyResources(Me.Label188, "Label188")
        Me.Label188.Name = "Label188"
        Me.Label188.AutoSize = True
        resources.ApplyResources(Me.cmbOutFaultK121, "cmbOutFaultK121")
        Me.cmbOutFaultK121.Name = "cmbOutFaultK121"
        Me.cmbOutFaultK121.Items.AddRange(New Object() {resources.GetString("cmbOutFaultK121.Items"), resources.GetString("cmbOutFaultK121.Items1")})
        resources.ApplyResources(Me.Label186, "Label186")
        Me.Label186.Name = "Label186"
        Me.Label186.AutoSize = True
        resources.ApplyResources(Me.cmbFilterK121, "cmbFilterK121")
        Me.cmbFilterK121.Name = "cmbFilterK121"
        Me.cmbFilterK121.Items.AddRange(New Object() {resources.GetString("cmbFilterK121.Items"), resources.GetString("cmbFilterK121.Items1"), resources.GetString("cmbFilterK121.Items2"), resources.GetString("cmbFilterK121.Items3")})
        resources.ApplyResources(Me.Label174, "Label174")
        Me.Label174.Name = "Label174"
        Me.Label174.AutoSize = True
        resources.ApplyResources(Me.cmbTestJ3openK121, "cmbTestJ3openK121")
        Me.cmbTestJ3openK121.Name = "cmbTestJ3openK121"
        Me.cmbTestJ3openK121.Items.AddRange(New Object() {resources.GetString("cmbTestJ3openK121.Items"), resources.GetString("cmbTestJ3openK121.Items1")})
        resources.ApplyResources(Me.lblTestSensoreK121, "lblTestSensoreK121")
        Me.lblTestSensoreK121.Name = "lblTestSensoreK121"
        Me.lblTestSensoreK121.AutoSize = True
        resources.ApplyResources(Me.lblTestUscitaK121, "lblTestUscitaK121")
        Me.lblTestUscitaK121.Name = "lblTestUscitaK121"
        Me.lblTestUscitaK121.AutoSize = True
        resources.ApplyResources(Me.lblTestFiltroK121, "lblTestFiltroK121")
        Me.lblTestFiltroK121.Name = "lblTestFiltroK121"
        Me.lblTestFiltroK121.AutoSize = True
        resources.ApplyResources(Me.lblTestInizioScalaK121, "lblTestInizioScalaK121")
        Me.lblTestInizioScalaK121.Name = "lblTestInizioScalaK121"
        Me.lblTestInizioScalaK121.AutoSize = True
        resources.ApplyResources(Me.lblTestFondoScalaK121, "lblTestFondoScalaK121")
        Me.lblTestFondoScalaK121.Name = "lblTestFondoScalaK121"
        Me.lblTestFondoScalaK121.AutoSize = True
        resources.ApplyResources(Me.lblTestNfiliK121, "lblTestNfiliK121")
        Me.lblTestNfiliK121.Name = "lblTestNfiliK121"
        Me.lblTestNfiliK121.AutoSize = True
        resources.ApplyResources(Me.Label262, "Label262")
        Me.Label262.Name = "Label262"
        Me.Label262.AutoSize = True
        resources.ApplyResources(Me.txtValMisK121, "txtValMisK121")
        Me.txtValMisK121.Name = "txtValMisK121"
        Me.txtValMisK121.ReadOnly = True
        resources.ApplyResources(Me.lblValMisK121, "lblValMisK121")
        Me.lblValMisK121.Name = "lblValMisK121"
        Me.lblValMisK121.AutoSize = True
        resources.ApplyResources(Me.cmbTestTempUnitK121, "cmbTestTempUnitK121")
        Me.cmbTestTempUnitK121.Name = "cmbTestTempUnitK121"
        Me.cmbTestTempUnitK121.Items.AddRange(New Object() {resources.GetString("cmbTestTempUnitK121.Items"), resources.GetString("cmbTestTempUnitK121.Items1")})
        resources.ApplyResources(Me.lblCJCtestK121, "lblCJCtestK121")
        Me.lblCJCtestK121.Name = "lblCJCtestK121"
        Me.lblCJCtestK121.AutoSize = True
        resources.ApplyResources(Me.txtCJCK121, "txtCJCK121")
        Me.txtCJCK121.Name = "txtCJCK121"
        Me.txtCJCK121.ReadOnly = True
        resources.ApplyResources(Me.lblCJCUnitK121, "lblCJCUnitK121")
        Me.lblCJCUnitK121.Name = "lblCJCUnitK121"
        Me.lblCJCUnitK121.AutoSize = True
        resources.ApplyResources(Me.Label259, "Label259")
        Me.Label259.Name = "Label259"
        Me.Label259.AutoSize = True
        resources.ApplyResources(Me.txtOutmAK121, "txtOutmAK121")
        Me.txtOutmAK121.Name = "txtOutmAK121"
        Me.txtOutmAK121.ReadOnly = True
        resources.ApplyResources(Me.Label260, "Label260")
        Me.Label260.Name = "Label260"
        Me.Label260.AutoSize = True
        resources.ApplyResources(Me.txtOutPercK121, "txtOutPercK121")
        Me.txtOutPercK121.Name = "txtOutPercK121"
        resources.ApplyResources(Me.Panel24, "Panel24")
        Me.Panel24.Name = "Panel24"
        Me.Panel24.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblTestAutManK121, "lblTestAutManK121")
        Me.lblTestAutManK121.Name = "lblTestAutManK121"
        Me.lblTestAutManK121.AutoSize = True
        resources.ApplyResources(Me.btnAutManK121, "btnAutManK121")
        Me.btnAutManK121.Name = "btnAutManK121"
        resources.ApplyResources(Me.Label263, "Label263")
        Me.Label263.Name = "Label263"
        Me.Label263.AutoSize = True
        resources.ApplyResources(Me.pnlFlagInternoK121, "pnlFlagInternoK121")
        Me.pnlFlagInternoK121.Name = "pnlFlagInternoK121"
        Me.pnlFlagInternoK121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label249, "Label249")
        Me.Label249.Name = "Label249"
        Me.Label249.AutoSize = True
        resources.ApplyResources(Me.pnlFlag3K121, "pnlFlag3K121")
        Me.pnlFlag3K121.Name = "pnlFlag3K121"
        Me.pnlFlag3K121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label250, "Label250")
        Me.Label250.Name = "Label250"
        Me.Label250.AutoSize = True
        resources.ApplyResources(Me.pnlFlag8K121, "pnlFlag8K121")
        Me.pnlFlag8K121.Name = "pnlFlag8K121"
        Me.pnlFlag8K121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label251, "Label251")
        Me.Label251.Name = "Label251"
        Me.Label251.AutoSize = True
        resources.ApplyResources(Me.pnlFlag9K121, "pnlFlag9K121")
        Me.pnlFlag9K121.Name = "pnlFlag9K121"
        Me.pnlFlag9K121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label252, "Label252")
        Me.Label252.Name = "Label252"
        Me.Label252.AutoSize = True
        resources.ApplyResources(Me.pnlFlag10K121, "pnlFlag10K121")
        Me.pnlFlag10K121.Name = "pnlFlag10K121"
        Me.pnlFlag10K121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label253, "Label253")
        Me.Label253.Name = "Label253"
        Me.Label253.AutoSize = True
        resources.ApplyResources(Me.pnlFlag11K121, "pnlFlag11K121")
        Me.pnlFlag11K121.Name = "pnlFlag11K121"
        Me.pnlFlag11K121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label254, "Label254")
        Me.Label254.Name = "Label254"
        Me.Label254.AutoSize = True
        resources.ApplyResources(Me.pnlFlag12K121, "pnlFlag12K121")
        Me.pnlFlag12K121.Name = "pnlFlag12K121"
        Me.pnlFlag12K121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label255, "Label255")
        Me.Label255.Name = "Label255"
        Me.Label255.AutoSize = True
        resources.ApplyResources(Me.pnlFlag14K121, "pnlFlag14K121")
        Me.pnlFlag14K121.Name = "pnlFlag14K121"
        Me.pnlFlag14K121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label256, "Label256")
        Me.Label256.Name = "Label256"
        Me.Label256.AutoSize = True
        resources.ApplyResources(Me.pnlFlag15K121, "pnlFlag15K121")
        Me.pnlFlag15K121.Name = "pnlFlag15K121"
        Me.pnlFlag15K121.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label247, "Label247")
        Me.Label247.Name = "Label247"
        Me.Label247.AutoSize = True
        resources.ApplyResources(Me.pBarTestK121, "pBarTestK121")
        Me.pBarTestK121.Name = "pBarTestK121"
        resources.ApplyResources(Me.btnHome, "btnHome")
        Me.btnHome.Name = "btnHome"
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        resources.ApplyResources(Me.btnIndietro, "btnIndietro")
        Me.btnIndietro.Name = "btnIndietro"
        resources.ApplyResources(Me.btnAvanti, "btnAvanti")
        Me.btnAvanti.Name = "btnAvanti"
        resources.ApplyResources(Me.txtStato, "txtStato")
        Me.txtStato.Name = "txtStato"
        Me.txtStato.ReadOnly = True
        Me.Timer1.Interval = 1000
        Me.Timer2.Interval = 1000
        Me.Timer3.Interval = 1000
        Me.Timer4.Interval = 1000
        Me.Timer5.Interval = 1000
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.background_window
        Me.Controls.AddRange(New Control() {Me.txtStato, Me.btnAvanti, Me.btnIndietro, Me.btnHelp, Me.btnHome, Me.TabControl1, Me.MenuStrip1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "FormProceduraGuidata"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btnAvanti As System.Windows.Forms.Button
    Friend WithEvents btnIndietro As System.Windows.Forms.Button
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents btnK120RTD As System.Windows.Forms.Button
    Friend WithEvents btnT121 As System.Windows.Forms.Button
    Friend WithEvents btnT120 As System.Windows.Forms.Button
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnOffline As System.Windows.Forms.Button
    Friend WithEvents btnRicercaAut As System.Windows.Forms.Button
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents btnStopRicAut As System.Windows.Forms.Button
    Friend WithEvents pBarRicercaAut As System.Windows.Forms.ProgressBar
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents cmbModbusCom As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox45 As System.Windows.Forms.GroupBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnTestCfg As System.Windows.Forms.Button
    Friend WithEvents btnModCfg As System.Windows.Forms.Button
    Friend WithEvents btnNuovaCfg As System.Windows.Forms.Button
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents pBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnLoadS311A As System.Windows.Forms.Button
    Friend WithEvents btnLoadFile As System.Windows.Forms.Button
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnSendS311A As System.Windows.Forms.Button
    Friend WithEvents btnChangeCfg As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnSaveCfgFile As System.Windows.Forms.Button
    Friend WithEvents Btn_InviaCfg As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtVersione As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnEditTag As System.Windows.Forms.Button
    Friend WithEvents txtTAG As System.Windows.Forms.TextBox
    Friend WithEvents txtNumSerie As System.Windows.Forms.TextBox
    Friend WithEvents Inpt_type As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnCorrezione As System.Windows.Forms.Button
    Friend WithEvents lblNfili As System.Windows.Forms.Label
End Class
