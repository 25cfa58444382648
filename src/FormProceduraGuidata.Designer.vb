Partial Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormProceduraGuidata))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinguaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpT121ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificaAggiornamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New EasyLP.DratefenTabPage()
        Me.TabPage2 = New EasyLP.DratefenTabPage()
        Me.TabPage3 = New EasyLP.DratefenTabPage()
        Me.TabPage4 = New EasyLP.DratefenTabPage()
        Me.TabPage5 = New EasyLP.DratefenTabPage()
        Me.TabPage6 = New EasyLP.DratefenTabPage()
        Me.TabPage7 = New EasyLP.DratefenTabPage()
        Me.TabPage8 = New EasyLP.DratefenTabPage()
        Me.TabPage9 = New EasyLP.DratefenTabPage()
        Me.TabPage10 = New EasyLP.DratefenTabPage()
        Me.TabPage11 = New EasyLP.DratefenTabPage()
        Me.TabPage12 = New EasyLP.DratefenTabPage()
        Me.TabPage13 = New EasyLP.DratefenTabPage()
        Me.TabPage14 = New EasyLP.DratefenTabPage()
        Me.TabPage15 = New EasyLP.DratefenTabPage()
        Me.TabPage16 = New EasyLP.DratefenTabPage()
        Me.TabPage17 = New EasyLP.DratefenTabPage()
        Me.TabPage18 = New EasyLP.DratefenTabPage()
        Me.TabPage19 = New EasyLP.DratefenTabPage()
        Me.TabPage20 = New EasyLP.DratefenTabPage()
        Me.TabPage21 = New EasyLP.DratefenTabPage()
        Me.TabPage22 = New EasyLP.DratefenTabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label_version = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.btnT121 = New System.Windows.Forms.Button()
        Me.btnT120 = New System.Windows.Forms.Button()
        Me.btnK120RTD = New System.Windows.Forms.Button()
        Me.btnK121 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnRicercaAut = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.pBarRicercaAut = New System.Windows.Forms.ProgressBar()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.cmbModbusCom = New System.Windows.Forms.ComboBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.btnNuovaCfg = New System.Windows.Forms.Button()
        Me.btnModCfg = New System.Windows.Forms.Button()
        Me.btnTestCfg = New System.Windows.Forms.Button()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.btnLoadS311A = New System.Windows.Forms.Button()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.btnChangeCfg = New System.Windows.Forms.Button()
        Me.btnSendS311A = New System.Windows.Forms.Button()
        Me.btnReport2 = New System.Windows.Forms.Button()
        Me.pBar3 = New System.Windows.Forms.ProgressBar()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Btn_InviaCfg = New System.Windows.Forms.Button()
        Me.btnSaveCfgFile = New System.Windows.Forms.Button()
        Me.btnReport1 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.btnTornaMenuCfg = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVersione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumSerie = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTAG = New System.Windows.Forms.TextBox()
        Me.btnEditTag = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Inpt_type = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbTempUnit = New System.Windows.Forms.ComboBox()
        Me.lblNfili = New System.Windows.Forms.Label()
        Me.cmbNfili = New System.Windows.Forms.ComboBox()
        Me.lblNfiliWarningT121 = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.txtOffset = New System.Windows.Forms.TextBox()
        Me.lblOffsetUnit = New System.Windows.Forms.Label()
        Me.btnCorrezione = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtInizioScala = New System.Windows.Forms.TextBox()
        Me.lblUnitInizioScala = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFondoScala = New System.Windows.Forms.TextBox()
        Me.lblUnitFondoScala = New System.Windows.Forms.Label()
        Me.btnOutScale = New System.Windows.Forms.Button()
        Me.lblGiunto = New System.Windows.Forms.Label()
        Me.cmbCJC = New System.Windows.Forms.ComboBox()
        Me.btnLinT121 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbOutInv = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbOutOver = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbOutFault = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbFilter = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbTestJ3open = New System.Windows.Forms.ComboBox()
        Me.lblTestSensore = New System.Windows.Forms.Label()
        Me.lblTestUscita = New System.Windows.Forms.Label()
        Me.lblTestFiltro = New System.Windows.Forms.Label()
        Me.lblTestInizioScala = New System.Windows.Forms.Label()
        Me.lblTestFondoScala = New System.Windows.Forms.Label()
        Me.lblTestNfili = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtValMis = New System.Windows.Forms.TextBox()
        Me.lblValMis = New System.Windows.Forms.Label()
        Me.cmbTestTempUnit = New System.Windows.Forms.ComboBox()
        Me.lblCJCtest = New System.Windows.Forms.Label()
        Me.txtCJC = New System.Windows.Forms.TextBox()
        Me.lblCJCUnit = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtOutmA = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtOutPerc = New System.Windows.Forms.TextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.lblTestAutMan = New System.Windows.Forms.Label()
        Me.btnAutMan = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlFlagInterno = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.pnlFlag3 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.pnlFlag8 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnlFlag9 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pnlFlag10 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.pnlFlag11 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.pnlFlag12 = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.pnlFlag14 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlFlag15 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pBarTest = New System.Windows.Forms.ProgressBar()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.cmbSensoreT120 = New System.Windows.Forms.ComboBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.cmbUnitaMisuraT120 = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.cmbNfiliT120 = New System.Windows.Forms.ComboBox()
        Me.lblNfiliWarningT120 = New System.Windows.Forms.Label()
        Me.lblOffsetT120 = New System.Windows.Forms.Label()
        Me.txtOffsetT120 = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.btnOffsetT120 = New System.Windows.Forms.Button()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.txtInizioScalaT120 = New System.Windows.Forms.TextBox()
        Me.lblInizioScalaT120 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtFineScalaT120 = New System.Windows.Forms.TextBox()
        Me.lblFineScalaT120 = New System.Windows.Forms.Label()
        Me.btnScalaT120 = New System.Windows.Forms.Button()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.cmbFiltroHzT120 = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.cmbOutModeT120 = New System.Windows.Forms.ComboBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.cmbOutOverT120 = New System.Windows.Forms.ComboBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.cmbOutFaultT120 = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.cmbOutFilterT120 = New System.Windows.Forms.ComboBox()
        Me.lblSensoreTT120 = New System.Windows.Forms.Label()
        Me.lblUscitaTT120 = New System.Windows.Forms.Label()
        Me.lblFiltroTT120 = New System.Windows.Forms.Label()
        Me.lblInizioSCalaTT120 = New System.Windows.Forms.Label()
        Me.lblFineScalaTT120 = New System.Windows.Forms.Label()
        Me.lblNfiliTT120 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.txtMisuraTT120 = New System.Windows.Forms.TextBox()
        Me.lblUnitaMisuraTT120 = New System.Windows.Forms.Label()
        Me.cmbUnitaMisuraTT120 = New System.Windows.Forms.ComboBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtUscitamATT120 = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.txtUscitaPercTT120 = New System.Windows.Forms.TextBox()
        Me.pnlTT120 = New System.Windows.Forms.Panel()
        Me.lblAutManTT120 = New System.Windows.Forms.Label()
        Me.btnAutManTT120 = New System.Windows.Forms.Button()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.pnlFlagInternoT120 = New System.Windows.Forms.Panel()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.pnlFlag3T120 = New System.Windows.Forms.Panel()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.pnlFlag8T120 = New System.Windows.Forms.Panel()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.pnlFlag9T120 = New System.Windows.Forms.Panel()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.pnlFlag10T120 = New System.Windows.Forms.Panel()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.pnlFlag11T120 = New System.Windows.Forms.Panel()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.pnlFLag12T120 = New System.Windows.Forms.Panel()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.pBarT120 = New System.Windows.Forms.ProgressBar()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.cmbSensoreK120 = New System.Windows.Forms.ComboBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.cmbUnitaMisuraK120 = New System.Windows.Forms.ComboBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.cmbNfiliK120 = New System.Windows.Forms.ComboBox()
        Me.lblOffsetK120 = New System.Windows.Forms.Label()
        Me.txtOffsetK120 = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.btnOffsetK120 = New System.Windows.Forms.Button()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.txtInizioScalaK120 = New System.Windows.Forms.TextBox()
        Me.lblInizioScalaK120 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.txtFineScalaK120 = New System.Windows.Forms.TextBox()
        Me.lblFineScalaK120 = New System.Windows.Forms.Label()
        Me.btnScalaK120 = New System.Windows.Forms.Button()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.cmbFiltroHzK120 = New System.Windows.Forms.ComboBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.dip1 = New EasyLP.ucDratefenDIPSW1()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.dip2 = New EasyLP.ucDratefenDIPSW1()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.cmbUscitaModoK120 = New System.Windows.Forms.ComboBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.cmbUscitaOverK120 = New System.Windows.Forms.ComboBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.cmbUscitaFaultK120 = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.cmbUscitaFiltroK120 = New System.Windows.Forms.ComboBox()
        Me.lblSensoreTK120 = New System.Windows.Forms.Label()
        Me.lblUscitaTK120 = New System.Windows.Forms.Label()
        Me.lblFiltroTK120 = New System.Windows.Forms.Label()
        Me.lblInizioScalaTK120 = New System.Windows.Forms.Label()
        Me.lblFineScalaTK120 = New System.Windows.Forms.Label()
        Me.lblNfiliTK120 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.txtMisuraTK120 = New System.Windows.Forms.TextBox()
        Me.lblUnitaMisuraTK120 = New System.Windows.Forms.Label()
        Me.cmbUnitaMisuraTK120 = New System.Windows.Forms.ComboBox()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.txtUscitamATK120 = New System.Windows.Forms.TextBox()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.txtUscitaPercTK120 = New System.Windows.Forms.TextBox()
        Me.pnlAutManTK120 = New System.Windows.Forms.Panel()
        Me.lblAutManTK120 = New System.Windows.Forms.Label()
        Me.btnAutManTK120 = New System.Windows.Forms.Button()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.pnlFlagInternoTK120 = New System.Windows.Forms.Panel()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.pnlFlag3TK120 = New System.Windows.Forms.Panel()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.pnlFlag8TK120 = New System.Windows.Forms.Panel()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.pnlFlag9TK120 = New System.Windows.Forms.Panel()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.pnlFlag10TK120 = New System.Windows.Forms.Panel()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.pnlFlag11TK120 = New System.Windows.Forms.Panel()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.pnlFlag12TK120 = New System.Windows.Forms.Panel()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.pBarK120 = New System.Windows.Forms.ProgressBar()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.Inpt_typeK121 = New System.Windows.Forms.ComboBox()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.cmbTempUnitK121 = New System.Windows.Forms.ComboBox()
        Me.lblNfiliK121 = New System.Windows.Forms.Label()
        Me.cmbNfiliK121 = New System.Windows.Forms.ComboBox()
        Me.lblOffsetK121 = New System.Windows.Forms.Label()
        Me.txtOffsetK121 = New System.Windows.Forms.TextBox()
        Me.lblOffsetUnitK121 = New System.Windows.Forms.Label()
        Me.btnCorrezioneK121 = New System.Windows.Forms.Button()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.txtInizioScalaK121 = New System.Windows.Forms.TextBox()
        Me.lblUnitInizioScalaK121 = New System.Windows.Forms.Label()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.txtFondoScalaK121 = New System.Windows.Forms.TextBox()
        Me.lblUnitFondoScalaK121 = New System.Windows.Forms.Label()
        Me.btnOutScaleK121 = New System.Windows.Forms.Button()
        Me.lblGiuntoK121 = New System.Windows.Forms.Label()
        Me.cmbCJCK121 = New System.Windows.Forms.ComboBox()
        Me.btnLinK121 = New System.Windows.Forms.Button()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.cmbOutInvK121 = New System.Windows.Forms.ComboBox()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.cmbOutOverK121 = New System.Windows.Forms.ComboBox()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.cmbOutFaultK121 = New System.Windows.Forms.ComboBox()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.cmbFilterK121 = New System.Windows.Forms.ComboBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.cmbTestJ3openK121 = New System.Windows.Forms.ComboBox()
        Me.lblTestSensoreK121 = New System.Windows.Forms.Label()
        Me.lblTestUscitaK121 = New System.Windows.Forms.Label()
        Me.lblTestFiltroK121 = New System.Windows.Forms.Label()
        Me.lblTestInizioScalaK121 = New System.Windows.Forms.Label()
        Me.lblTestFondoScalaK121 = New System.Windows.Forms.Label()
        Me.lblTestNfiliK121 = New System.Windows.Forms.Label()
        Me.Label262 = New System.Windows.Forms.Label()
        Me.txtValMisK121 = New System.Windows.Forms.TextBox()
        Me.lblValMisK121 = New System.Windows.Forms.Label()
        Me.cmbTestTempUnitK121 = New System.Windows.Forms.ComboBox()
        Me.lblCJCtestK121 = New System.Windows.Forms.Label()
        Me.txtCJCK121 = New System.Windows.Forms.TextBox()
        Me.lblCJCUnitK121 = New System.Windows.Forms.Label()
        Me.Label259 = New System.Windows.Forms.Label()
        Me.txtOutmAK121 = New System.Windows.Forms.TextBox()
        Me.Label260 = New System.Windows.Forms.Label()
        Me.txtOutPercK121 = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.lblTestAutManK121 = New System.Windows.Forms.Label()
        Me.btnAutManK121 = New System.Windows.Forms.Button()
        Me.Label263 = New System.Windows.Forms.Label()
        Me.pnlFlagInternoK121 = New System.Windows.Forms.Panel()
        Me.Label249 = New System.Windows.Forms.Label()
        Me.pnlFlag3K121 = New System.Windows.Forms.Panel()
        Me.Label250 = New System.Windows.Forms.Label()
        Me.pnlFlag8K121 = New System.Windows.Forms.Panel()
        Me.Label251 = New System.Windows.Forms.Label()
        Me.pnlFlag9K121 = New System.Windows.Forms.Panel()
        Me.Label252 = New System.Windows.Forms.Label()
        Me.pnlFlag10K121 = New System.Windows.Forms.Panel()
        Me.Label253 = New System.Windows.Forms.Label()
        Me.pnlFlag11K121 = New System.Windows.Forms.Panel()
        Me.Label254 = New System.Windows.Forms.Label()
        Me.pnlFlag12K121 = New System.Windows.Forms.Panel()
        Me.Label255 = New System.Windows.Forms.Label()
        Me.pnlFlag14K121 = New System.Windows.Forms.Panel()
        Me.Label256 = New System.Windows.Forms.Label()
        Me.pnlFlag15K121 = New System.Windows.Forms.Panel()
        Me.Label247 = New System.Windows.Forms.Label()
        Me.pBarTestK121 = New System.Windows.Forms.ProgressBar()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnIndietro = New System.Windows.Forms.Button()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.txtStato = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.LinguaToolStripMenuItem, Me.HelpT121ToolStripMenuItem, Me.VerificaAggiornamentoToolStripMenuItem, Me.InformazioniToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        resources.ApplyResources(Me.EsciToolStripMenuItem, "EsciToolStripMenuItem")
        '
        'LinguaToolStripMenuItem
        '
        Me.LinguaToolStripMenuItem.Name = "LinguaToolStripMenuItem"
        resources.ApplyResources(Me.LinguaToolStripMenuItem, "LinguaToolStripMenuItem")
        '
        'HelpT121ToolStripMenuItem
        '
        Me.HelpT121ToolStripMenuItem.Name = "HelpT121ToolStripMenuItem"
        resources.ApplyResources(Me.HelpT121ToolStripMenuItem, "HelpT121ToolStripMenuItem")
        '
        'VerificaAggiornamentoToolStripMenuItem
        '
        Me.VerificaAggiornamentoToolStripMenuItem.Name = "VerificaAggiornamentoToolStripMenuItem"
        resources.ApplyResources(Me.VerificaAggiornamentoToolStripMenuItem, "VerificaAggiornamentoToolStripMenuItem")
        '
        'InformazioniToolStripMenuItem
        '
        Me.InformazioniToolStripMenuItem.Name = "InformazioniToolStripMenuItem"
        resources.ApplyResources(Me.InformazioniToolStripMenuItem, "InformazioniToolStripMenuItem")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Controls.Add(Me.TabPage16)
        Me.TabControl1.Controls.Add(Me.TabPage17)
        Me.TabControl1.Controls.Add(Me.TabPage18)
        Me.TabControl1.Controls.Add(Me.TabPage19)
        Me.TabControl1.Controls.Add(Me.TabPage20)
        Me.TabControl1.Controls.Add(Me.TabPage21)
        Me.TabControl1.Controls.Add(Me.TabPage22)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.Label_version)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label124)
        Me.TabPage2.Controls.Add(Me.btnT121)
        Me.TabPage2.Controls.Add(Me.btnT120)
        Me.TabPage2.Controls.Add(Me.btnK120RTD)
        Me.TabPage2.Controls.Add(Me.btnK121)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.btnRicercaAut)
        Me.TabPage3.Controls.Add(Me.btnOffline)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label107)
        Me.TabPage4.Controls.Add(Me.pBarRicercaAut)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label109)
        Me.TabPage5.Controls.Add(Me.cmbModbusCom)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label125)
        Me.TabPage6.Controls.Add(Me.btnNuovaCfg)
        Me.TabPage6.Controls.Add(Me.btnModCfg)
        Me.TabPage6.Controls.Add(Me.btnTestCfg)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label100)
        Me.TabPage7.Controls.Add(Me.btnLoadFile)
        Me.TabPage7.Controls.Add(Me.btnLoadS311A)
        Me.TabPage7.Controls.Add(Me.pBar2)
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label101)
        Me.TabPage8.Controls.Add(Me.btnChangeCfg)
        Me.TabPage8.Controls.Add(Me.btnSendS311A)
        Me.TabPage8.Controls.Add(Me.btnReport2)
        Me.TabPage8.Controls.Add(Me.pBar3)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label42)
        Me.TabPage9.Controls.Add(Me.Btn_InviaCfg)
        Me.TabPage9.Controls.Add(Me.btnSaveCfgFile)
        Me.TabPage9.Controls.Add(Me.btnReport1)
        Me.TabPage9.Controls.Add(Me.Button11)
        Me.TabPage9.Controls.Add(Me.btnTornaMenuCfg)
        Me.TabPage9.Controls.Add(Me.pBar1)
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label1)
        Me.TabPage10.Controls.Add(Me.txtVersione)
        Me.TabPage10.Controls.Add(Me.Label2)
        Me.TabPage10.Controls.Add(Me.txtNumSerie)
        Me.TabPage10.Controls.Add(Me.Label3)
        Me.TabPage10.Controls.Add(Me.txtTAG)
        Me.TabPage10.Controls.Add(Me.btnEditTag)
        resources.ApplyResources(Me.TabPage10, "TabPage10")
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Label7)
        Me.TabPage11.Controls.Add(Me.Inpt_type)
        Me.TabPage11.Controls.Add(Me.Label8)
        Me.TabPage11.Controls.Add(Me.cmbTempUnit)
        Me.TabPage11.Controls.Add(Me.lblNfili)
        Me.TabPage11.Controls.Add(Me.cmbNfili)
        Me.TabPage11.Controls.Add(Me.lblNfiliWarningT121)
        Me.TabPage11.Controls.Add(Me.lblOffset)
        Me.TabPage11.Controls.Add(Me.txtOffset)
        Me.TabPage11.Controls.Add(Me.lblOffsetUnit)
        Me.TabPage11.Controls.Add(Me.btnCorrezione)
        Me.TabPage11.Controls.Add(Me.Label11)
        Me.TabPage11.Controls.Add(Me.txtInizioScala)
        Me.TabPage11.Controls.Add(Me.lblUnitInizioScala)
        Me.TabPage11.Controls.Add(Me.Label12)
        Me.TabPage11.Controls.Add(Me.txtFondoScala)
        Me.TabPage11.Controls.Add(Me.lblUnitFondoScala)
        Me.TabPage11.Controls.Add(Me.btnOutScale)
        Me.TabPage11.Controls.Add(Me.lblGiunto)
        Me.TabPage11.Controls.Add(Me.cmbCJC)
        Me.TabPage11.Controls.Add(Me.btnLinT121)
        resources.ApplyResources(Me.TabPage11, "TabPage11")
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label16)
        Me.TabPage12.Controls.Add(Me.cmbOutInv)
        Me.TabPage12.Controls.Add(Me.Label18)
        Me.TabPage12.Controls.Add(Me.cmbOutOver)
        Me.TabPage12.Controls.Add(Me.Label19)
        Me.TabPage12.Controls.Add(Me.cmbOutFault)
        Me.TabPage12.Controls.Add(Me.Label20)
        Me.TabPage12.Controls.Add(Me.cmbFilter)
        Me.TabPage12.Controls.Add(Me.Label27)
        Me.TabPage12.Controls.Add(Me.cmbTestJ3open)
        resources.ApplyResources(Me.TabPage12, "TabPage12")
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.lblTestSensore)
        Me.TabPage13.Controls.Add(Me.lblTestUscita)
        Me.TabPage13.Controls.Add(Me.lblTestFiltro)
        Me.TabPage13.Controls.Add(Me.lblTestInizioScala)
        Me.TabPage13.Controls.Add(Me.lblTestFondoScala)
        Me.TabPage13.Controls.Add(Me.lblTestNfili)
        Me.TabPage13.Controls.Add(Me.Label22)
        Me.TabPage13.Controls.Add(Me.txtValMis)
        Me.TabPage13.Controls.Add(Me.lblValMis)
        Me.TabPage13.Controls.Add(Me.cmbTestTempUnit)
        Me.TabPage13.Controls.Add(Me.lblCJCtest)
        Me.TabPage13.Controls.Add(Me.txtCJC)
        Me.TabPage13.Controls.Add(Me.lblCJCUnit)
        Me.TabPage13.Controls.Add(Me.Label23)
        Me.TabPage13.Controls.Add(Me.txtOutmA)
        Me.TabPage13.Controls.Add(Me.Label24)
        Me.TabPage13.Controls.Add(Me.txtOutPerc)
        Me.TabPage13.Controls.Add(Me.Panel14)
        Me.TabPage13.Controls.Add(Me.lblTestAutMan)
        Me.TabPage13.Controls.Add(Me.btnAutMan)
        Me.TabPage13.Controls.Add(Me.Label25)
        Me.TabPage13.Controls.Add(Me.pnlFlagInterno)
        Me.TabPage13.Controls.Add(Me.Label28)
        Me.TabPage13.Controls.Add(Me.pnlFlag3)
        Me.TabPage13.Controls.Add(Me.Label29)
        Me.TabPage13.Controls.Add(Me.pnlFlag8)
        Me.TabPage13.Controls.Add(Me.Label30)
        Me.TabPage13.Controls.Add(Me.pnlFlag9)
        Me.TabPage13.Controls.Add(Me.Label31)
        Me.TabPage13.Controls.Add(Me.pnlFlag10)
        Me.TabPage13.Controls.Add(Me.Label32)
        Me.TabPage13.Controls.Add(Me.pnlFlag11)
        Me.TabPage13.Controls.Add(Me.Label40)
        Me.TabPage13.Controls.Add(Me.pnlFlag12)
        Me.TabPage13.Controls.Add(Me.Label47)
        Me.TabPage13.Controls.Add(Me.pnlFlag14)
        Me.TabPage13.Controls.Add(Me.Label9)
        Me.TabPage13.Controls.Add(Me.pnlFlag15)
        Me.TabPage13.Controls.Add(Me.Label15)
        Me.TabPage13.Controls.Add(Me.pBarTest)
        resources.ApplyResources(Me.TabPage13, "TabPage13")
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.Label93)
        Me.TabPage14.Controls.Add(Me.cmbSensoreT120)
        Me.TabPage14.Controls.Add(Me.Label92)
        Me.TabPage14.Controls.Add(Me.cmbUnitaMisuraT120)
        Me.TabPage14.Controls.Add(Me.Label91)
        Me.TabPage14.Controls.Add(Me.cmbNfiliT120)
        Me.TabPage14.Controls.Add(Me.lblNfiliWarningT120)
        Me.TabPage14.Controls.Add(Me.lblOffsetT120)
        Me.TabPage14.Controls.Add(Me.txtOffsetT120)
        Me.TabPage14.Controls.Add(Me.Label90)
        Me.TabPage14.Controls.Add(Me.btnOffsetT120)
        Me.TabPage14.Controls.Add(Me.Label99)
        Me.TabPage14.Controls.Add(Me.txtInizioScalaT120)
        Me.TabPage14.Controls.Add(Me.lblInizioScalaT120)
        Me.TabPage14.Controls.Add(Me.Label98)
        Me.TabPage14.Controls.Add(Me.txtFineScalaT120)
        Me.TabPage14.Controls.Add(Me.lblFineScalaT120)
        Me.TabPage14.Controls.Add(Me.btnScalaT120)
        Me.TabPage14.Controls.Add(Me.Label95)
        Me.TabPage14.Controls.Add(Me.cmbFiltroHzT120)
        resources.ApplyResources(Me.TabPage14, "TabPage14")
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Label113)
        Me.TabPage15.Controls.Add(Me.cmbOutModeT120)
        Me.TabPage15.Controls.Add(Me.Label105)
        Me.TabPage15.Controls.Add(Me.cmbOutOverT120)
        Me.TabPage15.Controls.Add(Me.Label94)
        Me.TabPage15.Controls.Add(Me.cmbOutFaultT120)
        Me.TabPage15.Controls.Add(Me.Label89)
        Me.TabPage15.Controls.Add(Me.cmbOutFilterT120)
        resources.ApplyResources(Me.TabPage15, "TabPage15")
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.lblSensoreTT120)
        Me.TabPage16.Controls.Add(Me.lblUscitaTT120)
        Me.TabPage16.Controls.Add(Me.lblFiltroTT120)
        Me.TabPage16.Controls.Add(Me.lblInizioSCalaTT120)
        Me.TabPage16.Controls.Add(Me.lblFineScalaTT120)
        Me.TabPage16.Controls.Add(Me.lblNfiliTT120)
        Me.TabPage16.Controls.Add(Me.Label127)
        Me.TabPage16.Controls.Add(Me.txtMisuraTT120)
        Me.TabPage16.Controls.Add(Me.lblUnitaMisuraTT120)
        Me.TabPage16.Controls.Add(Me.cmbUnitaMisuraTT120)
        Me.TabPage16.Controls.Add(Me.Label126)
        Me.TabPage16.Controls.Add(Me.txtUscitamATT120)
        Me.TabPage16.Controls.Add(Me.Label122)
        Me.TabPage16.Controls.Add(Me.txtUscitaPercTT120)
        Me.TabPage16.Controls.Add(Me.pnlTT120)
        Me.TabPage16.Controls.Add(Me.lblAutManTT120)
        Me.TabPage16.Controls.Add(Me.btnAutManTT120)
        Me.TabPage16.Controls.Add(Me.Label130)
        Me.TabPage16.Controls.Add(Me.pnlFlagInternoT120)
        Me.TabPage16.Controls.Add(Me.Label131)
        Me.TabPage16.Controls.Add(Me.pnlFlag3T120)
        Me.TabPage16.Controls.Add(Me.Label132)
        Me.TabPage16.Controls.Add(Me.pnlFlag8T120)
        Me.TabPage16.Controls.Add(Me.Label133)
        Me.TabPage16.Controls.Add(Me.pnlFlag9T120)
        Me.TabPage16.Controls.Add(Me.Label135)
        Me.TabPage16.Controls.Add(Me.pnlFlag10T120)
        Me.TabPage16.Controls.Add(Me.Label136)
        Me.TabPage16.Controls.Add(Me.pnlFlag11T120)
        Me.TabPage16.Controls.Add(Me.Label137)
        Me.TabPage16.Controls.Add(Me.pnlFLag12T120)
        Me.TabPage16.Controls.Add(Me.Label138)
        Me.TabPage16.Controls.Add(Me.pBarT120)
        resources.ApplyResources(Me.TabPage16, "TabPage16")
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.Label140)
        Me.TabPage17.Controls.Add(Me.cmbSensoreK120)
        Me.TabPage17.Controls.Add(Me.Label139)
        Me.TabPage17.Controls.Add(Me.cmbUnitaMisuraK120)
        Me.TabPage17.Controls.Add(Me.Label134)
        Me.TabPage17.Controls.Add(Me.cmbNfiliK120)
        Me.TabPage17.Controls.Add(Me.lblOffsetK120)
        Me.TabPage17.Controls.Add(Me.txtOffsetK120)
        Me.TabPage17.Controls.Add(Me.Label128)
        Me.TabPage17.Controls.Add(Me.btnOffsetK120)
        Me.TabPage17.Controls.Add(Me.Label119)
        Me.TabPage17.Controls.Add(Me.txtInizioScalaK120)
        Me.TabPage17.Controls.Add(Me.lblInizioScalaK120)
        Me.TabPage17.Controls.Add(Me.Label118)
        Me.TabPage17.Controls.Add(Me.txtFineScalaK120)
        Me.TabPage17.Controls.Add(Me.lblFineScalaK120)
        Me.TabPage17.Controls.Add(Me.btnScalaK120)
        Me.TabPage17.Controls.Add(Me.Label115)
        Me.TabPage17.Controls.Add(Me.cmbFiltroHzK120)
        Me.TabPage17.Controls.Add(Me.Label120)
        Me.TabPage17.Controls.Add(Me.dip1)
        Me.TabPage17.Controls.Add(Me.Label141)
        Me.TabPage17.Controls.Add(Me.dip2)
        resources.ApplyResources(Me.TabPage17, "TabPage17")
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.Label143)
        Me.TabPage18.Controls.Add(Me.cmbUscitaModoK120)
        Me.TabPage18.Controls.Add(Me.Label142)
        Me.TabPage18.Controls.Add(Me.cmbUscitaOverK120)
        Me.TabPage18.Controls.Add(Me.Label117)
        Me.TabPage18.Controls.Add(Me.cmbUscitaFaultK120)
        Me.TabPage18.Controls.Add(Me.Label116)
        Me.TabPage18.Controls.Add(Me.cmbUscitaFiltroK120)
        resources.ApplyResources(Me.TabPage18, "TabPage18")
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.lblSensoreTK120)
        Me.TabPage19.Controls.Add(Me.lblUscitaTK120)
        Me.TabPage19.Controls.Add(Me.lblFiltroTK120)
        Me.TabPage19.Controls.Add(Me.lblInizioScalaTK120)
        Me.TabPage19.Controls.Add(Me.lblFineScalaTK120)
        Me.TabPage19.Controls.Add(Me.lblNfiliTK120)
        Me.TabPage19.Controls.Add(Me.Label161)
        Me.TabPage19.Controls.Add(Me.txtMisuraTK120)
        Me.TabPage19.Controls.Add(Me.lblUnitaMisuraTK120)
        Me.TabPage19.Controls.Add(Me.cmbUnitaMisuraTK120)
        Me.TabPage19.Controls.Add(Me.Label160)
        Me.TabPage19.Controls.Add(Me.txtUscitamATK120)
        Me.TabPage19.Controls.Add(Me.Label159)
        Me.TabPage19.Controls.Add(Me.txtUscitaPercTK120)
        Me.TabPage19.Controls.Add(Me.pnlAutManTK120)
        Me.TabPage19.Controls.Add(Me.lblAutManTK120)
        Me.TabPage19.Controls.Add(Me.btnAutManTK120)
        Me.TabPage19.Controls.Add(Me.Label163)
        Me.TabPage19.Controls.Add(Me.pnlFlagInternoTK120)
        Me.TabPage19.Controls.Add(Me.Label144)
        Me.TabPage19.Controls.Add(Me.pnlFlag3TK120)
        Me.TabPage19.Controls.Add(Me.Label145)
        Me.TabPage19.Controls.Add(Me.pnlFlag8TK120)
        Me.TabPage19.Controls.Add(Me.Label146)
        Me.TabPage19.Controls.Add(Me.pnlFlag9TK120)
        Me.TabPage19.Controls.Add(Me.Label147)
        Me.TabPage19.Controls.Add(Me.pnlFlag10TK120)
        Me.TabPage19.Controls.Add(Me.Label148)
        Me.TabPage19.Controls.Add(Me.pnlFlag11TK120)
        Me.TabPage19.Controls.Add(Me.Label149)
        Me.TabPage19.Controls.Add(Me.pnlFlag12TK120)
        Me.TabPage19.Controls.Add(Me.Label150)
        Me.TabPage19.Controls.Add(Me.pBarK120)
        resources.ApplyResources(Me.TabPage19, "TabPage19")
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.Label184)
        Me.TabPage20.Controls.Add(Me.Inpt_typeK121)
        Me.TabPage20.Controls.Add(Me.Label185)
        Me.TabPage20.Controls.Add(Me.cmbTempUnitK121)
        Me.TabPage20.Controls.Add(Me.lblNfiliK121)
        Me.TabPage20.Controls.Add(Me.cmbNfiliK121)
        Me.TabPage20.Controls.Add(Me.lblOffsetK121)
        Me.TabPage20.Controls.Add(Me.txtOffsetK121)
        Me.TabPage20.Controls.Add(Me.lblOffsetUnitK121)
        Me.TabPage20.Controls.Add(Me.btnCorrezioneK121)
        Me.TabPage20.Controls.Add(Me.Label181)
        Me.TabPage20.Controls.Add(Me.txtInizioScalaK121)
        Me.TabPage20.Controls.Add(Me.lblUnitInizioScalaK121)
        Me.TabPage20.Controls.Add(Me.Label182)
        Me.TabPage20.Controls.Add(Me.txtFondoScalaK121)
        Me.TabPage20.Controls.Add(Me.lblUnitFondoScalaK121)
        Me.TabPage20.Controls.Add(Me.btnOutScaleK121)
        Me.TabPage20.Controls.Add(Me.lblGiuntoK121)
        Me.TabPage20.Controls.Add(Me.cmbCJCK121)
        Me.TabPage20.Controls.Add(Me.btnLinK121)
        resources.ApplyResources(Me.TabPage20, "TabPage20")
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.Label190)
        Me.TabPage21.Controls.Add(Me.cmbOutInvK121)
        Me.TabPage21.Controls.Add(Me.Label189)
        Me.TabPage21.Controls.Add(Me.cmbOutOverK121)
        Me.TabPage21.Controls.Add(Me.Label188)
        Me.TabPage21.Controls.Add(Me.cmbOutFaultK121)
        Me.TabPage21.Controls.Add(Me.Label186)
        Me.TabPage21.Controls.Add(Me.cmbFilterK121)
        Me.TabPage21.Controls.Add(Me.Label174)
        Me.TabPage21.Controls.Add(Me.cmbTestJ3openK121)
        resources.ApplyResources(Me.TabPage21, "TabPage21")
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.lblTestSensoreK121)
        Me.TabPage22.Controls.Add(Me.lblTestUscitaK121)
        Me.TabPage22.Controls.Add(Me.lblTestFiltroK121)
        Me.TabPage22.Controls.Add(Me.lblTestInizioScalaK121)
        Me.TabPage22.Controls.Add(Me.lblTestFondoScalaK121)
        Me.TabPage22.Controls.Add(Me.lblTestNfiliK121)
        Me.TabPage22.Controls.Add(Me.Label262)
        Me.TabPage22.Controls.Add(Me.txtValMisK121)
        Me.TabPage22.Controls.Add(Me.lblValMisK121)
        Me.TabPage22.Controls.Add(Me.cmbTestTempUnitK121)
        Me.TabPage22.Controls.Add(Me.lblCJCtestK121)
        Me.TabPage22.Controls.Add(Me.txtCJCK121)
        Me.TabPage22.Controls.Add(Me.lblCJCUnitK121)
        Me.TabPage22.Controls.Add(Me.Label259)
        Me.TabPage22.Controls.Add(Me.txtOutmAK121)
        Me.TabPage22.Controls.Add(Me.Label260)
        Me.TabPage22.Controls.Add(Me.txtOutPercK121)
        Me.TabPage22.Controls.Add(Me.Panel24)
        Me.TabPage22.Controls.Add(Me.lblTestAutManK121)
        Me.TabPage22.Controls.Add(Me.btnAutManK121)
        Me.TabPage22.Controls.Add(Me.Label263)
        Me.TabPage22.Controls.Add(Me.pnlFlagInternoK121)
        Me.TabPage22.Controls.Add(Me.Label249)
        Me.TabPage22.Controls.Add(Me.pnlFlag3K121)
        Me.TabPage22.Controls.Add(Me.Label250)
        Me.TabPage22.Controls.Add(Me.pnlFlag8K121)
        Me.TabPage22.Controls.Add(Me.Label251)
        Me.TabPage22.Controls.Add(Me.pnlFlag9K121)
        Me.TabPage22.Controls.Add(Me.Label252)
        Me.TabPage22.Controls.Add(Me.pnlFlag10K121)
        Me.TabPage22.Controls.Add(Me.Label253)
        Me.TabPage22.Controls.Add(Me.pnlFlag11K121)
        Me.TabPage22.Controls.Add(Me.Label254)
        Me.TabPage22.Controls.Add(Me.pnlFlag12K121)
        Me.TabPage22.Controls.Add(Me.Label255)
        Me.TabPage22.Controls.Add(Me.pnlFlag14K121)
        Me.TabPage22.Controls.Add(Me.Label256)
        Me.TabPage22.Controls.Add(Me.pnlFlag15K121)
        Me.TabPage22.Controls.Add(Me.Label247)
        Me.TabPage22.Controls.Add(Me.pBarTestK121)
        resources.ApplyResources(Me.TabPage22, "TabPage22")
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label_version
        '
        Me.Label_version.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label_version, "Label_version")
        Me.Label_version.Name = "Label_version"
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label124, "Label124")
        Me.Label124.Name = "Label124"
        '
        'btnT121
        '
        Me.btnT121.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnT121.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnT121, "btnT121")
        Me.btnT121.Name = "btnT121"
        Me.btnT121.UseVisualStyleBackColor = True
        '
        'btnT120
        '
        Me.btnT120.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnT120.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnT120, "btnT120")
        Me.btnT120.Name = "btnT120"
        Me.btnT120.UseVisualStyleBackColor = True
        '
        'btnK120RTD
        '
        Me.btnK120RTD.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnK120RTD.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnK120RTD, "btnK120RTD")
        Me.btnK120RTD.Name = "btnK120RTD"
        Me.btnK120RTD.UseVisualStyleBackColor = True
        '
        'btnK121
        '
        Me.btnK121.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnK121.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnK121, "btnK121")
        Me.btnK121.Name = "btnK121"
        Me.btnK121.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'btnRicercaAut
        '
        Me.btnRicercaAut.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnRicercaAut.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnRicercaAut, "btnRicercaAut")
        Me.btnRicercaAut.Name = "btnRicercaAut"
        Me.btnRicercaAut.UseVisualStyleBackColor = True
        '
        'btnOffline
        '
        Me.btnOffline.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnOffline.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOffline, "btnOffline")
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.UseVisualStyleBackColor = True
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.Name = "Label107"
        '
        'pBarRicercaAut
        '
        resources.ApplyResources(Me.pBarRicercaAut, "pBarRicercaAut")
        Me.pBarRicercaAut.Name = "pBarRicercaAut"
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label109, "Label109")
        Me.Label109.Name = "Label109"
        '
        'cmbModbusCom
        '
        Me.cmbModbusCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusCom.FormattingEnabled = True
        resources.ApplyResources(Me.cmbModbusCom, "cmbModbusCom")
        Me.cmbModbusCom.Name = "cmbModbusCom"
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label125, "Label125")
        Me.Label125.Name = "Label125"
        '
        'btnNuovaCfg
        '
        Me.btnNuovaCfg.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnNuovaCfg.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnNuovaCfg, "btnNuovaCfg")
        Me.btnNuovaCfg.Name = "btnNuovaCfg"
        Me.btnNuovaCfg.UseVisualStyleBackColor = True
        '
        'btnModCfg
        '
        Me.btnModCfg.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnModCfg.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnModCfg, "btnModCfg")
        Me.btnModCfg.Name = "btnModCfg"
        Me.btnModCfg.UseVisualStyleBackColor = True
        '
        'btnTestCfg
        '
        Me.btnTestCfg.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnTestCfg.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnTestCfg, "btnTestCfg")
        Me.btnTestCfg.Name = "btnTestCfg"
        Me.btnTestCfg.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.Name = "Label100"
        '
        'btnLoadFile
        '
        Me.btnLoadFile.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnLoadFile.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnLoadFile, "btnLoadFile")
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.UseVisualStyleBackColor = True
        '
        'btnLoadS311A
        '
        Me.btnLoadS311A.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnLoadS311A.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnLoadS311A, "btnLoadS311A")
        Me.btnLoadS311A.Name = "btnLoadS311A"
        Me.btnLoadS311A.UseVisualStyleBackColor = True
        '
        'pBar2
        '
        resources.ApplyResources(Me.pBar2, "pBar2")
        Me.pBar2.Name = "pBar2"
        Me.pBar2.Visible = False
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.Name = "Label101"
        '
        'btnChangeCfg
        '
        Me.btnChangeCfg.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnChangeCfg.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnChangeCfg, "btnChangeCfg")
        Me.btnChangeCfg.Name = "btnChangeCfg"
        Me.btnChangeCfg.UseVisualStyleBackColor = True
        '
        'btnSendS311A
        '
        Me.btnSendS311A.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnSendS311A.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSendS311A, "btnSendS311A")
        Me.btnSendS311A.Name = "btnSendS311A"
        Me.btnSendS311A.UseVisualStyleBackColor = True
        '
        'btnReport2
        '
        Me.btnReport2.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnReport2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnReport2, "btnReport2")
        Me.btnReport2.Name = "btnReport2"
        Me.btnReport2.UseVisualStyleBackColor = True
        '
        'pBar3
        '
        resources.ApplyResources(Me.pBar3, "pBar3")
        Me.pBar3.Name = "pBar3"
        Me.pBar3.Visible = False
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Btn_InviaCfg
        '
        Me.Btn_InviaCfg.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.Btn_InviaCfg.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Btn_InviaCfg, "Btn_InviaCfg")
        Me.Btn_InviaCfg.Name = "Btn_InviaCfg"
        Me.Btn_InviaCfg.UseVisualStyleBackColor = True
        '
        'btnSaveCfgFile
        '
        Me.btnSaveCfgFile.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnSaveCfgFile.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSaveCfgFile, "btnSaveCfgFile")
        Me.btnSaveCfgFile.Name = "btnSaveCfgFile"
        Me.btnSaveCfgFile.UseVisualStyleBackColor = True
        '
        'btnReport1
        '
        Me.btnReport1.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnReport1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnReport1, "btnReport1")
        Me.btnReport1.Name = "btnReport1"
        Me.btnReport1.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.Name = "Button11"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'btnTornaMenuCfg
        '
        Me.btnTornaMenuCfg.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnTornaMenuCfg.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnTornaMenuCfg, "btnTornaMenuCfg")
        Me.btnTornaMenuCfg.Name = "btnTornaMenuCfg"
        Me.btnTornaMenuCfg.UseVisualStyleBackColor = True
        '
        'pBar1
        '
        resources.ApplyResources(Me.pBar1, "pBar1")
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtVersione
        '
        resources.ApplyResources(Me.txtVersione, "txtVersione")
        Me.txtVersione.Name = "txtVersione"
        Me.txtVersione.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtNumSerie
        '
        resources.ApplyResources(Me.txtNumSerie, "txtNumSerie")
        Me.txtNumSerie.Name = "txtNumSerie"
        Me.txtNumSerie.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtTAG
        '
        resources.ApplyResources(Me.txtTAG, "txtTAG")
        Me.txtTAG.Name = "txtTAG"
        Me.txtTAG.ReadOnly = True
        '
        'btnEditTag
        '
        Me.btnEditTag.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnEditTag.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnEditTag, "btnEditTag")
        Me.btnEditTag.Name = "btnEditTag"
        Me.btnEditTag.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Inpt_type
        '
        Me.Inpt_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Inpt_type.FormattingEnabled = True
        resources.ApplyResources(Me.Inpt_type, "Inpt_type")
        Me.Inpt_type.Name = "Inpt_type"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmbTempUnit
        '
        Me.cmbTempUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTempUnit.FormattingEnabled = True
        resources.ApplyResources(Me.cmbTempUnit, "cmbTempUnit")
        Me.cmbTempUnit.Name = "cmbTempUnit"
        '
        'lblNfili
        '
        Me.lblNfili.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNfili, "lblNfili")
        Me.lblNfili.Name = "lblNfili"
        '
        'cmbNfili
        '
        Me.cmbNfili.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNfili.FormattingEnabled = True
        Me.cmbNfili.Items.AddRange(New Object() {resources.GetString("cmbNfili.Items"), resources.GetString("cmbNfili.Items1"), resources.GetString("cmbNfili.Items2")})
        resources.ApplyResources(Me.cmbNfili, "cmbNfili")
        Me.cmbNfili.Name = "cmbNfili"
        '
        'lblNfiliWarningT121
        '
        Me.lblNfiliWarningT121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNfiliWarningT121, "lblNfiliWarningT121")
        Me.lblNfiliWarningT121.Name = "lblNfiliWarningT121"
        '
        'lblOffset
        '
        Me.lblOffset.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblOffset, "lblOffset")
        Me.lblOffset.Name = "lblOffset"
        '
        'txtOffset
        '
        resources.ApplyResources(Me.txtOffset, "txtOffset")
        Me.txtOffset.Name = "txtOffset"
        '
        'lblOffsetUnit
        '
        Me.lblOffsetUnit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblOffsetUnit, "lblOffsetUnit")
        Me.lblOffsetUnit.Name = "lblOffsetUnit"
        '
        'btnCorrezione
        '
        Me.btnCorrezione.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnCorrezione.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnCorrezione, "btnCorrezione")
        Me.btnCorrezione.Name = "btnCorrezione"
        Me.btnCorrezione.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtInizioScala
        '
        resources.ApplyResources(Me.txtInizioScala, "txtInizioScala")
        Me.txtInizioScala.Name = "txtInizioScala"
        '
        'lblUnitInizioScala
        '
        Me.lblUnitInizioScala.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblUnitInizioScala, "lblUnitInizioScala")
        Me.lblUnitInizioScala.Name = "lblUnitInizioScala"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtFondoScala
        '
        resources.ApplyResources(Me.txtFondoScala, "txtFondoScala")
        Me.txtFondoScala.Name = "txtFondoScala"
        '
        'lblUnitFondoScala
        '
        Me.lblUnitFondoScala.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblUnitFondoScala, "lblUnitFondoScala")
        Me.lblUnitFondoScala.Name = "lblUnitFondoScala"
        '
        'btnOutScale
        '
        Me.btnOutScale.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnOutScale.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOutScale, "btnOutScale")
        Me.btnOutScale.Name = "btnOutScale"
        Me.btnOutScale.UseVisualStyleBackColor = True
        '
        'lblGiunto
        '
        Me.lblGiunto.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblGiunto, "lblGiunto")
        Me.lblGiunto.Name = "lblGiunto"
        '
        'cmbCJC
        '
        Me.cmbCJC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCJC.FormattingEnabled = True
        Me.cmbCJC.Items.AddRange(New Object() {resources.GetString("cmbCJC.Items"), resources.GetString("cmbCJC.Items1")})
        resources.ApplyResources(Me.cmbCJC, "cmbCJC")
        Me.cmbCJC.Name = "cmbCJC"
        '
        'btnLinT121
        '
        Me.btnLinT121.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnLinT121.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnLinT121, "btnLinT121")
        Me.btnLinT121.Name = "btnLinT121"
        Me.btnLinT121.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'cmbOutInv
        '
        Me.cmbOutInv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutInv.FormattingEnabled = True
        Me.cmbOutInv.Items.AddRange(New Object() {resources.GetString("cmbOutInv.Items"), resources.GetString("cmbOutInv.Items1")})
        resources.ApplyResources(Me.cmbOutInv, "cmbOutInv")
        Me.cmbOutInv.Name = "cmbOutInv"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'cmbOutOver
        '
        Me.cmbOutOver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutOver.FormattingEnabled = True
        Me.cmbOutOver.Items.AddRange(New Object() {resources.GetString("cmbOutOver.Items"), resources.GetString("cmbOutOver.Items1")})
        resources.ApplyResources(Me.cmbOutOver, "cmbOutOver")
        Me.cmbOutOver.Name = "cmbOutOver"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'cmbOutFault
        '
        Me.cmbOutFault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutFault.FormattingEnabled = True
        Me.cmbOutFault.Items.AddRange(New Object() {resources.GetString("cmbOutFault.Items"), resources.GetString("cmbOutFault.Items1")})
        resources.ApplyResources(Me.cmbOutFault, "cmbOutFault")
        Me.cmbOutFault.Name = "cmbOutFault"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'cmbFilter
        '
        Me.cmbFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter.FormattingEnabled = True
        Me.cmbFilter.Items.AddRange(New Object() {resources.GetString("cmbFilter.Items"), resources.GetString("cmbFilter.Items1"), resources.GetString("cmbFilter.Items2"), resources.GetString("cmbFilter.Items3")})
        resources.ApplyResources(Me.cmbFilter, "cmbFilter")
        Me.cmbFilter.Name = "cmbFilter"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'cmbTestJ3open
        '
        Me.cmbTestJ3open.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestJ3open.FormattingEnabled = True
        Me.cmbTestJ3open.Items.AddRange(New Object() {resources.GetString("cmbTestJ3open.Items"), resources.GetString("cmbTestJ3open.Items1")})
        resources.ApplyResources(Me.cmbTestJ3open, "cmbTestJ3open")
        Me.cmbTestJ3open.Name = "cmbTestJ3open"
        '
        'lblTestSensore
        '
        Me.lblTestSensore.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestSensore, "lblTestSensore")
        Me.lblTestSensore.Name = "lblTestSensore"
        '
        'lblTestUscita
        '
        Me.lblTestUscita.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestUscita, "lblTestUscita")
        Me.lblTestUscita.Name = "lblTestUscita"
        '
        'lblTestFiltro
        '
        Me.lblTestFiltro.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestFiltro, "lblTestFiltro")
        Me.lblTestFiltro.Name = "lblTestFiltro"
        '
        'lblTestInizioScala
        '
        Me.lblTestInizioScala.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestInizioScala, "lblTestInizioScala")
        Me.lblTestInizioScala.Name = "lblTestInizioScala"
        '
        'lblTestFondoScala
        '
        Me.lblTestFondoScala.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestFondoScala, "lblTestFondoScala")
        Me.lblTestFondoScala.Name = "lblTestFondoScala"
        '
        'lblTestNfili
        '
        Me.lblTestNfili.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestNfili, "lblTestNfili")
        Me.lblTestNfili.Name = "lblTestNfili"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtValMis
        '
        resources.ApplyResources(Me.txtValMis, "txtValMis")
        Me.txtValMis.Name = "txtValMis"
        Me.txtValMis.ReadOnly = True
        '
        'lblValMis
        '
        Me.lblValMis.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblValMis, "lblValMis")
        Me.lblValMis.Name = "lblValMis"
        '
        'cmbTestTempUnit
        '
        Me.cmbTestTempUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestTempUnit.FormattingEnabled = True
        resources.ApplyResources(Me.cmbTestTempUnit, "cmbTestTempUnit")
        Me.cmbTestTempUnit.Name = "cmbTestTempUnit"
        '
        'lblCJCtest
        '
        Me.lblCJCtest.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCJCtest, "lblCJCtest")
        Me.lblCJCtest.Name = "lblCJCtest"
        '
        'txtCJC
        '
        resources.ApplyResources(Me.txtCJC, "txtCJC")
        Me.txtCJC.Name = "txtCJC"
        Me.txtCJC.ReadOnly = True
        '
        'lblCJCUnit
        '
        Me.lblCJCUnit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCJCUnit, "lblCJCUnit")
        Me.lblCJCUnit.Name = "lblCJCUnit"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'txtOutmA
        '
        resources.ApplyResources(Me.txtOutmA, "txtOutmA")
        Me.txtOutmA.Name = "txtOutmA"
        Me.txtOutmA.ReadOnly = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtOutPerc
        '
        resources.ApplyResources(Me.txtOutPerc, "txtOutPerc")
        Me.txtOutPerc.Name = "txtOutPerc"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.DarkGray
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        '
        'lblTestAutMan
        '
        Me.lblTestAutMan.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestAutMan, "lblTestAutMan")
        Me.lblTestAutMan.Name = "lblTestAutMan"
        '
        'btnAutMan
        '
        Me.btnAutMan.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnAutMan.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnAutMan, "btnAutMan")
        Me.btnAutMan.Name = "btnAutMan"
        Me.btnAutMan.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'pnlFlagInterno
        '
        Me.pnlFlagInterno.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlagInterno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlagInterno, "pnlFlagInterno")
        Me.pnlFlagInterno.Name = "pnlFlagInterno"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'pnlFlag3
        '
        Me.pnlFlag3.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag3, "pnlFlag3")
        Me.pnlFlag3.Name = "pnlFlag3"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'pnlFlag8
        '
        Me.pnlFlag8.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag8, "pnlFlag8")
        Me.pnlFlag8.Name = "pnlFlag8"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'pnlFlag9
        '
        Me.pnlFlag9.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag9, "pnlFlag9")
        Me.pnlFlag9.Name = "pnlFlag9"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'pnlFlag10
        '
        Me.pnlFlag10.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag10, "pnlFlag10")
        Me.pnlFlag10.Name = "pnlFlag10"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'pnlFlag11
        '
        Me.pnlFlag11.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag11, "pnlFlag11")
        Me.pnlFlag11.Name = "pnlFlag11"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'pnlFlag12
        '
        Me.pnlFlag12.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag12, "pnlFlag12")
        Me.pnlFlag12.Name = "pnlFlag12"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'pnlFlag14
        '
        Me.pnlFlag14.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag14, "pnlFlag14")
        Me.pnlFlag14.Name = "pnlFlag14"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'pnlFlag15
        '
        Me.pnlFlag15.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag15, "pnlFlag15")
        Me.pnlFlag15.Name = "pnlFlag15"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'pBarTest
        '
        resources.ApplyResources(Me.pBarTest, "pBarTest")
        Me.pBarTest.Name = "pBarTest"
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.Name = "Label93"
        '
        'cmbSensoreT120
        '
        Me.cmbSensoreT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSensoreT120.FormattingEnabled = True
        Me.cmbSensoreT120.Items.AddRange(New Object() {resources.GetString("cmbSensoreT120.Items"), resources.GetString("cmbSensoreT120.Items1")})
        resources.ApplyResources(Me.cmbSensoreT120, "cmbSensoreT120")
        Me.cmbSensoreT120.Name = "cmbSensoreT120"
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.Name = "Label92"
        '
        'cmbUnitaMisuraT120
        '
        Me.cmbUnitaMisuraT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnitaMisuraT120.FormattingEnabled = True
        Me.cmbUnitaMisuraT120.Items.AddRange(New Object() {resources.GetString("cmbUnitaMisuraT120.Items"), resources.GetString("cmbUnitaMisuraT120.Items1")})
        resources.ApplyResources(Me.cmbUnitaMisuraT120, "cmbUnitaMisuraT120")
        Me.cmbUnitaMisuraT120.Name = "cmbUnitaMisuraT120"
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        '
        'cmbNfiliT120
        '
        Me.cmbNfiliT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNfiliT120.FormattingEnabled = True
        Me.cmbNfiliT120.Items.AddRange(New Object() {resources.GetString("cmbNfiliT120.Items"), resources.GetString("cmbNfiliT120.Items1"), resources.GetString("cmbNfiliT120.Items2")})
        resources.ApplyResources(Me.cmbNfiliT120, "cmbNfiliT120")
        Me.cmbNfiliT120.Name = "cmbNfiliT120"
        '
        'lblNfiliWarningT120
        '
        Me.lblNfiliWarningT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNfiliWarningT120, "lblNfiliWarningT120")
        Me.lblNfiliWarningT120.Name = "lblNfiliWarningT120"
        '
        'lblOffsetT120
        '
        Me.lblOffsetT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblOffsetT120, "lblOffsetT120")
        Me.lblOffsetT120.Name = "lblOffsetT120"
        '
        'txtOffsetT120
        '
        resources.ApplyResources(Me.txtOffsetT120, "txtOffsetT120")
        Me.txtOffsetT120.Name = "txtOffsetT120"
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        '
        'btnOffsetT120
        '
        Me.btnOffsetT120.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnOffsetT120.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOffsetT120, "btnOffsetT120")
        Me.btnOffsetT120.Name = "btnOffsetT120"
        Me.btnOffsetT120.UseVisualStyleBackColor = True
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.Name = "Label99"
        '
        'txtInizioScalaT120
        '
        resources.ApplyResources(Me.txtInizioScalaT120, "txtInizioScalaT120")
        Me.txtInizioScalaT120.Name = "txtInizioScalaT120"
        '
        'lblInizioScalaT120
        '
        Me.lblInizioScalaT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblInizioScalaT120, "lblInizioScalaT120")
        Me.lblInizioScalaT120.Name = "lblInizioScalaT120"
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.Name = "Label98"
        '
        'txtFineScalaT120
        '
        resources.ApplyResources(Me.txtFineScalaT120, "txtFineScalaT120")
        Me.txtFineScalaT120.Name = "txtFineScalaT120"
        '
        'lblFineScalaT120
        '
        Me.lblFineScalaT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblFineScalaT120, "lblFineScalaT120")
        Me.lblFineScalaT120.Name = "lblFineScalaT120"
        '
        'btnScalaT120
        '
        Me.btnScalaT120.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnScalaT120.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnScalaT120, "btnScalaT120")
        Me.btnScalaT120.Name = "btnScalaT120"
        Me.btnScalaT120.UseVisualStyleBackColor = True
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.Name = "Label95"
        '
        'cmbFiltroHzT120
        '
        Me.cmbFiltroHzT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltroHzT120.FormattingEnabled = True
        Me.cmbFiltroHzT120.Items.AddRange(New Object() {resources.GetString("cmbFiltroHzT120.Items"), resources.GetString("cmbFiltroHzT120.Items1")})
        resources.ApplyResources(Me.cmbFiltroHzT120, "cmbFiltroHzT120")
        Me.cmbFiltroHzT120.Name = "cmbFiltroHzT120"
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label113, "Label113")
        Me.Label113.Name = "Label113"
        '
        'cmbOutModeT120
        '
        Me.cmbOutModeT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutModeT120.FormattingEnabled = True
        Me.cmbOutModeT120.Items.AddRange(New Object() {resources.GetString("cmbOutModeT120.Items"), resources.GetString("cmbOutModeT120.Items1")})
        resources.ApplyResources(Me.cmbOutModeT120, "cmbOutModeT120")
        Me.cmbOutModeT120.Name = "cmbOutModeT120"
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.Name = "Label105"
        '
        'cmbOutOverT120
        '
        Me.cmbOutOverT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutOverT120.FormattingEnabled = True
        Me.cmbOutOverT120.Items.AddRange(New Object() {resources.GetString("cmbOutOverT120.Items"), resources.GetString("cmbOutOverT120.Items1")})
        resources.ApplyResources(Me.cmbOutOverT120, "cmbOutOverT120")
        Me.cmbOutOverT120.Name = "cmbOutOverT120"
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.Name = "Label94"
        '
        'cmbOutFaultT120
        '
        Me.cmbOutFaultT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutFaultT120.FormattingEnabled = True
        Me.cmbOutFaultT120.Items.AddRange(New Object() {resources.GetString("cmbOutFaultT120.Items"), resources.GetString("cmbOutFaultT120.Items1")})
        resources.ApplyResources(Me.cmbOutFaultT120, "cmbOutFaultT120")
        Me.cmbOutFaultT120.Name = "cmbOutFaultT120"
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'cmbOutFilterT120
        '
        Me.cmbOutFilterT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutFilterT120.FormattingEnabled = True
        Me.cmbOutFilterT120.Items.AddRange(New Object() {resources.GetString("cmbOutFilterT120.Items"), resources.GetString("cmbOutFilterT120.Items1"), resources.GetString("cmbOutFilterT120.Items2"), resources.GetString("cmbOutFilterT120.Items3")})
        resources.ApplyResources(Me.cmbOutFilterT120, "cmbOutFilterT120")
        Me.cmbOutFilterT120.Name = "cmbOutFilterT120"
        '
        'lblSensoreTT120
        '
        Me.lblSensoreTT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSensoreTT120, "lblSensoreTT120")
        Me.lblSensoreTT120.Name = "lblSensoreTT120"
        '
        'lblUscitaTT120
        '
        Me.lblUscitaTT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblUscitaTT120, "lblUscitaTT120")
        Me.lblUscitaTT120.Name = "lblUscitaTT120"
        '
        'lblFiltroTT120
        '
        Me.lblFiltroTT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblFiltroTT120, "lblFiltroTT120")
        Me.lblFiltroTT120.Name = "lblFiltroTT120"
        '
        'lblInizioSCalaTT120
        '
        Me.lblInizioSCalaTT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblInizioSCalaTT120, "lblInizioSCalaTT120")
        Me.lblInizioSCalaTT120.Name = "lblInizioSCalaTT120"
        '
        'lblFineScalaTT120
        '
        Me.lblFineScalaTT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblFineScalaTT120, "lblFineScalaTT120")
        Me.lblFineScalaTT120.Name = "lblFineScalaTT120"
        '
        'lblNfiliTT120
        '
        Me.lblNfiliTT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNfiliTT120, "lblNfiliTT120")
        Me.lblNfiliTT120.Name = "lblNfiliTT120"
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label127, "Label127")
        Me.Label127.Name = "Label127"
        '
        'txtMisuraTT120
        '
        resources.ApplyResources(Me.txtMisuraTT120, "txtMisuraTT120")
        Me.txtMisuraTT120.Name = "txtMisuraTT120"
        Me.txtMisuraTT120.ReadOnly = True
        '
        'lblUnitaMisuraTT120
        '
        Me.lblUnitaMisuraTT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblUnitaMisuraTT120, "lblUnitaMisuraTT120")
        Me.lblUnitaMisuraTT120.Name = "lblUnitaMisuraTT120"
        '
        'cmbUnitaMisuraTT120
        '
        Me.cmbUnitaMisuraTT120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnitaMisuraTT120.FormattingEnabled = True
        Me.cmbUnitaMisuraTT120.Items.AddRange(New Object() {resources.GetString("cmbUnitaMisuraTT120.Items"), resources.GetString("cmbUnitaMisuraTT120.Items1")})
        resources.ApplyResources(Me.cmbUnitaMisuraTT120, "cmbUnitaMisuraTT120")
        Me.cmbUnitaMisuraTT120.Name = "cmbUnitaMisuraTT120"
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label126, "Label126")
        Me.Label126.Name = "Label126"
        '
        'txtUscitamATT120
        '
        resources.ApplyResources(Me.txtUscitamATT120, "txtUscitamATT120")
        Me.txtUscitamATT120.Name = "txtUscitamATT120"
        Me.txtUscitamATT120.ReadOnly = True
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label122, "Label122")
        Me.Label122.Name = "Label122"
        '
        'txtUscitaPercTT120
        '
        resources.ApplyResources(Me.txtUscitaPercTT120, "txtUscitaPercTT120")
        Me.txtUscitaPercTT120.Name = "txtUscitaPercTT120"
        '
        'pnlTT120
        '
        Me.pnlTT120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlTT120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlTT120, "pnlTT120")
        Me.pnlTT120.Name = "pnlTT120"
        '
        'lblAutManTT120
        '
        Me.lblAutManTT120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblAutManTT120, "lblAutManTT120")
        Me.lblAutManTT120.Name = "lblAutManTT120"
        '
        'btnAutManTT120
        '
        Me.btnAutManTT120.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnAutManTT120.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnAutManTT120, "btnAutManTT120")
        Me.btnAutManTT120.Name = "btnAutManTT120"
        Me.btnAutManTT120.UseVisualStyleBackColor = True
        '
        'Label130
        '
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label130, "Label130")
        Me.Label130.Name = "Label130"
        '
        'pnlFlagInternoT120
        '
        Me.pnlFlagInternoT120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlagInternoT120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlagInternoT120, "pnlFlagInternoT120")
        Me.pnlFlagInternoT120.Name = "pnlFlagInternoT120"
        '
        'Label131
        '
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label131, "Label131")
        Me.Label131.Name = "Label131"
        '
        'pnlFlag3T120
        '
        Me.pnlFlag3T120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag3T120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag3T120, "pnlFlag3T120")
        Me.pnlFlag3T120.Name = "pnlFlag3T120"
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label132, "Label132")
        Me.Label132.Name = "Label132"
        '
        'pnlFlag8T120
        '
        Me.pnlFlag8T120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag8T120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag8T120, "pnlFlag8T120")
        Me.pnlFlag8T120.Name = "pnlFlag8T120"
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label133, "Label133")
        Me.Label133.Name = "Label133"
        '
        'pnlFlag9T120
        '
        Me.pnlFlag9T120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag9T120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag9T120, "pnlFlag9T120")
        Me.pnlFlag9T120.Name = "pnlFlag9T120"
        '
        'Label135
        '
        Me.Label135.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label135, "Label135")
        Me.Label135.Name = "Label135"
        '
        'pnlFlag10T120
        '
        Me.pnlFlag10T120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag10T120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag10T120, "pnlFlag10T120")
        Me.pnlFlag10T120.Name = "pnlFlag10T120"
        '
        'Label136
        '
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label136, "Label136")
        Me.Label136.Name = "Label136"
        '
        'pnlFlag11T120
        '
        Me.pnlFlag11T120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag11T120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag11T120, "pnlFlag11T120")
        Me.pnlFlag11T120.Name = "pnlFlag11T120"
        '
        'Label137
        '
        Me.Label137.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label137, "Label137")
        Me.Label137.Name = "Label137"
        '
        'pnlFLag12T120
        '
        Me.pnlFLag12T120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFLag12T120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFLag12T120, "pnlFLag12T120")
        Me.pnlFLag12T120.Name = "pnlFLag12T120"
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label138, "Label138")
        Me.Label138.Name = "Label138"
        '
        'pBarT120
        '
        resources.ApplyResources(Me.pBarT120, "pBarT120")
        Me.pBarT120.Name = "pBarT120"
        '
        'Label140
        '
        Me.Label140.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label140, "Label140")
        Me.Label140.Name = "Label140"
        '
        'cmbSensoreK120
        '
        Me.cmbSensoreK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSensoreK120.FormattingEnabled = True
        Me.cmbSensoreK120.Items.AddRange(New Object() {resources.GetString("cmbSensoreK120.Items"), resources.GetString("cmbSensoreK120.Items1")})
        resources.ApplyResources(Me.cmbSensoreK120, "cmbSensoreK120")
        Me.cmbSensoreK120.Name = "cmbSensoreK120"
        '
        'Label139
        '
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label139, "Label139")
        Me.Label139.Name = "Label139"
        '
        'cmbUnitaMisuraK120
        '
        Me.cmbUnitaMisuraK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnitaMisuraK120.FormattingEnabled = True
        Me.cmbUnitaMisuraK120.Items.AddRange(New Object() {resources.GetString("cmbUnitaMisuraK120.Items"), resources.GetString("cmbUnitaMisuraK120.Items1")})
        resources.ApplyResources(Me.cmbUnitaMisuraK120, "cmbUnitaMisuraK120")
        Me.cmbUnitaMisuraK120.Name = "cmbUnitaMisuraK120"
        '
        'Label134
        '
        Me.Label134.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label134, "Label134")
        Me.Label134.Name = "Label134"
        '
        'cmbNfiliK120
        '
        Me.cmbNfiliK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNfiliK120.FormattingEnabled = True
        Me.cmbNfiliK120.Items.AddRange(New Object() {resources.GetString("cmbNfiliK120.Items"), resources.GetString("cmbNfiliK120.Items1"), resources.GetString("cmbNfiliK120.Items2")})
        resources.ApplyResources(Me.cmbNfiliK120, "cmbNfiliK120")
        Me.cmbNfiliK120.Name = "cmbNfiliK120"
        '
        'lblOffsetK120
        '
        Me.lblOffsetK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblOffsetK120, "lblOffsetK120")
        Me.lblOffsetK120.Name = "lblOffsetK120"
        '
        'txtOffsetK120
        '
        resources.ApplyResources(Me.txtOffsetK120, "txtOffsetK120")
        Me.txtOffsetK120.Name = "txtOffsetK120"
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label128, "Label128")
        Me.Label128.Name = "Label128"
        '
        'btnOffsetK120
        '
        Me.btnOffsetK120.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnOffsetK120.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOffsetK120, "btnOffsetK120")
        Me.btnOffsetK120.Name = "btnOffsetK120"
        Me.btnOffsetK120.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label119, "Label119")
        Me.Label119.Name = "Label119"
        '
        'txtInizioScalaK120
        '
        resources.ApplyResources(Me.txtInizioScalaK120, "txtInizioScalaK120")
        Me.txtInizioScalaK120.Name = "txtInizioScalaK120"
        '
        'lblInizioScalaK120
        '
        Me.lblInizioScalaK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblInizioScalaK120, "lblInizioScalaK120")
        Me.lblInizioScalaK120.Name = "lblInizioScalaK120"
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label118, "Label118")
        Me.Label118.Name = "Label118"
        '
        'txtFineScalaK120
        '
        resources.ApplyResources(Me.txtFineScalaK120, "txtFineScalaK120")
        Me.txtFineScalaK120.Name = "txtFineScalaK120"
        '
        'lblFineScalaK120
        '
        Me.lblFineScalaK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblFineScalaK120, "lblFineScalaK120")
        Me.lblFineScalaK120.Name = "lblFineScalaK120"
        '
        'btnScalaK120
        '
        Me.btnScalaK120.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnScalaK120.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnScalaK120, "btnScalaK120")
        Me.btnScalaK120.Name = "btnScalaK120"
        Me.btnScalaK120.UseVisualStyleBackColor = True
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.Name = "Label115"
        '
        'cmbFiltroHzK120
        '
        Me.cmbFiltroHzK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltroHzK120.FormattingEnabled = True
        Me.cmbFiltroHzK120.Items.AddRange(New Object() {resources.GetString("cmbFiltroHzK120.Items"), resources.GetString("cmbFiltroHzK120.Items1")})
        resources.ApplyResources(Me.cmbFiltroHzK120, "cmbFiltroHzK120")
        Me.cmbFiltroHzK120.Name = "cmbFiltroHzK120"
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label120, "Label120")
        Me.Label120.Name = "Label120"
        '
        'dip1
        '
        resources.ApplyResources(Me.dip1, "dip1")
        Me.dip1.Name = "dip1"
        '
        'Label141
        '
        Me.Label141.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label141, "Label141")
        Me.Label141.Name = "Label141"
        '
        'dip2
        '
        resources.ApplyResources(Me.dip2, "dip2")
        Me.dip2.Name = "dip2"
        '
        'Label143
        '
        Me.Label143.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label143, "Label143")
        Me.Label143.Name = "Label143"
        '
        'cmbUscitaModoK120
        '
        Me.cmbUscitaModoK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUscitaModoK120.FormattingEnabled = True
        Me.cmbUscitaModoK120.Items.AddRange(New Object() {resources.GetString("cmbUscitaModoK120.Items"), resources.GetString("cmbUscitaModoK120.Items1")})
        resources.ApplyResources(Me.cmbUscitaModoK120, "cmbUscitaModoK120")
        Me.cmbUscitaModoK120.Name = "cmbUscitaModoK120"
        '
        'Label142
        '
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label142, "Label142")
        Me.Label142.Name = "Label142"
        '
        'cmbUscitaOverK120
        '
        Me.cmbUscitaOverK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUscitaOverK120.FormattingEnabled = True
        Me.cmbUscitaOverK120.Items.AddRange(New Object() {resources.GetString("cmbUscitaOverK120.Items"), resources.GetString("cmbUscitaOverK120.Items1")})
        resources.ApplyResources(Me.cmbUscitaOverK120, "cmbUscitaOverK120")
        Me.cmbUscitaOverK120.Name = "cmbUscitaOverK120"
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label117, "Label117")
        Me.Label117.Name = "Label117"
        '
        'cmbUscitaFaultK120
        '
        Me.cmbUscitaFaultK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUscitaFaultK120.FormattingEnabled = True
        Me.cmbUscitaFaultK120.Items.AddRange(New Object() {resources.GetString("cmbUscitaFaultK120.Items"), resources.GetString("cmbUscitaFaultK120.Items1")})
        resources.ApplyResources(Me.cmbUscitaFaultK120, "cmbUscitaFaultK120")
        Me.cmbUscitaFaultK120.Name = "cmbUscitaFaultK120"
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label116, "Label116")
        Me.Label116.Name = "Label116"
        '
        'cmbUscitaFiltroK120
        '
        Me.cmbUscitaFiltroK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUscitaFiltroK120.FormattingEnabled = True
        Me.cmbUscitaFiltroK120.Items.AddRange(New Object() {resources.GetString("cmbUscitaFiltroK120.Items"), resources.GetString("cmbUscitaFiltroK120.Items1"), resources.GetString("cmbUscitaFiltroK120.Items2"), resources.GetString("cmbUscitaFiltroK120.Items3")})
        resources.ApplyResources(Me.cmbUscitaFiltroK120, "cmbUscitaFiltroK120")
        Me.cmbUscitaFiltroK120.Name = "cmbUscitaFiltroK120"
        '
        'lblSensoreTK120
        '
        Me.lblSensoreTK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSensoreTK120, "lblSensoreTK120")
        Me.lblSensoreTK120.Name = "lblSensoreTK120"
        '
        'lblUscitaTK120
        '
        Me.lblUscitaTK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblUscitaTK120, "lblUscitaTK120")
        Me.lblUscitaTK120.Name = "lblUscitaTK120"
        '
        'lblFiltroTK120
        '
        Me.lblFiltroTK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblFiltroTK120, "lblFiltroTK120")
        Me.lblFiltroTK120.Name = "lblFiltroTK120"
        '
        'lblInizioScalaTK120
        '
        Me.lblInizioScalaTK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblInizioScalaTK120, "lblInizioScalaTK120")
        Me.lblInizioScalaTK120.Name = "lblInizioScalaTK120"
        '
        'lblFineScalaTK120
        '
        Me.lblFineScalaTK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblFineScalaTK120, "lblFineScalaTK120")
        Me.lblFineScalaTK120.Name = "lblFineScalaTK120"
        '
        'lblNfiliTK120
        '
        Me.lblNfiliTK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNfiliTK120, "lblNfiliTK120")
        Me.lblNfiliTK120.Name = "lblNfiliTK120"
        '
        'Label161
        '
        Me.Label161.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label161, "Label161")
        Me.Label161.Name = "Label161"
        '
        'txtMisuraTK120
        '
        resources.ApplyResources(Me.txtMisuraTK120, "txtMisuraTK120")
        Me.txtMisuraTK120.Name = "txtMisuraTK120"
        Me.txtMisuraTK120.ReadOnly = True
        '
        'lblUnitaMisuraTK120
        '
        Me.lblUnitaMisuraTK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblUnitaMisuraTK120, "lblUnitaMisuraTK120")
        Me.lblUnitaMisuraTK120.Name = "lblUnitaMisuraTK120"
        '
        'cmbUnitaMisuraTK120
        '
        Me.cmbUnitaMisuraTK120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnitaMisuraTK120.FormattingEnabled = True
        Me.cmbUnitaMisuraTK120.Items.AddRange(New Object() {resources.GetString("cmbUnitaMisuraTK120.Items"), resources.GetString("cmbUnitaMisuraTK120.Items1")})
        resources.ApplyResources(Me.cmbUnitaMisuraTK120, "cmbUnitaMisuraTK120")
        Me.cmbUnitaMisuraTK120.Name = "cmbUnitaMisuraTK120"
        '
        'Label160
        '
        Me.Label160.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label160, "Label160")
        Me.Label160.Name = "Label160"
        '
        'txtUscitamATK120
        '
        resources.ApplyResources(Me.txtUscitamATK120, "txtUscitamATK120")
        Me.txtUscitamATK120.Name = "txtUscitamATK120"
        Me.txtUscitamATK120.ReadOnly = True
        '
        'Label159
        '
        Me.Label159.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label159, "Label159")
        Me.Label159.Name = "Label159"
        '
        'txtUscitaPercTK120
        '
        resources.ApplyResources(Me.txtUscitaPercTK120, "txtUscitaPercTK120")
        Me.txtUscitaPercTK120.Name = "txtUscitaPercTK120"
        '
        'pnlAutManTK120
        '
        Me.pnlAutManTK120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlAutManTK120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlAutManTK120, "pnlAutManTK120")
        Me.pnlAutManTK120.Name = "pnlAutManTK120"
        '
        'lblAutManTK120
        '
        Me.lblAutManTK120.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblAutManTK120, "lblAutManTK120")
        Me.lblAutManTK120.Name = "lblAutManTK120"
        '
        'btnAutManTK120
        '
        Me.btnAutManTK120.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnAutManTK120.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnAutManTK120, "btnAutManTK120")
        Me.btnAutManTK120.Name = "btnAutManTK120"
        Me.btnAutManTK120.UseVisualStyleBackColor = True
        '
        'Label163
        '
        Me.Label163.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label163, "Label163")
        Me.Label163.Name = "Label163"
        '
        'pnlFlagInternoTK120
        '
        Me.pnlFlagInternoTK120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlagInternoTK120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlagInternoTK120, "pnlFlagInternoTK120")
        Me.pnlFlagInternoTK120.Name = "pnlFlagInternoTK120"
        '
        'Label144
        '
        Me.Label144.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label144, "Label144")
        Me.Label144.Name = "Label144"
        '
        'pnlFlag3TK120
        '
        Me.pnlFlag3TK120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag3TK120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag3TK120, "pnlFlag3TK120")
        Me.pnlFlag3TK120.Name = "pnlFlag3TK120"
        '
        'Label145
        '
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label145, "Label145")
        Me.Label145.Name = "Label145"
        '
        'pnlFlag8TK120
        '
        Me.pnlFlag8TK120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag8TK120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag8TK120, "pnlFlag8TK120")
        Me.pnlFlag8TK120.Name = "pnlFlag8TK120"
        '
        'Label146
        '
        Me.Label146.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label146, "Label146")
        Me.Label146.Name = "Label146"
        '
        'pnlFlag9TK120
        '
        Me.pnlFlag9TK120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag9TK120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag9TK120, "pnlFlag9TK120")
        Me.pnlFlag9TK120.Name = "pnlFlag9TK120"
        '
        'Label147
        '
        Me.Label147.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label147, "Label147")
        Me.Label147.Name = "Label147"
        '
        'pnlFlag10TK120
        '
        Me.pnlFlag10TK120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag10TK120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag10TK120, "pnlFlag10TK120")
        Me.pnlFlag10TK120.Name = "pnlFlag10TK120"
        '
        'Label148
        '
        Me.Label148.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label148, "Label148")
        Me.Label148.Name = "Label148"
        '
        'pnlFlag11TK120
        '
        Me.pnlFlag11TK120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag11TK120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag11TK120, "pnlFlag11TK120")
        Me.pnlFlag11TK120.Name = "pnlFlag11TK120"
        '
        'Label149
        '
        Me.Label149.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label149, "Label149")
        Me.Label149.Name = "Label149"
        '
        'pnlFlag12TK120
        '
        Me.pnlFlag12TK120.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag12TK120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag12TK120, "pnlFlag12TK120")
        Me.pnlFlag12TK120.Name = "pnlFlag12TK120"
        '
        'Label150
        '
        Me.Label150.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label150, "Label150")
        Me.Label150.Name = "Label150"
        '
        'pBarK120
        '
        resources.ApplyResources(Me.pBarK120, "pBarK120")
        Me.pBarK120.Name = "pBarK120"
        '
        'Label184
        '
        Me.Label184.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label184, "Label184")
        Me.Label184.Name = "Label184"
        '
        'Inpt_typeK121
        '
        Me.Inpt_typeK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Inpt_typeK121.FormattingEnabled = True
        resources.ApplyResources(Me.Inpt_typeK121, "Inpt_typeK121")
        Me.Inpt_typeK121.Name = "Inpt_typeK121"
        '
        'Label185
        '
        Me.Label185.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label185, "Label185")
        Me.Label185.Name = "Label185"
        '
        'cmbTempUnitK121
        '
        Me.cmbTempUnitK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTempUnitK121.FormattingEnabled = True
        resources.ApplyResources(Me.cmbTempUnitK121, "cmbTempUnitK121")
        Me.cmbTempUnitK121.Name = "cmbTempUnitK121"
        '
        'lblNfiliK121
        '
        Me.lblNfiliK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNfiliK121, "lblNfiliK121")
        Me.lblNfiliK121.Name = "lblNfiliK121"
        '
        'cmbNfiliK121
        '
        Me.cmbNfiliK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNfiliK121.FormattingEnabled = True
        Me.cmbNfiliK121.Items.AddRange(New Object() {resources.GetString("cmbNfiliK121.Items"), resources.GetString("cmbNfiliK121.Items1"), resources.GetString("cmbNfiliK121.Items2")})
        resources.ApplyResources(Me.cmbNfiliK121, "cmbNfiliK121")
        Me.cmbNfiliK121.Name = "cmbNfiliK121"
        '
        'lblOffsetK121
        '
        Me.lblOffsetK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblOffsetK121, "lblOffsetK121")
        Me.lblOffsetK121.Name = "lblOffsetK121"
        '
        'txtOffsetK121
        '
        resources.ApplyResources(Me.txtOffsetK121, "txtOffsetK121")
        Me.txtOffsetK121.Name = "txtOffsetK121"
        '
        'lblOffsetUnitK121
        '
        Me.lblOffsetUnitK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblOffsetUnitK121, "lblOffsetUnitK121")
        Me.lblOffsetUnitK121.Name = "lblOffsetUnitK121"
        '
        'btnCorrezioneK121
        '
        Me.btnCorrezioneK121.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnCorrezioneK121.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnCorrezioneK121, "btnCorrezioneK121")
        Me.btnCorrezioneK121.Name = "btnCorrezioneK121"
        Me.btnCorrezioneK121.UseVisualStyleBackColor = True
        '
        'Label181
        '
        Me.Label181.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label181, "Label181")
        Me.Label181.Name = "Label181"
        '
        'txtInizioScalaK121
        '
        resources.ApplyResources(Me.txtInizioScalaK121, "txtInizioScalaK121")
        Me.txtInizioScalaK121.Name = "txtInizioScalaK121"
        '
        'lblUnitInizioScalaK121
        '
        Me.lblUnitInizioScalaK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblUnitInizioScalaK121, "lblUnitInizioScalaK121")
        Me.lblUnitInizioScalaK121.Name = "lblUnitInizioScalaK121"
        '
        'Label182
        '
        Me.Label182.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label182, "Label182")
        Me.Label182.Name = "Label182"
        '
        'txtFondoScalaK121
        '
        resources.ApplyResources(Me.txtFondoScalaK121, "txtFondoScalaK121")
        Me.txtFondoScalaK121.Name = "txtFondoScalaK121"
        '
        'lblUnitFondoScalaK121
        '
        Me.lblUnitFondoScalaK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblUnitFondoScalaK121, "lblUnitFondoScalaK121")
        Me.lblUnitFondoScalaK121.Name = "lblUnitFondoScalaK121"
        '
        'btnOutScaleK121
        '
        Me.btnOutScaleK121.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnOutScaleK121.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOutScaleK121, "btnOutScaleK121")
        Me.btnOutScaleK121.Name = "btnOutScaleK121"
        Me.btnOutScaleK121.UseVisualStyleBackColor = True
        '
        'lblGiuntoK121
        '
        Me.lblGiuntoK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblGiuntoK121, "lblGiuntoK121")
        Me.lblGiuntoK121.Name = "lblGiuntoK121"
        '
        'cmbCJCK121
        '
        Me.cmbCJCK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCJCK121.FormattingEnabled = True
        Me.cmbCJCK121.Items.AddRange(New Object() {resources.GetString("cmbCJCK121.Items"), resources.GetString("cmbCJCK121.Items1")})
        resources.ApplyResources(Me.cmbCJCK121, "cmbCJCK121")
        Me.cmbCJCK121.Name = "cmbCJCK121"
        '
        'btnLinK121
        '
        Me.btnLinK121.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnLinK121.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnLinK121, "btnLinK121")
        Me.btnLinK121.Name = "btnLinK121"
        Me.btnLinK121.UseVisualStyleBackColor = True
        '
        'Label190
        '
        Me.Label190.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label190, "Label190")
        Me.Label190.Name = "Label190"
        '
        'cmbOutInvK121
        '
        Me.cmbOutInvK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutInvK121.FormattingEnabled = True
        Me.cmbOutInvK121.Items.AddRange(New Object() {resources.GetString("cmbOutInvK121.Items"), resources.GetString("cmbOutInvK121.Items1")})
        resources.ApplyResources(Me.cmbOutInvK121, "cmbOutInvK121")
        Me.cmbOutInvK121.Name = "cmbOutInvK121"
        '
        'Label189
        '
        Me.Label189.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label189, "Label189")
        Me.Label189.Name = "Label189"
        '
        'cmbOutOverK121
        '
        Me.cmbOutOverK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutOverK121.FormattingEnabled = True
        Me.cmbOutOverK121.Items.AddRange(New Object() {resources.GetString("cmbOutOverK121.Items"), resources.GetString("cmbOutOverK121.Items1")})
        resources.ApplyResources(Me.cmbOutOverK121, "cmbOutOverK121")
        Me.cmbOutOverK121.Name = "cmbOutOverK121"
        '
        'Label188
        '
        Me.Label188.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label188, "Label188")
        Me.Label188.Name = "Label188"
        '
        'cmbOutFaultK121
        '
        Me.cmbOutFaultK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutFaultK121.FormattingEnabled = True
        Me.cmbOutFaultK121.Items.AddRange(New Object() {resources.GetString("cmbOutFaultK121.Items"), resources.GetString("cmbOutFaultK121.Items1")})
        resources.ApplyResources(Me.cmbOutFaultK121, "cmbOutFaultK121")
        Me.cmbOutFaultK121.Name = "cmbOutFaultK121"
        '
        'Label186
        '
        Me.Label186.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label186, "Label186")
        Me.Label186.Name = "Label186"
        '
        'cmbFilterK121
        '
        Me.cmbFilterK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilterK121.FormattingEnabled = True
        Me.cmbFilterK121.Items.AddRange(New Object() {resources.GetString("cmbFilterK121.Items"), resources.GetString("cmbFilterK121.Items1"), resources.GetString("cmbFilterK121.Items2"), resources.GetString("cmbFilterK121.Items3")})
        resources.ApplyResources(Me.cmbFilterK121, "cmbFilterK121")
        Me.cmbFilterK121.Name = "cmbFilterK121"
        '
        'Label174
        '
        Me.Label174.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label174, "Label174")
        Me.Label174.Name = "Label174"
        '
        'cmbTestJ3openK121
        '
        Me.cmbTestJ3openK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestJ3openK121.FormattingEnabled = True
        Me.cmbTestJ3openK121.Items.AddRange(New Object() {resources.GetString("cmbTestJ3openK121.Items"), resources.GetString("cmbTestJ3openK121.Items1")})
        resources.ApplyResources(Me.cmbTestJ3openK121, "cmbTestJ3openK121")
        Me.cmbTestJ3openK121.Name = "cmbTestJ3openK121"
        '
        'lblTestSensoreK121
        '
        Me.lblTestSensoreK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestSensoreK121, "lblTestSensoreK121")
        Me.lblTestSensoreK121.Name = "lblTestSensoreK121"
        '
        'lblTestUscitaK121
        '
        Me.lblTestUscitaK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestUscitaK121, "lblTestUscitaK121")
        Me.lblTestUscitaK121.Name = "lblTestUscitaK121"
        '
        'lblTestFiltroK121
        '
        Me.lblTestFiltroK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestFiltroK121, "lblTestFiltroK121")
        Me.lblTestFiltroK121.Name = "lblTestFiltroK121"
        '
        'lblTestInizioScalaK121
        '
        Me.lblTestInizioScalaK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestInizioScalaK121, "lblTestInizioScalaK121")
        Me.lblTestInizioScalaK121.Name = "lblTestInizioScalaK121"
        '
        'lblTestFondoScalaK121
        '
        Me.lblTestFondoScalaK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestFondoScalaK121, "lblTestFondoScalaK121")
        Me.lblTestFondoScalaK121.Name = "lblTestFondoScalaK121"
        '
        'lblTestNfiliK121
        '
        Me.lblTestNfiliK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestNfiliK121, "lblTestNfiliK121")
        Me.lblTestNfiliK121.Name = "lblTestNfiliK121"
        '
        'Label262
        '
        Me.Label262.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label262, "Label262")
        Me.Label262.Name = "Label262"
        '
        'txtValMisK121
        '
        resources.ApplyResources(Me.txtValMisK121, "txtValMisK121")
        Me.txtValMisK121.Name = "txtValMisK121"
        Me.txtValMisK121.ReadOnly = True
        '
        'lblValMisK121
        '
        Me.lblValMisK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblValMisK121, "lblValMisK121")
        Me.lblValMisK121.Name = "lblValMisK121"
        '
        'cmbTestTempUnitK121
        '
        Me.cmbTestTempUnitK121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestTempUnitK121.FormattingEnabled = True
        resources.ApplyResources(Me.cmbTestTempUnitK121, "cmbTestTempUnitK121")
        Me.cmbTestTempUnitK121.Name = "cmbTestTempUnitK121"
        '
        'lblCJCtestK121
        '
        Me.lblCJCtestK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCJCtestK121, "lblCJCtestK121")
        Me.lblCJCtestK121.Name = "lblCJCtestK121"
        '
        'txtCJCK121
        '
        resources.ApplyResources(Me.txtCJCK121, "txtCJCK121")
        Me.txtCJCK121.Name = "txtCJCK121"
        Me.txtCJCK121.ReadOnly = True
        '
        'lblCJCUnitK121
        '
        Me.lblCJCUnitK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCJCUnitK121, "lblCJCUnitK121")
        Me.lblCJCUnitK121.Name = "lblCJCUnitK121"
        '
        'Label259
        '
        Me.Label259.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label259, "Label259")
        Me.Label259.Name = "Label259"
        '
        'txtOutmAK121
        '
        resources.ApplyResources(Me.txtOutmAK121, "txtOutmAK121")
        Me.txtOutmAK121.Name = "txtOutmAK121"
        Me.txtOutmAK121.ReadOnly = True
        '
        'Label260
        '
        Me.Label260.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label260, "Label260")
        Me.Label260.Name = "Label260"
        '
        'txtOutPercK121
        '
        resources.ApplyResources(Me.txtOutPercK121, "txtOutPercK121")
        Me.txtOutPercK121.Name = "txtOutPercK121"
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.DarkGray
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel24, "Panel24")
        Me.Panel24.Name = "Panel24"
        '
        'lblTestAutManK121
        '
        Me.lblTestAutManK121.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTestAutManK121, "lblTestAutManK121")
        Me.lblTestAutManK121.Name = "lblTestAutManK121"
        '
        'btnAutManK121
        '
        Me.btnAutManK121.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnAutManK121.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnAutManK121, "btnAutManK121")
        Me.btnAutManK121.Name = "btnAutManK121"
        Me.btnAutManK121.UseVisualStyleBackColor = True
        '
        'Label263
        '
        Me.Label263.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label263, "Label263")
        Me.Label263.Name = "Label263"
        '
        'pnlFlagInternoK121
        '
        Me.pnlFlagInternoK121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlagInternoK121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlagInternoK121, "pnlFlagInternoK121")
        Me.pnlFlagInternoK121.Name = "pnlFlagInternoK121"
        '
        'Label249
        '
        Me.Label249.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label249, "Label249")
        Me.Label249.Name = "Label249"
        '
        'pnlFlag3K121
        '
        Me.pnlFlag3K121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag3K121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag3K121, "pnlFlag3K121")
        Me.pnlFlag3K121.Name = "pnlFlag3K121"
        '
        'Label250
        '
        Me.Label250.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label250, "Label250")
        Me.Label250.Name = "Label250"
        '
        'pnlFlag8K121
        '
        Me.pnlFlag8K121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag8K121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag8K121, "pnlFlag8K121")
        Me.pnlFlag8K121.Name = "pnlFlag8K121"
        '
        'Label251
        '
        Me.Label251.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label251, "Label251")
        Me.Label251.Name = "Label251"
        '
        'pnlFlag9K121
        '
        Me.pnlFlag9K121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag9K121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag9K121, "pnlFlag9K121")
        Me.pnlFlag9K121.Name = "pnlFlag9K121"
        '
        'Label252
        '
        Me.Label252.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label252, "Label252")
        Me.Label252.Name = "Label252"
        '
        'pnlFlag10K121
        '
        Me.pnlFlag10K121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag10K121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag10K121, "pnlFlag10K121")
        Me.pnlFlag10K121.Name = "pnlFlag10K121"
        '
        'Label253
        '
        Me.Label253.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label253, "Label253")
        Me.Label253.Name = "Label253"
        '
        'pnlFlag11K121
        '
        Me.pnlFlag11K121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag11K121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag11K121, "pnlFlag11K121")
        Me.pnlFlag11K121.Name = "pnlFlag11K121"
        '
        'Label254
        '
        Me.Label254.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label254, "Label254")
        Me.Label254.Name = "Label254"
        '
        'pnlFlag12K121
        '
        Me.pnlFlag12K121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag12K121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag12K121, "pnlFlag12K121")
        Me.pnlFlag12K121.Name = "pnlFlag12K121"
        '
        'Label255
        '
        Me.Label255.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label255, "Label255")
        Me.Label255.Name = "Label255"
        '
        'pnlFlag14K121
        '
        Me.pnlFlag14K121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag14K121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag14K121, "pnlFlag14K121")
        Me.pnlFlag14K121.Name = "pnlFlag14K121"
        '
        'Label256
        '
        Me.Label256.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label256, "Label256")
        Me.Label256.Name = "Label256"
        '
        'pnlFlag15K121
        '
        Me.pnlFlag15K121.BackColor = System.Drawing.Color.DarkGray
        Me.pnlFlag15K121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlFlag15K121, "pnlFlag15K121")
        Me.pnlFlag15K121.Name = "pnlFlag15K121"
        '
        'Label247
        '
        Me.Label247.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label247, "Label247")
        Me.Label247.Name = "Label247"
        '
        'pBarTestK121
        '
        resources.ApplyResources(Me.pBarTestK121, "pBarTestK121")
        Me.pBarTestK121.Name = "pBarTestK121"
        '
        'btnHome
        '
        Me.btnHome.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnHome.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnHome, "btnHome")
        Me.btnHome.Name = "btnHome"
        Me.btnHome.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnIndietro
        '
        Me.btnIndietro.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnIndietro.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnIndietro, "btnIndietro")
        Me.btnIndietro.Name = "btnIndietro"
        Me.btnIndietro.UseVisualStyleBackColor = True
        '
        'btnAvanti
        '
        Me.btnAvanti.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnAvanti.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnAvanti, "btnAvanti")
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.UseVisualStyleBackColor = True
        '
        'txtStato
        '
        resources.ApplyResources(Me.txtStato, "txtStato")
        Me.txtStato.Name = "txtStato"
        Me.txtStato.ReadOnly = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 1000
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Timer5
        '
        Me.Timer5.Interval = 1000
        '
        'FormProceduraGuidata
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.background_window
        Me.Controls.Add(Me.txtStato)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.btnIndietro)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnHome)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "FormProceduraGuidata"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage16.PerformLayout()
        Me.TabPage17.ResumeLayout(False)
        Me.TabPage17.PerformLayout()
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage18.PerformLayout()
        Me.TabPage19.ResumeLayout(False)
        Me.TabPage19.PerformLayout()
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage20.PerformLayout()
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage21.PerformLayout()
        Me.TabPage22.ResumeLayout(False)
        Me.TabPage22.PerformLayout()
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
