Partial Public Class Main

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Button Control")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Control Head")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lightbar")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Signal Master")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Siren")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Relay")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("External Relay")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ILS System")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SpectraLux")
        Me.btnFSLogo = New Ctl3d.Ctl3dPushButton()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.pnlHelp = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.cmdMinimize = New Ctl3d.Ctl3dPushButton()
        Me.cmdClose = New Ctl3d.Ctl3dPushButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.gbButtonPanel = New System.Windows.Forms.GroupBox()
        Me.plMain = New System.Windows.Forms.Panel()
        Me.plVRButton = New System.Windows.Forms.Panel()
        Me.btnSlideSW1 = New valdeRo.valdeRo()
        Me.btnSlideSW2 = New valdeRo.valdeRo()
        Me.btnSlideSW3 = New valdeRo.valdeRo()
        Me.btnSignalMaster = New valdeRo.valdeRo()
        Me.btnWarn = New valdeRo.valdeRo()
        Me.btnRelay1 = New valdeRo.valdeRo()
        Me.btnRelay2 = New valdeRo.valdeRo()
        Me.btnRelay3 = New valdeRo.valdeRo()
        Me.btnRelay4 = New valdeRo.valdeRo()
        Me.btnRelay5 = New valdeRo.valdeRo()
        Me.btnRelay6 = New valdeRo.valdeRo()
        Me.btnRelay7 = New valdeRo.valdeRo()
        Me.btnRelay8 = New valdeRo.valdeRo()
        Me.btnRelay9 = New valdeRo.valdeRo()
        Me.btnRelay10 = New valdeRo.valdeRo()
        Me.btnRelay11 = New valdeRo.valdeRo()
        Me.btnRelay12 = New valdeRo.valdeRo()
        Me.btnRelay13 = New valdeRo.valdeRo()
        Me.btnRelay14 = New valdeRo.valdeRo()
        Me.btnRelay15 = New valdeRo.valdeRo()
        Me.btnAux1 = New Ctl3d.Ctl3dPushButton()
        Me.btnAux2 = New Ctl3d.Ctl3dPushButton()
        Me.btnAux3 = New Ctl3d.Ctl3dPushButton()
        Me.btnAux4 = New Ctl3d.Ctl3dPushButton()
        Me.btnInput1 = New Ctl3d.Ctl3dPushButton()
        Me.btnInput2 = New Ctl3d.Ctl3dPushButton()
        Me.btnInput3 = New Ctl3d.Ctl3dPushButton()
        Me.btnInput4 = New Ctl3d.Ctl3dPushButton()
        Me.btnHornRing = New Ctl3d.Ctl3dPushButton()
        Me.btnParkDetect = New Ctl3d.Ctl3dPushButton()
        Me.btnEsc = New Ctl3d.Ctl3dPushButton()
        Me.btnEndTesting = New Ctl3d.Ctl3dPushButton()
        Me.txtConnection = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.tabCtrlPanel = New System.Windows.Forms.Panel()
        Me.gbButtonConfig = New System.Windows.Forms.GroupBox()
        Me.BtnCfgView = New System.Windows.Forms.TreeView()
        Me.gbButtonControl = New System.Windows.Forms.Panel()
        Me.rbMomentary = New System.Windows.Forms.RadioButton()
        Me.rbPushOffOn = New System.Windows.Forms.RadioButton()
        Me.rbExclusive = New System.Windows.Forms.RadioButton()
        Me.rbAdvanced = New System.Windows.Forms.RadioButton()
        Me.rbTimer = New System.Windows.Forms.RadioButton()
        Me.rbSecurityTimer = New System.Windows.Forms.RadioButton()
        Me.rbIgnTimer = New System.Windows.Forms.RadioButton()
        Me.cmbTimer = New System.Windows.Forms.ComboBox()
        Me.lblIgnTimer = New System.Windows.Forms.Label()
        Me.gbButtonActive = New System.Windows.Forms.GroupBox()
        Me.btn1 = New valdeRo.valdeRo()
        Me.btn2 = New valdeRo.valdeRo()
        Me.btn3 = New valdeRo.valdeRo()
        Me.btn4 = New valdeRo.valdeRo()
        Me.btn5 = New valdeRo.valdeRo()
        Me.btn14 = New valdeRo.valdeRo()
        Me.btn15 = New valdeRo.valdeRo()
        Me.gbSWActivate = New System.Windows.Forms.GroupBox()
        Me.btnSW1 = New valdeRo.valdeRo()
        Me.btnSW2 = New valdeRo.valdeRo()
        Me.btnSW3 = New valdeRo.valdeRo()
        Me.TabLightBar = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblLightBar = New System.Windows.Forms.Label()
        Me.cmbLBControl = New System.Windows.Forms.ComboBox()
        Me.gbAuxLBFunct = New System.Windows.Forms.GroupBox()
        Me.cmbPatternLB = New System.Windows.Forms.ComboBox()
        Me.cmbPatternIN = New System.Windows.Forms.ComboBox()
        Me.cbTD = New System.Windows.Forms.CheckBox()
        Me.cbFlashingHalogen = New System.Windows.Forms.CheckBox()
        Me.cbLeftAlley = New System.Windows.Forms.CheckBox()
        Me.cbRightAlley = New System.Windows.Forms.CheckBox()
        Me.cbSteadyBurn = New System.Windows.Forms.CheckBox()
        Me.cbFrontCutOff = New System.Windows.Forms.CheckBox()
        Me.cbRearCutOff = New System.Windows.Forms.CheckBox()
        Me.cbDimmingLB = New System.Windows.Forms.CheckBox()
        Me.cbAutoDim = New System.Windows.Forms.CheckBox()
        Me.cbCruiseLight = New System.Windows.Forms.CheckBox()
        Me.cbCruiseLightII = New System.Windows.Forms.CheckBox()
        Me.cbWorkLight = New System.Windows.Forms.CheckBox()
        Me.cbJogLeft = New System.Windows.Forms.CheckBox()
        Me.cbJogRight = New System.Windows.Forms.CheckBox()
        Me.cbSceneLight = New System.Windows.Forms.CheckBox()
        Me.cbSceneL = New System.Windows.Forms.CheckBox()
        Me.cbSceneR = New System.Windows.Forms.CheckBox()
        Me.cbRearScene = New System.Windows.Forms.CheckBox()
        Me.cbDSCutoff = New System.Windows.Forms.CheckBox()
        Me.cbPSCutoff = New System.Windows.Forms.CheckBox()
        Me.cbWhiteCutOff = New System.Windows.Forms.CheckBox()
        Me.txtWhiteLightOff = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gbSMTypes = New System.Windows.Forms.GroupBox()
        Me.cbRSMLightbar = New System.Windows.Forms.CheckBox()
        Me.cbFSMLightbar = New System.Windows.Forms.CheckBox()
        Me.cbSpectraLUXSMF = New System.Windows.Forms.CheckBox()
        Me.cbSpectraLUXSMR = New System.Windows.Forms.CheckBox()
        Me.cbRSMILSUpper = New System.Windows.Forms.CheckBox()
        Me.cbRSMILSLower = New System.Windows.Forms.CheckBox()
        Me.cbRSMDiscrete = New System.Windows.Forms.CheckBox()
        Me.cbRSMDiscret8HD = New System.Windows.Forms.CheckBox()
        Me.cbRSMDiscret6HD = New System.Windows.Forms.CheckBox()
        Me.cbLatitude = New System.Windows.Forms.CheckBox()
        Me.cbLatitudeII = New System.Windows.Forms.CheckBox()
        Me.GBSignalMaster = New System.Windows.Forms.GroupBox()
        Me.lblRSAEWarn = New System.Windows.Forms.Label()
        Me.lblNonRSAEWarn = New System.Windows.Forms.Label()
        Me.cbRWarn1 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn2 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn3 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn4 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn5 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn6 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn7 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn8 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn9 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn10 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn11 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn12 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn13 = New System.Windows.Forms.CheckBox()
        Me.cbRWarn14 = New System.Windows.Forms.CheckBox()
        Me.cbSplitLeft = New System.Windows.Forms.CheckBox()
        Me.cbSplitRight = New System.Windows.Forms.CheckBox()
        Me.gbRSigDim = New System.Windows.Forms.GroupBox()
        Me.cbRFast = New System.Windows.Forms.CheckBox()
        Me.cbRLowPower = New System.Windows.Forms.CheckBox()
        Me.gbSigStep = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbSigStep1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbSigStep2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbSigStep3 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbSigStep4 = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.gbLRCO = New System.Windows.Forms.GroupBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.gbSSWSig = New System.Windows.Forms.GroupBox()
        Me.cbSSWLeft = New System.Windows.Forms.CheckBox()
        Me.cbSSWRight = New System.Windows.Forms.CheckBox()
        Me.cbSSWCenter = New System.Windows.Forms.CheckBox()
        Me.cbSSWWarn1 = New System.Windows.Forms.CheckBox()
        Me.cbSSWWarn2 = New System.Windows.Forms.CheckBox()
        Me.cbSSWWarn3 = New System.Windows.Forms.CheckBox()
        Me.cbSSWWarn4 = New System.Windows.Forms.CheckBox()
        Me.txtSSWsm = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.gbSirenSSP3000 = New System.Windows.Forms.GroupBox()
        Me.cbWail = New System.Windows.Forms.CheckBox()
        Me.cbYelp = New System.Windows.Forms.CheckBox()
        Me.cbPriority = New System.Windows.Forms.CheckBox()
        Me.cbManual = New System.Windows.Forms.CheckBox()
        Me.cbAirHorn = New System.Windows.Forms.CheckBox()
        Me.cbHiLow = New System.Windows.Forms.CheckBox()
        Me.cbWailCoastDown = New System.Windows.Forms.CheckBox()
        Me.cbYelpCoastDown = New System.Windows.Forms.CheckBox()
        Me.cbPriorityCoastDown = New System.Windows.Forms.CheckBox()
        Me.cbHiLowCoastDown = New System.Windows.Forms.CheckBox()
        Me.cbManualCoastDown = New System.Windows.Forms.CheckBox()
        Me.cbUnitrolWail = New System.Windows.Forms.CheckBox()
        Me.cbUnitrolYelp = New System.Windows.Forms.CheckBox()
        Me.cbUnitrolAirHorn = New System.Windows.Forms.CheckBox()
        Me.cbUnitrolHiLo = New System.Windows.Forms.CheckBox()
        Me.cbUnitrolUltraHiLo = New System.Windows.Forms.CheckBox()
        Me.cbUnitrolHetro = New System.Windows.Forms.CheckBox()
        Me.cbFutura = New System.Windows.Forms.CheckBox()
        Me.cbRadio = New System.Windows.Forms.CheckBox()
        Me.cbStandBy = New System.Windows.Forms.CheckBox()
        Me.gbSiren = New System.Windows.Forms.GroupBox()
        Me.lblSirenMsg = New System.Windows.Forms.Label()
        Me.gbSweepControl = New System.Windows.Forms.GroupBox()
        Me.cbManualSweep = New System.Windows.Forms.CheckBox()
        Me.cbAutoSweep = New System.Windows.Forms.CheckBox()
        Me.cbPowerUp = New System.Windows.Forms.CheckBox()
        Me.gbSirenControl = New System.Windows.Forms.GroupBox()
        Me.cbSirenDependent = New System.Windows.Forms.CheckBox()
        Me.cbHornRingTransfer = New System.Windows.Forms.CheckBox()
        Me.cbSDependentDisable = New System.Windows.Forms.CheckBox()
        Me.gbSirenInputControl = New System.Windows.Forms.GroupBox()
        Me.cbSirenMute = New System.Windows.Forms.CheckBox()
        Me.txtSirenMute = New System.Windows.Forms.TextBox()
        Me.cbAlarm = New System.Windows.Forms.CheckBox()
        Me.cbHRpowerup = New System.Windows.Forms.CheckBox()
        Me.gbHornControl = New System.Windows.Forms.GroupBox()
        Me.cb_Manual = New System.Windows.Forms.CheckBox()
        Me.cb_AirHorn = New System.Windows.Forms.CheckBox()
        Me.cbUnitrolIntersection = New System.Windows.Forms.CheckBox()
        Me.cbUnitrolSweep = New System.Windows.Forms.CheckBox()
        Me.cbHandsFree = New System.Windows.Forms.CheckBox()
        Me.cbTapII = New System.Windows.Forms.CheckBox()
        Me.cmbUnitrolTimer = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.gpRelay = New System.Windows.Forms.GroupBox()
        Me.lbl10Amp = New System.Windows.Forms.Label()
        Me.lblHLRelay = New System.Windows.Forms.Label()
        Me.cbLBHLRelay = New System.Windows.Forms.CheckedListBox()
        Me.lbl2amp = New System.Windows.Forms.Label()
        Me.lblHRelay = New System.Windows.Forms.Label()
        Me.cbLBHRelay = New System.Windows.Forms.CheckedListBox()
        Me.lblRelaySSP3000 = New System.Windows.Forms.Label()
        Me.gbRelayFunct = New System.Windows.Forms.GroupBox()
        Me.rbSteadyOn = New System.Windows.Forms.RadioButton()
        Me.rb75FPM = New System.Windows.Forms.RadioButton()
        Me.rb90FPM = New System.Windows.Forms.RadioButton()
        Me.rb120FPM = New System.Windows.Forms.RadioButton()
        Me.rb200FPM = New System.Windows.Forms.RadioButton()
        Me.rb300FPM = New System.Windows.Forms.RadioButton()
        Me.gbActiveHiLo = New System.Windows.Forms.GroupBox()
        Me.rbActiveHi = New System.Windows.Forms.RadioButton()
        Me.rbActiveLow = New System.Windows.Forms.RadioButton()
        Me.gbPhaseAB = New System.Windows.Forms.GroupBox()
        Me.rbPhaseA = New System.Windows.Forms.RadioButton()
        Me.rbPhaseB = New System.Windows.Forms.RadioButton()
        Me.gbOffState = New System.Windows.Forms.GroupBox()
        Me.rbOpenOff = New System.Windows.Forms.RadioButton()
        Me.rbInverse = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.cbExtActivateFlash = New System.Windows.Forms.CheckBox()
        Me.cbExtRelay1 = New System.Windows.Forms.CheckBox()
        Me.cbExtRelay2 = New System.Windows.Forms.CheckBox()
        Me.cbExtRelay3 = New System.Windows.Forms.CheckBox()
        Me.cbExtRelay4 = New System.Windows.Forms.CheckBox()
        Me.gbExtRelayFunct = New System.Windows.Forms.GroupBox()
        Me.rbExtFedPulse = New System.Windows.Forms.RadioButton()
        Me.rbExtSteadyPulse = New System.Windows.Forms.RadioButton()
        Me.rbExtActionFlash = New System.Windows.Forms.RadioButton()
        Me.rbExtDblFlash = New System.Windows.Forms.RadioButton()
        Me.rbExtQuadFlash = New System.Windows.Forms.RadioButton()
        Me.rbExtRandomFlash = New System.Windows.Forms.RadioButton()
        Me.rbExtASRFlash = New System.Windows.Forms.RadioButton()
        Me.rbExtVariFlash = New System.Windows.Forms.RadioButton()
        Me.rbExt75fpm = New System.Windows.Forms.RadioButton()
        Me.rbExt90fpm = New System.Windows.Forms.RadioButton()
        Me.rbExt120fpm = New System.Windows.Forms.RadioButton()
        Me.rbExt200fpm = New System.Windows.Forms.RadioButton()
        Me.rbExt300fpm = New System.Windows.Forms.RadioButton()
        Me.cbExtAltFlashing = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabILSControl = New System.Windows.Forms.TabControl()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.cbFILS = New System.Windows.Forms.CheckBox()
        Me.cbSIFZ = New System.Windows.Forms.CheckBox()
        Me.gbILSFront = New System.Windows.Forms.GroupBox()
        Me.cmbILSFPattern = New System.Windows.Forms.ComboBox()
        Me.cmbILSFIntersection = New System.Windows.Forms.ComboBox()
        Me.cbILSFDimming = New System.Windows.Forms.CheckBox()
        Me.cbILSFLCutOff = New System.Windows.Forms.CheckBox()
        Me.cbILSFlashingTD = New System.Windows.Forms.CheckBox()
        Me.cbILSFWhiteCutOff = New System.Windows.Forms.CheckBox()
        Me.cbScene = New System.Windows.Forms.CheckBox()
        Me.cmbSIFZScene = New System.Windows.Forms.ComboBox()
        Me.cbILSSceneLeft = New System.Windows.Forms.CheckBox()
        Me.cmbSIFZSceneL = New System.Windows.Forms.ComboBox()
        Me.cbILSSceneRight = New System.Windows.Forms.CheckBox()
        Me.cmbSIFZSceneRight = New System.Windows.Forms.ComboBox()
        Me.cbILSTakeDown = New System.Windows.Forms.CheckBox()
        Me.cmbSIFZTD = New System.Windows.Forms.ComboBox()
        Me.cbILSSteadyBurn = New System.Windows.Forms.CheckBox()
        Me.cmbSIFZSteadyBurn = New System.Windows.Forms.ComboBox()
        Me.cbILSFCruise = New System.Windows.Forms.CheckBox()
        Me.cmbSIFZCruiseLight = New System.Windows.Forms.ComboBox()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.cbRLowerILS = New System.Windows.Forms.CheckBox()
        Me.gbILSRearL = New System.Windows.Forms.GroupBox()
        Me.lblILSRLPattern = New System.Windows.Forms.Label()
        Me.cmbILSRLPattern = New System.Windows.Forms.ComboBox()
        Me.lblILSRLIntersection = New System.Windows.Forms.Label()
        Me.cmbILSRLIntersection = New System.Windows.Forms.ComboBox()
        Me.cbILSRLDimming = New System.Windows.Forms.CheckBox()
        Me.cbILSRLCutOff = New System.Windows.Forms.CheckBox()
        Me.cbILSRLWorkLight = New System.Windows.Forms.CheckBox()
        Me.cbILSRLCruiseLight = New System.Windows.Forms.CheckBox()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.cbRUpperILS = New System.Windows.Forms.CheckBox()
        Me.gbILSRearU = New System.Windows.Forms.GroupBox()
        Me.lblILSRUPattern = New System.Windows.Forms.Label()
        Me.cmbILSRUPattern = New System.Windows.Forms.ComboBox()
        Me.lblILSRUIntersection = New System.Windows.Forms.Label()
        Me.cmbILSRUIntersection = New System.Windows.Forms.ComboBox()
        Me.cbILSRUDimming = New System.Windows.Forms.CheckBox()
        Me.cbILSRUCutOff = New System.Windows.Forms.CheckBox()
        Me.cbILSRUWorkLight = New System.Windows.Forms.CheckBox()
        Me.cbILSRUCruiseLight = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.cbspecFSM = New System.Windows.Forms.CheckBox()
        Me.gbSpecSMFront = New System.Windows.Forms.GroupBox()
        Me.lblSpecFSMPattern = New System.Windows.Forms.Label()
        Me.cmbSpecFSMPattern = New System.Windows.Forms.ComboBox()
        Me.lblSpecFSMIntersection = New System.Windows.Forms.Label()
        Me.cmbSpecFSMIntersection = New System.Windows.Forms.ComboBox()
        Me.cbSpecFSMWLCutoff = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMSceneLight = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMSceneLeft = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMSceneRight = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMDimming = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMTakedown = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMFlashTD = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMFLCutoff = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMSteadyBurn = New System.Windows.Forms.CheckBox()
        Me.cbSpecFSMCruiseLight = New System.Windows.Forms.CheckBox()
        Me.cbspecRSM = New System.Windows.Forms.CheckBox()
        Me.gbSpecSMRear = New System.Windows.Forms.GroupBox()
        Me.lblSpecRSMPattern = New System.Windows.Forms.Label()
        Me.cmbSpecRSMPattern = New System.Windows.Forms.ComboBox()
        Me.lblSpecRSMIntersection = New System.Windows.Forms.Label()
        Me.cmbSpecRSMIntersection = New System.Windows.Forms.ComboBox()
        Me.cbSpecRSMCruiseLight = New System.Windows.Forms.CheckBox()
        Me.cbSpecRSMDimming = New System.Windows.Forms.CheckBox()
        Me.cbSpecRSMRLCutoff = New System.Windows.Forms.CheckBox()
        Me.cbSpecRSMWorkLight = New System.Windows.Forms.CheckBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.gp2Relay = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbSSP2000LBHRelay = New System.Windows.Forms.CheckedListBox()
        Me.lblSSP2000HiLo = New System.Windows.Forms.Label()
        Me.cbSSP2000LBHLRelay = New System.Windows.Forms.CheckedListBox()
        Me.lblSSP2000_2AOut = New System.Windows.Forms.Label()
        Me.cbSSP2000LBH2Relay = New System.Windows.Forms.CheckedListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbSSP2000RelayFunct = New System.Windows.Forms.GroupBox()
        Me.rbSSP2000SteadyOn = New System.Windows.Forms.RadioButton()
        Me.rbSSP2000_75FPM = New System.Windows.Forms.RadioButton()
        Me.rbSSP2000_90FPM = New System.Windows.Forms.RadioButton()
        Me.rbSSP2000_120FPM = New System.Windows.Forms.RadioButton()
        Me.rbSSP2000_200FPM = New System.Windows.Forms.RadioButton()
        Me.rbSSP2000_300FPM = New System.Windows.Forms.RadioButton()
        Me.gbSSP2000ActiveHiLo = New System.Windows.Forms.GroupBox()
        Me.rbSSP2000ActiveHi = New System.Windows.Forms.RadioButton()
        Me.rbSSP2000ActiveLo = New System.Windows.Forms.RadioButton()
        Me.gbSSP2000PhaseAB = New System.Windows.Forms.GroupBox()
        Me.rbSSP2000PhaseA = New System.Windows.Forms.RadioButton()
        Me.rbSSP2000PhaseB = New System.Windows.Forms.RadioButton()
        Me.gbSSP2000OffState = New System.Windows.Forms.GroupBox()
        Me.rbSSP2KOpenOff = New System.Windows.Forms.RadioButton()
        Me.rbSSP2000Inverse = New System.Windows.Forms.RadioButton()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PagSetupMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoadDefaultSSP3000ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadDefaultSSP2000ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadDefaultPA300CNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadDefaultConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoadBlankSSP3000ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadBlankSSP2000ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadBlankPA300CNConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemOptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArjentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LegendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.legendLPXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntegrityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Small800X600ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Large1024X768ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScreenSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemOptionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshConnectionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.connToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestControlHeadConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommunicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.connectionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.RelayErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ActiveErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PhaseErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OffErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lbErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.pnlHelp.SuspendLayout()
        Me.gbButtonPanel.SuspendLayout()
        Me.plMain.SuspendLayout()
        Me.plVRButton.SuspendLayout()
        Me.tabCtrlPanel.SuspendLayout()
        Me.gbButtonConfig.SuspendLayout()
        Me.gbButtonControl.SuspendLayout()
        Me.gbButtonActive.SuspendLayout()
        Me.gbSWActivate.SuspendLayout()
        Me.TabLightBar.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbAuxLBFunct.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gbSMTypes.SuspendLayout()
        Me.GBSignalMaster.SuspendLayout()
        Me.gbRSigDim.SuspendLayout()
        Me.gbSigStep.SuspendLayout()
        Me.gbLRCO.SuspendLayout()
        Me.gbSSWSig.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.gbSirenSSP3000.SuspendLayout()
        Me.gbSiren.SuspendLayout()
        Me.gbSweepControl.SuspendLayout()
        Me.gbSirenControl.SuspendLayout()
        Me.gbSirenInputControl.SuspendLayout()
        Me.gbHornControl.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.gpRelay.SuspendLayout()
        Me.gbRelayFunct.SuspendLayout()
        Me.gbActiveHiLo.SuspendLayout()
        Me.gbPhaseAB.SuspendLayout()
        Me.gbOffState.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.gbExtRelayFunct.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabILSControl.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.gbILSFront.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.gbILSRearL.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.gbILSRearU.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.gbSpecSMFront.SuspendLayout()
        Me.gbSpecSMRear.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.gp2Relay.SuspendLayout()
        Me.gbSSP2000RelayFunct.SuspendLayout()
        Me.gbSSP2000ActiveHiLo.SuspendLayout()
        Me.gbSSP2000PhaseAB.SuspendLayout()
        Me.gbSSP2000OffState.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnFSLogo
        '
        Me.btnFSLogo.Location = New System.Drawing.Point(2, 2)
        Me.btnFSLogo.Name = "btnFSLogo"
        Me.btnFSLogo.Size = New System.Drawing.Size(186, 34)
        Me.btnFSLogo.Text = "Convergence Configuration"
        '
        'pbLogo
        '
        Me.pbLogo.Location = New System.Drawing.Point(192, 2)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(34, 34)
        '
        'pnlHelp
        '
        Me.pnlHelp.Controls.Add(Me.TextBox1)
        Me.pnlHelp.Controls.Add(Me.TextBox2)
        Me.pnlHelp.Location = New System.Drawing.Point(230, 0)
        Me.pnlHelp.Name = "pnlHelp"
        Me.pnlHelp.Size = New System.Drawing.Size(516, 39)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(0, 1)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(300, 37)
        Me.TextBox1.Text = ""
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(304, 1)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(212, 37)
        Me.TextBox2.Text = ""
        '
        'cmdMinimize
        '
        Me.cmdMinimize.Location = New System.Drawing.Point(752, 4)
        Me.cmdMinimize.Name = "cmdMinimize"
        Me.cmdMinimize.Size = New System.Drawing.Size(18, 16)
        Me.cmdMinimize.Text = "_"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(775, 4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(18, 16)
        Me.cmdClose.Text = "X"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem9, Me.ToolStripMenuItem1, Me.SystemToolStripMenuItem, Me.CommunicationToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 39)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        '
        'gbButtonPanel
        '
        Me.gbButtonPanel.Controls.Add(Me.plMain)
        Me.gbButtonPanel.Location = New System.Drawing.Point(0, 64)
        Me.gbButtonPanel.Name = "gbButtonPanel"
        Me.gbButtonPanel.Size = New System.Drawing.Size(130, 466)
        Me.gbButtonPanel.Text = "Control Head"
        '
        'plMain
        '
        Me.plMain.Controls.Add(Me.plVRButton)
        Me.plMain.Controls.Add(Me.btnAux1)
        Me.plMain.Controls.Add(Me.btnAux2)
        Me.plMain.Controls.Add(Me.btnAux3)
        Me.plMain.Controls.Add(Me.btnAux4)
        Me.plMain.Controls.Add(Me.btnInput1)
        Me.plMain.Controls.Add(Me.btnInput2)
        Me.plMain.Controls.Add(Me.btnInput3)
        Me.plMain.Controls.Add(Me.btnInput4)
        Me.plMain.Controls.Add(Me.btnHornRing)
        Me.plMain.Controls.Add(Me.btnParkDetect)
        Me.plMain.Location = New System.Drawing.Point(3, 16)
        Me.plMain.Name = "plMain"
        Me.plMain.Size = New System.Drawing.Size(124, 447)
        '
        'plVRButton
        '
        Me.plVRButton.Controls.Add(Me.btnSlideSW1)
        Me.plVRButton.Controls.Add(Me.btnSlideSW2)
        Me.plVRButton.Controls.Add(Me.btnSlideSW3)
        Me.plVRButton.Controls.Add(Me.btnSignalMaster)
        Me.plVRButton.Controls.Add(Me.btnWarn)
        Me.plVRButton.Controls.Add(Me.btnRelay1)
        Me.plVRButton.Controls.Add(Me.btnRelay2)
        Me.plVRButton.Controls.Add(Me.btnRelay3)
        Me.plVRButton.Controls.Add(Me.btnRelay4)
        Me.plVRButton.Controls.Add(Me.btnRelay5)
        Me.plVRButton.Controls.Add(Me.btnRelay6)
        Me.plVRButton.Controls.Add(Me.btnRelay7)
        Me.plVRButton.Controls.Add(Me.btnRelay8)
        Me.plVRButton.Controls.Add(Me.btnRelay9)
        Me.plVRButton.Controls.Add(Me.btnRelay10)
        Me.plVRButton.Controls.Add(Me.btnRelay11)
        Me.plVRButton.Controls.Add(Me.btnRelay12)
        Me.plVRButton.Controls.Add(Me.btnRelay13)
        Me.plVRButton.Controls.Add(Me.btnRelay14)
        Me.plVRButton.Controls.Add(Me.btnRelay15)
        Me.plVRButton.Location = New System.Drawing.Point(0, 0)
        Me.plVRButton.Name = "plVRButton"
        Me.plVRButton.Size = New System.Drawing.Size(124, 288)
        '
        'btnSlideSW1
        '
        Me.btnSlideSW1.Location = New System.Drawing.Point(2, 2)
        Me.btnSlideSW1.Name = "btnSlideSW1"
        Me.btnSlideSW1.Size = New System.Drawing.Size(39, 24)
        Me.btnSlideSW1.Text = "SW 1"
        '
        'btnSlideSW2
        '
        Me.btnSlideSW2.Location = New System.Drawing.Point(43, 2)
        Me.btnSlideSW2.Name = "btnSlideSW2"
        Me.btnSlideSW2.Size = New System.Drawing.Size(39, 24)
        Me.btnSlideSW2.Text = "SW 2"
        '
        'btnSlideSW3
        '
        Me.btnSlideSW3.Location = New System.Drawing.Point(84, 2)
        Me.btnSlideSW3.Name = "btnSlideSW3"
        Me.btnSlideSW3.Size = New System.Drawing.Size(38, 24)
        Me.btnSlideSW3.Text = "SW 3"
        '
        'btnSignalMaster
        '
        Me.btnSignalMaster.Location = New System.Drawing.Point(2, 28)
        Me.btnSignalMaster.Name = "btnSignalMaster"
        Me.btnSignalMaster.Size = New System.Drawing.Size(120, 24)
        Me.btnSignalMaster.Text = "Signal Master"
        '
        'btnWarn
        '
        Me.btnWarn.Location = New System.Drawing.Point(2, 54)
        Me.btnWarn.Name = "btnWarn"
        Me.btnWarn.Size = New System.Drawing.Size(120, 24)
        Me.btnWarn.Text = "Warn"
        '
        'btnRelay1
        '
        Me.btnRelay1.Location = New System.Drawing.Point(2, 80)
        Me.btnRelay1.Name = "btnRelay1"
        Me.btnRelay1.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay1.Text = "Relay 1"
        '
        'btnRelay2
        '
        Me.btnRelay2.Location = New System.Drawing.Point(63, 80)
        Me.btnRelay2.Name = "btnRelay2"
        Me.btnRelay2.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay2.Text = "Relay 2"
        '
        'btnRelay3
        '
        Me.btnRelay3.Location = New System.Drawing.Point(2, 106)
        Me.btnRelay3.Name = "btnRelay3"
        Me.btnRelay3.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay3.Text = "Relay 3"
        '
        'btnRelay4
        '
        Me.btnRelay4.Location = New System.Drawing.Point(63, 106)
        Me.btnRelay4.Name = "btnRelay4"
        Me.btnRelay4.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay4.Text = "Relay 4"
        '
        'btnRelay5
        '
        Me.btnRelay5.Location = New System.Drawing.Point(2, 132)
        Me.btnRelay5.Name = "btnRelay5"
        Me.btnRelay5.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay5.Text = "Relay 5"
        '
        'btnRelay6
        '
        Me.btnRelay6.Location = New System.Drawing.Point(63, 132)
        Me.btnRelay6.Name = "btnRelay6"
        Me.btnRelay6.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay6.Text = "Relay 6"
        '
        'btnRelay7
        '
        Me.btnRelay7.Location = New System.Drawing.Point(2, 158)
        Me.btnRelay7.Name = "btnRelay7"
        Me.btnRelay7.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay7.Text = "Relay 7"
        '
        'btnRelay8
        '
        Me.btnRelay8.Location = New System.Drawing.Point(63, 158)
        Me.btnRelay8.Name = "btnRelay8"
        Me.btnRelay8.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay8.Text = "Relay 8"
        '
        'btnRelay9
        '
        Me.btnRelay9.Location = New System.Drawing.Point(2, 184)
        Me.btnRelay9.Name = "btnRelay9"
        Me.btnRelay9.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay9.Text = "Relay 9"
        '
        'btnRelay10
        '
        Me.btnRelay10.Location = New System.Drawing.Point(63, 184)
        Me.btnRelay10.Name = "btnRelay10"
        Me.btnRelay10.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay10.Text = "Relay 10"
        '
        'btnRelay11
        '
        Me.btnRelay11.Location = New System.Drawing.Point(2, 210)
        Me.btnRelay11.Name = "btnRelay11"
        Me.btnRelay11.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay11.Text = "Relay 11"
        '
        'btnRelay12
        '
        Me.btnRelay12.Location = New System.Drawing.Point(63, 210)
        Me.btnRelay12.Name = "btnRelay12"
        Me.btnRelay12.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay12.Text = "Relay 12"
        '
        'btnRelay13
        '
        Me.btnRelay13.Location = New System.Drawing.Point(2, 236)
        Me.btnRelay13.Name = "btnRelay13"
        Me.btnRelay13.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay13.Text = "Relay 13"
        '
        'btnRelay14
        '
        Me.btnRelay14.Location = New System.Drawing.Point(63, 236)
        Me.btnRelay14.Name = "btnRelay14"
        Me.btnRelay14.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay14.Text = "Relay 14"
        '
        'btnRelay15
        '
        Me.btnRelay15.Location = New System.Drawing.Point(2, 262)
        Me.btnRelay15.Name = "btnRelay15"
        Me.btnRelay15.Size = New System.Drawing.Size(59, 24)
        Me.btnRelay15.Text = "Relay 15"
        '
        'btnAux1
        '
        Me.btnAux1.Location = New System.Drawing.Point(2, 290)
        Me.btnAux1.Name = "btnAux1"
        Me.btnAux1.Size = New System.Drawing.Size(59, 24)
        Me.btnAux1.Text = "Aux 1"
        '
        'btnAux2
        '
        Me.btnAux2.Location = New System.Drawing.Point(63, 290)
        Me.btnAux2.Name = "btnAux2"
        Me.btnAux2.Size = New System.Drawing.Size(59, 24)
        Me.btnAux2.Text = "Aux 2"
        '
        'btnAux3
        '
        Me.btnAux3.Location = New System.Drawing.Point(2, 316)
        Me.btnAux3.Name = "btnAux3"
        Me.btnAux3.Size = New System.Drawing.Size(59, 24)
        Me.btnAux3.Text = "Aux 3"
        '
        'btnAux4
        '
        Me.btnAux4.Location = New System.Drawing.Point(63, 316)
        Me.btnAux4.Name = "btnAux4"
        Me.btnAux4.Size = New System.Drawing.Size(59, 24)
        Me.btnAux4.Text = "Aux 4"
        '
        'btnInput1
        '
        Me.btnInput1.Location = New System.Drawing.Point(2, 342)
        Me.btnInput1.Name = "btnInput1"
        Me.btnInput1.Size = New System.Drawing.Size(59, 24)
        Me.btnInput1.Text = "Input 1"
        '
        'btnInput2
        '
        Me.btnInput2.Location = New System.Drawing.Point(63, 342)
        Me.btnInput2.Name = "btnInput2"
        Me.btnInput2.Size = New System.Drawing.Size(59, 24)
        Me.btnInput2.Text = "Input 2"
        '
        'btnInput3
        '
        Me.btnInput3.Location = New System.Drawing.Point(2, 368)
        Me.btnInput3.Name = "btnInput3"
        Me.btnInput3.Size = New System.Drawing.Size(59, 24)
        Me.btnInput3.Text = "Input 3"
        '
        'btnInput4
        '
        Me.btnInput4.Location = New System.Drawing.Point(63, 368)
        Me.btnInput4.Name = "btnInput4"
        Me.btnInput4.Size = New System.Drawing.Size(59, 24)
        Me.btnInput4.Text = "Input 4"
        '
        'btnHornRing
        '
        Me.btnHornRing.Location = New System.Drawing.Point(2, 394)
        Me.btnHornRing.Name = "btnHornRing"
        Me.btnHornRing.Size = New System.Drawing.Size(120, 24)
        Me.btnHornRing.Text = "Horn Ring"
        '
        'btnParkDetect
        '
        Me.btnParkDetect.Location = New System.Drawing.Point(2, 420)
        Me.btnParkDetect.Name = "btnParkDetect"
        Me.btnParkDetect.Size = New System.Drawing.Size(120, 24)
        Me.btnParkDetect.Text = "Park Detect"
        '
        'btnEsc
        '
        Me.btnEsc.Location = New System.Drawing.Point(2, 532)
        Me.btnEsc.Name = "btnEsc"
        Me.btnEsc.Size = New System.Drawing.Size(126, 24)
        Me.btnEsc.Text = "Cancel Changes"
        '
        'btnEndTesting
        '
        Me.btnEndTesting.Location = New System.Drawing.Point(2, 532)
        Me.btnEndTesting.Name = "btnEndTesting"
        Me.btnEndTesting.Size = New System.Drawing.Size(126, 24)
        Me.btnEndTesting.Text = "End Testing"
        Me.btnEndTesting.Visible = False
        '
        'txtConnection
        '
        Me.txtConnection.Location = New System.Drawing.Point(2, 558)
        Me.txtConnection.Name = "txtConnection"
        Me.txtConnection.Size = New System.Drawing.Size(126, 20)
        Me.txtConnection.Text = ""
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(2, 582)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(126, 14)
        '
        'tabCtrlPanel
        '
        Me.tabCtrlPanel.Controls.Add(Me.gbButtonConfig)
        Me.tabCtrlPanel.Controls.Add(Me.gbButtonControl)
        Me.tabCtrlPanel.Controls.Add(Me.gbButtonActive)
        Me.tabCtrlPanel.Controls.Add(Me.TabLightBar)
        Me.tabCtrlPanel.Location = New System.Drawing.Point(132, 64)
        Me.tabCtrlPanel.Name = "tabCtrlPanel"
        Me.tabCtrlPanel.Size = New System.Drawing.Size(668, 536)
        '
        'gbButtonConfig
        '
        Me.gbButtonConfig.Controls.Add(Me.BtnCfgView)
        Me.gbButtonConfig.Location = New System.Drawing.Point(0, 0)
        Me.gbButtonConfig.Name = "gbButtonConfig"
        Me.gbButtonConfig.Size = New System.Drawing.Size(430, 146)
        Me.gbButtonConfig.Text = "Button Configuration"
        '
        'BtnCfgView
        '
        Me.BtnCfgView.Location = New System.Drawing.Point(6, 16)
        Me.BtnCfgView.Name = "BtnCfgView"
        Me.BtnCfgView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9})
        Me.BtnCfgView.Size = New System.Drawing.Size(418, 124)
        '
        'gbButtonControl
        '
        Me.gbButtonControl.Controls.Add(Me.rbMomentary)
        Me.gbButtonControl.Controls.Add(Me.rbPushOffOn)
        Me.gbButtonControl.Controls.Add(Me.rbExclusive)
        Me.gbButtonControl.Controls.Add(Me.rbAdvanced)
        Me.gbButtonControl.Controls.Add(Me.rbTimer)
        Me.gbButtonControl.Controls.Add(Me.rbSecurityTimer)
        Me.gbButtonControl.Controls.Add(Me.rbIgnTimer)
        Me.gbButtonControl.Controls.Add(Me.cmbTimer)
        Me.gbButtonControl.Controls.Add(Me.lblIgnTimer)
        Me.gbButtonControl.Location = New System.Drawing.Point(434, 0)
        Me.gbButtonControl.Name = "gbButtonControl"
        Me.gbButtonControl.Size = New System.Drawing.Size(234, 146)
        '
        'rbMomentary
        '
        Me.rbMomentary.Location = New System.Drawing.Point(4, 6)
        Me.rbMomentary.Name = "rbMomentary"
        Me.rbMomentary.Size = New System.Drawing.Size(110, 17)
        Me.rbMomentary.Text = "Momentary"
        '
        'rbPushOffOn
        '
        Me.rbPushOffOn.Location = New System.Drawing.Point(4, 28)
        Me.rbPushOffOn.Name = "rbPushOffOn"
        Me.rbPushOffOn.Size = New System.Drawing.Size(110, 17)
        Me.rbPushOffOn.Text = "Push On/Off"
        '
        'rbExclusive
        '
        Me.rbExclusive.Location = New System.Drawing.Point(4, 50)
        Me.rbExclusive.Name = "rbExclusive"
        Me.rbExclusive.Size = New System.Drawing.Size(110, 17)
        Me.rbExclusive.Text = "Exclusive"
        Me.rbExclusive.Visible = False
        '
        'rbAdvanced
        '
        Me.rbAdvanced.Location = New System.Drawing.Point(4, 72)
        Me.rbAdvanced.Name = "rbAdvanced"
        Me.rbAdvanced.Size = New System.Drawing.Size(110, 17)
        Me.rbAdvanced.Text = "Advanced"
        Me.rbAdvanced.Visible = False
        '
        'rbTimer
        '
        Me.rbTimer.Location = New System.Drawing.Point(118, 6)
        Me.rbTimer.Name = "rbTimer"
        Me.rbTimer.Size = New System.Drawing.Size(112, 17)
        Me.rbTimer.Text = "Timer"
        '
        'rbSecurityTimer
        '
        Me.rbSecurityTimer.Location = New System.Drawing.Point(118, 28)
        Me.rbSecurityTimer.Name = "rbSecurityTimer"
        Me.rbSecurityTimer.Size = New System.Drawing.Size(112, 17)
        Me.rbSecurityTimer.Text = "Security Timer"
        '
        'rbIgnTimer
        '
        Me.rbIgnTimer.Location = New System.Drawing.Point(118, 50)
        Me.rbIgnTimer.Name = "rbIgnTimer"
        Me.rbIgnTimer.Size = New System.Drawing.Size(112, 17)
        Me.rbIgnTimer.Text = "Ignition Timer"
        Me.rbIgnTimer.Visible = False
        '
        'cmbTimer
        '
        Me.cmbTimer.Location = New System.Drawing.Point(118, 74)
        Me.cmbTimer.Name = "cmbTimer"
        Me.cmbTimer.Size = New System.Drawing.Size(112, 21)
        '
        'lblIgnTimer
        '
        Me.lblIgnTimer.Location = New System.Drawing.Point(4, 100)
        Me.lblIgnTimer.Name = "lblIgnTimer"
        Me.lblIgnTimer.Size = New System.Drawing.Size(226, 17)
        Me.lblIgnTimer.Text = "Time after the ignition is turned off"
        Me.lblIgnTimer.Visible = False
        '
        'gbButtonActive
        '
        Me.gbButtonActive.Controls.Add(Me.btn1)
        Me.gbButtonActive.Controls.Add(Me.btn2)
        Me.gbButtonActive.Controls.Add(Me.btn3)
        Me.gbButtonActive.Controls.Add(Me.btn4)
        Me.gbButtonActive.Controls.Add(Me.btn5)
        Me.gbButtonActive.Controls.Add(Me.btn14)
        Me.gbButtonActive.Controls.Add(Me.btn15)
        Me.gbButtonActive.Controls.Add(Me.gbSWActivate)
        Me.gbButtonActive.Location = New System.Drawing.Point(434, 0)
        Me.gbButtonActive.Name = "gbButtonActive"
        Me.gbButtonActive.Size = New System.Drawing.Size(234, 146)
        Me.gbButtonActive.Text = "Active Buttons"
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.Red
        Me.btn1.Location = New System.Drawing.Point(6, 18)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(42, 24)
        Me.btn1.Text = "1"
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.Red
        Me.btn2.Location = New System.Drawing.Point(51, 18)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(42, 24)
        Me.btn2.Text = "2"
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.Red
        Me.btn3.Location = New System.Drawing.Point(96, 18)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(42, 24)
        Me.btn3.Text = "3"
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.Red
        Me.btn4.Location = New System.Drawing.Point(141, 18)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(42, 24)
        Me.btn4.Text = "4"
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.Red
        Me.btn5.Location = New System.Drawing.Point(186, 18)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(42, 24)
        Me.btn5.Text = "5"
        '
        'btn14
        '
        Me.btn14.BackColor = System.Drawing.Color.Red
        Me.btn14.Location = New System.Drawing.Point(6, 46)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(42, 24)
        Me.btn14.Text = "14"
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.Red
        Me.btn15.Location = New System.Drawing.Point(51, 46)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(42, 24)
        Me.btn15.Text = "15"
        '
        'gbSWActivate
        '
        Me.gbSWActivate.Controls.Add(Me.btnSW1)
        Me.gbSWActivate.Controls.Add(Me.btnSW2)
        Me.gbSWActivate.Controls.Add(Me.btnSW3)
        Me.gbSWActivate.Location = New System.Drawing.Point(6, 76)
        Me.gbSWActivate.Name = "gbSWActivate"
        Me.gbSWActivate.Size = New System.Drawing.Size(222, 62)
        Me.gbSWActivate.Text = "Active Slide Switch"
        Me.gbSWActivate.Visible = False
        '
        'btnSW1
        '
        Me.btnSW1.BackColor = System.Drawing.Color.Red
        Me.btnSW1.Location = New System.Drawing.Point(8, 22)
        Me.btnSW1.Name = "btnSW1"
        Me.btnSW1.Size = New System.Drawing.Size(66, 28)
        Me.btnSW1.Text = "Slide 1"
        '
        'btnSW2
        '
        Me.btnSW2.BackColor = System.Drawing.Color.Red
        Me.btnSW2.Location = New System.Drawing.Point(78, 22)
        Me.btnSW2.Name = "btnSW2"
        Me.btnSW2.Size = New System.Drawing.Size(66, 28)
        Me.btnSW2.Text = "Slide 2"
        '
        'btnSW3
        '
        Me.btnSW3.BackColor = System.Drawing.Color.Red
        Me.btnSW3.Location = New System.Drawing.Point(148, 22)
        Me.btnSW3.Name = "btnSW3"
        Me.btnSW3.Size = New System.Drawing.Size(66, 28)
        Me.btnSW3.Text = "Slide 3"
        '
        'TabLightBar
        '
        Me.TabLightBar.Controls.Add(Me.TabPage1)
        Me.TabLightBar.Controls.Add(Me.TabPage2)
        Me.TabLightBar.Controls.Add(Me.TabPage3)
        Me.TabLightBar.Controls.Add(Me.TabPage4)
        Me.TabLightBar.Controls.Add(Me.TabPage5)
        Me.TabLightBar.Controls.Add(Me.TabPage6)
        Me.TabLightBar.Controls.Add(Me.TabPage7)
        Me.TabLightBar.Controls.Add(Me.TabPage8)
        Me.TabLightBar.Location = New System.Drawing.Point(0, 148)
        Me.TabLightBar.Name = "TabLightBar"
        Me.TabLightBar.Size = New System.Drawing.Size(668, 388)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblLightBar)
        Me.TabPage1.Controls.Add(Me.cmbLBControl)
        Me.TabPage1.Controls.Add(Me.gbAuxLBFunct)
        Me.TabPage1.Controls.Add(Me.cbWhiteCutOff)
        Me.TabPage1.Controls.Add(Me.txtWhiteLightOff)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(660, 362)
        Me.TabPage1.Text = "Lightbar"
        '
        'lblLightBar
        '
        Me.lblLightBar.Location = New System.Drawing.Point(8, 10)
        Me.lblLightBar.Name = "lblLightBar"
        Me.lblLightBar.Size = New System.Drawing.Size(100, 17)
        Me.lblLightBar.Text = "Select Lightbar"
        '
        'cmbLBControl
        '
        Me.cmbLBControl.Items.AddRange(New Object() {"None", "Arjent", "Legend", "Legend LPX", "Integrity", "Valor", "Vision", "Navigator"})
        Me.cmbLBControl.Location = New System.Drawing.Point(110, 6)
        Me.cmbLBControl.Name = "cmbLBControl"
        Me.cmbLBControl.Size = New System.Drawing.Size(160, 21)
        '
        'gbAuxLBFunct
        '
        Me.gbAuxLBFunct.Controls.Add(Me.cmbPatternLB)
        Me.gbAuxLBFunct.Controls.Add(Me.cmbPatternIN)
        Me.gbAuxLBFunct.Controls.Add(Me.cbTD)
        Me.gbAuxLBFunct.Controls.Add(Me.cbFlashingHalogen)
        Me.gbAuxLBFunct.Controls.Add(Me.cbLeftAlley)
        Me.gbAuxLBFunct.Controls.Add(Me.cbRightAlley)
        Me.gbAuxLBFunct.Controls.Add(Me.cbSteadyBurn)
        Me.gbAuxLBFunct.Controls.Add(Me.cbFrontCutOff)
        Me.gbAuxLBFunct.Controls.Add(Me.cbRearCutOff)
        Me.gbAuxLBFunct.Controls.Add(Me.cbDimmingLB)
        Me.gbAuxLBFunct.Controls.Add(Me.cbAutoDim)
        Me.gbAuxLBFunct.Controls.Add(Me.cbCruiseLight)
        Me.gbAuxLBFunct.Controls.Add(Me.cbCruiseLightII)
        Me.gbAuxLBFunct.Controls.Add(Me.cbWorkLight)
        Me.gbAuxLBFunct.Controls.Add(Me.cbJogLeft)
        Me.gbAuxLBFunct.Controls.Add(Me.cbJogRight)
        Me.gbAuxLBFunct.Controls.Add(Me.cbSceneLight)
        Me.gbAuxLBFunct.Controls.Add(Me.cbSceneL)
        Me.gbAuxLBFunct.Controls.Add(Me.cbSceneR)
        Me.gbAuxLBFunct.Controls.Add(Me.cbRearScene)
        Me.gbAuxLBFunct.Controls.Add(Me.cbDSCutoff)
        Me.gbAuxLBFunct.Controls.Add(Me.cbPSCutoff)
        Me.gbAuxLBFunct.Location = New System.Drawing.Point(3, 34)
        Me.gbAuxLBFunct.Name = "gbAuxLBFunct"
        Me.gbAuxLBFunct.Size = New System.Drawing.Size(642, 250)
        Me.gbAuxLBFunct.Text = "Select LightBar Pattern"
        '
        'cmbPatternLB
        '
        Me.cmbPatternLB.Items.AddRange(New Object() {"None", "Lightbar Pattern 1", "Lightbar Pattern 2", "Lightbar Pattern 3", "Lightbar Pattern 4", "Lightbar Pattern 5", "Lightbar Pattern 6", "Lightbar Pattern 7", "Lightbar Pattern 8", "Lightbar Pattern 9", "Lightbar Pattern 10", "Lightbar Pattern 11", "Lightbar Pattern 12", "Lightbar Pattern 13", "Lightbar Pattern 14", "Lightbar Pattern 15", "Lightbar Pattern 16", "Lightbar Pattern 17", "Lightbar Pattern 18", "Lightbar Pattern 19", "Lightbar Pattern 20", "Lightbar Pattern 21", "Lightbar Pattern 22", "Lightbar Pattern 23", "Lightbar Pattern 24", "Lightbar Pattern 25", "Lightbar Pattern 26", "Lightbar Pattern 27", "Lightbar Pattern 28"})
        Me.cmbPatternLB.Location = New System.Drawing.Point(10, 20)
        Me.cmbPatternLB.Name = "cmbPatternLB"
        Me.cmbPatternLB.Size = New System.Drawing.Size(220, 21)
        '
        'cmbPatternIN
        '
        Me.cmbPatternIN.Items.AddRange(New Object() {"None", "Intersection Pattern 1", "Intersection Pattern 2", "Intersection Pattern 3", "Intersection Pattern 4", "Intersection Pattern 5", "Intersection Pattern 6", "Intersection Pattern 7", "Intersection Pattern 8", "Intersection Pattern 9", "Intersection Pattern 10", "Intersection Pattern 11", "Intersection Pattern 12", "Intersection Pattern 13", "Intersection Pattern 14", "Intersection Pattern 15", "Intersection Pattern 16", "Intersection Pattern 17", "Intersection Pattern 18", "Intersection Pattern 19", "Intersection Pattern 20", "Intersection Pattern 21", "Intersection Pattern 22", "Intersection Pattern 23", "Intersection Pattern 24", "Intersection Pattern 25", "Intersection Pattern 26", "Intersection Pattern 27", "Intersection Pattern 28"})
        Me.cmbPatternIN.Location = New System.Drawing.Point(10, 20)
        Me.cmbPatternIN.Name = "cmbPatternIN"
        Me.cmbPatternIN.Size = New System.Drawing.Size(220, 21)
        '
        'cbTD
        '
        Me.cbTD.Location = New System.Drawing.Point(10, 54)
        Me.cbTD.Name = "cbTD"
        Me.cbTD.Size = New System.Drawing.Size(190, 17)
        Me.cbTD.Text = "Takedowns"
        '
        'cbFlashingHalogen
        '
        Me.cbFlashingHalogen.Location = New System.Drawing.Point(10, 80)
        Me.cbFlashingHalogen.Name = "cbFlashingHalogen"
        Me.cbFlashingHalogen.Size = New System.Drawing.Size(190, 17)
        Me.cbFlashingHalogen.Text = "Flash Takedown/Alley"
        '
        'cbLeftAlley
        '
        Me.cbLeftAlley.Location = New System.Drawing.Point(10, 106)
        Me.cbLeftAlley.Name = "cbLeftAlley"
        Me.cbLeftAlley.Size = New System.Drawing.Size(190, 17)
        Me.cbLeftAlley.Text = "Left Alley"
        '
        'cbRightAlley
        '
        Me.cbRightAlley.Location = New System.Drawing.Point(10, 132)
        Me.cbRightAlley.Name = "cbRightAlley"
        Me.cbRightAlley.Size = New System.Drawing.Size(190, 17)
        Me.cbRightAlley.Text = "Right Alley"
        '
        'cbSteadyBurn
        '
        Me.cbSteadyBurn.Location = New System.Drawing.Point(10, 158)
        Me.cbSteadyBurn.Name = "cbSteadyBurn"
        Me.cbSteadyBurn.Size = New System.Drawing.Size(190, 17)
        Me.cbSteadyBurn.Text = "Steady Burn"
        '
        'cbFrontCutOff
        '
        Me.cbFrontCutOff.Location = New System.Drawing.Point(10, 184)
        Me.cbFrontCutOff.Name = "cbFrontCutOff"
        Me.cbFrontCutOff.Size = New System.Drawing.Size(190, 17)
        Me.cbFrontCutOff.Text = "Front Light Cutoff"
        '
        'cbRearCutOff
        '
        Me.cbRearCutOff.Location = New System.Drawing.Point(10, 210)
        Me.cbRearCutOff.Name = "cbRearCutOff"
        Me.cbRearCutOff.Size = New System.Drawing.Size(190, 17)
        Me.cbRearCutOff.Text = "Rear Light Cutoff"
        '
        'cbDimmingLB
        '
        Me.cbDimmingLB.Location = New System.Drawing.Point(220, 54)
        Me.cbDimmingLB.Name = "cbDimmingLB"
        Me.cbDimmingLB.Size = New System.Drawing.Size(190, 17)
        Me.cbDimmingLB.Text = "Dimming"
        '
        'cbAutoDim
        '
        Me.cbAutoDim.Enabled = False
        Me.cbAutoDim.Location = New System.Drawing.Point(220, 80)
        Me.cbAutoDim.Name = "cbAutoDim"
        Me.cbAutoDim.Size = New System.Drawing.Size(190, 17)
        Me.cbAutoDim.Text = "Auto Dim Enable"
        '
        'cbCruiseLight
        '
        Me.cbCruiseLight.Location = New System.Drawing.Point(220, 106)
        Me.cbCruiseLight.Name = "cbCruiseLight"
        Me.cbCruiseLight.Size = New System.Drawing.Size(190, 17)
        Me.cbCruiseLight.Text = "Cruise Light"
        '
        'cbCruiseLightII
        '
        Me.cbCruiseLightII.Location = New System.Drawing.Point(220, 132)
        Me.cbCruiseLightII.Name = "cbCruiseLightII"
        Me.cbCruiseLightII.Size = New System.Drawing.Size(190, 17)
        Me.cbCruiseLightII.Text = "Cruise Light II"
        '
        'cbWorkLight
        '
        Me.cbWorkLight.Location = New System.Drawing.Point(220, 158)
        Me.cbWorkLight.Name = "cbWorkLight"
        Me.cbWorkLight.Size = New System.Drawing.Size(190, 17)
        Me.cbWorkLight.Text = "Work Light"
        '
        'cbJogLeft
        '
        Me.cbJogLeft.Location = New System.Drawing.Point(220, 184)
        Me.cbJogLeft.Name = "cbJogLeft"
        Me.cbJogLeft.Size = New System.Drawing.Size(190, 17)
        Me.cbJogLeft.Text = "Jog Left"
        '
        'cbJogRight
        '
        Me.cbJogRight.Location = New System.Drawing.Point(220, 210)
        Me.cbJogRight.Name = "cbJogRight"
        Me.cbJogRight.Size = New System.Drawing.Size(190, 17)
        Me.cbJogRight.Text = "Jog Right"
        '
        'cbSceneLight
        '
        Me.cbSceneLight.Location = New System.Drawing.Point(430, 54)
        Me.cbSceneLight.Name = "cbSceneLight"
        Me.cbSceneLight.Size = New System.Drawing.Size(200, 17)
        Me.cbSceneLight.Text = "Scene Light"
        '
        'cbSceneL
        '
        Me.cbSceneL.Location = New System.Drawing.Point(430, 80)
        Me.cbSceneL.Name = "cbSceneL"
        Me.cbSceneL.Size = New System.Drawing.Size(200, 17)
        Me.cbSceneL.Text = "Scene Left"
        '
        'cbSceneR
        '
        Me.cbSceneR.Location = New System.Drawing.Point(430, 106)
        Me.cbSceneR.Name = "cbSceneR"
        Me.cbSceneR.Size = New System.Drawing.Size(200, 17)
        Me.cbSceneR.Text = "Scene Right"
        '
        'cbRearScene
        '
        Me.cbRearScene.Location = New System.Drawing.Point(430, 132)
        Me.cbRearScene.Name = "cbRearScene"
        Me.cbRearScene.Size = New System.Drawing.Size(200, 17)
        Me.cbRearScene.Text = "Rear Scene"
        '
        'cbDSCutoff
        '
        Me.cbDSCutoff.Location = New System.Drawing.Point(430, 158)
        Me.cbDSCutoff.Name = "cbDSCutoff"
        Me.cbDSCutoff.Size = New System.Drawing.Size(200, 17)
        Me.cbDSCutoff.Text = "Driver Side End Cutoff"
        '
        'cbPSCutoff
        '
        Me.cbPSCutoff.Location = New System.Drawing.Point(430, 184)
        Me.cbPSCutoff.Name = "cbPSCutoff"
        Me.cbPSCutoff.Size = New System.Drawing.Size(200, 17)
        Me.cbPSCutoff.Text = "Passenger Side End Cutoff"
        '
        'cbWhiteCutOff
        '
        Me.cbWhiteCutOff.AutoCheck = False
        Me.cbWhiteCutOff.Location = New System.Drawing.Point(10, 294)
        Me.cbWhiteCutOff.Name = "cbWhiteCutOff"
        Me.cbWhiteCutOff.Size = New System.Drawing.Size(190, 17)
        Me.cbWhiteCutOff.Text = "White Light Cutoff"
        Me.cbWhiteCutOff.Visible = False
        '
        'txtWhiteLightOff
        '
        Me.txtWhiteLightOff.Location = New System.Drawing.Point(10, 314)
        Me.txtWhiteLightOff.Multiline = True
        Me.txtWhiteLightOff.Name = "txtWhiteLightOff"
        Me.txtWhiteLightOff.ReadOnly = True
        Me.txtWhiteLightOff.Size = New System.Drawing.Size(300, 40)
        Me.txtWhiteLightOff.Text = "Turns the white lights off while this input is active."
        Me.txtWhiteLightOff.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gbSMTypes)
        Me.TabPage2.Controls.Add(Me.GBSignalMaster)
        Me.TabPage2.Controls.Add(Me.gbRSigDim)
        Me.TabPage2.Controls.Add(Me.gbSigStep)
        Me.TabPage2.Controls.Add(Me.gbLRCO)
        Me.TabPage2.Controls.Add(Me.gbSSWSig)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(660, 362)
        Me.TabPage2.Text = "Signal Master"
        '
        'gbSMTypes
        '
        Me.gbSMTypes.Controls.Add(Me.cbRSMLightbar)
        Me.gbSMTypes.Controls.Add(Me.cbFSMLightbar)
        Me.gbSMTypes.Controls.Add(Me.cbSpectraLUXSMF)
        Me.gbSMTypes.Controls.Add(Me.cbSpectraLUXSMR)
        Me.gbSMTypes.Controls.Add(Me.cbRSMILSUpper)
        Me.gbSMTypes.Controls.Add(Me.cbRSMILSLower)
        Me.gbSMTypes.Controls.Add(Me.cbRSMDiscrete)
        Me.gbSMTypes.Controls.Add(Me.cbRSMDiscret8HD)
        Me.gbSMTypes.Controls.Add(Me.cbRSMDiscret6HD)
        Me.gbSMTypes.Controls.Add(Me.cbLatitude)
        Me.gbSMTypes.Controls.Add(Me.cbLatitudeII)
        Me.gbSMTypes.Location = New System.Drawing.Point(3, 3)
        Me.gbSMTypes.Name = "gbSMTypes"
        Me.gbSMTypes.Size = New System.Drawing.Size(190, 250)
        Me.gbSMTypes.Text = "Signal Master"
        '
        'cbRSMLightbar
        '
        Me.cbRSMLightbar.Location = New System.Drawing.Point(8, 18)
        Me.cbRSMLightbar.Name = "cbRSMLightbar"
        Me.cbRSMLightbar.Size = New System.Drawing.Size(176, 17)
        Me.cbRSMLightbar.Text = "Rear Lightbar"
        '
        'cbFSMLightbar
        '
        Me.cbFSMLightbar.Location = New System.Drawing.Point(8, 38)
        Me.cbFSMLightbar.Name = "cbFSMLightbar"
        Me.cbFSMLightbar.Size = New System.Drawing.Size(176, 17)
        Me.cbFSMLightbar.Text = "Front Lightbar"
        '
        'cbSpectraLUXSMF
        '
        Me.cbSpectraLUXSMF.Location = New System.Drawing.Point(8, 58)
        Me.cbSpectraLUXSMF.Name = "cbSpectraLUXSMF"
        Me.cbSpectraLUXSMF.Size = New System.Drawing.Size(176, 17)
        Me.cbSpectraLUXSMF.Text = "Front CN SignalMaster"
        '
        'cbSpectraLUXSMR
        '
        Me.cbSpectraLUXSMR.Location = New System.Drawing.Point(8, 78)
        Me.cbSpectraLUXSMR.Name = "cbSpectraLUXSMR"
        Me.cbSpectraLUXSMR.Size = New System.Drawing.Size(176, 17)
        Me.cbSpectraLUXSMR.Text = "Rear CN SignalMaster"
        '
        'cbRSMILSUpper
        '
        Me.cbRSMILSUpper.Location = New System.Drawing.Point(8, 98)
        Me.cbRSMILSUpper.Name = "cbRSMILSUpper"
        Me.cbRSMILSUpper.Size = New System.Drawing.Size(176, 17)
        Me.cbRSMILSUpper.Text = "Rear Upper ILS"
        '
        'cbRSMILSLower
        '
        Me.cbRSMILSLower.Location = New System.Drawing.Point(8, 118)
        Me.cbRSMILSLower.Name = "cbRSMILSLower"
        Me.cbRSMILSLower.Size = New System.Drawing.Size(176, 17)
        Me.cbRSMILSLower.Text = "Rear Lower ILS"
        '
        'cbRSMDiscrete
        '
        Me.cbRSMDiscrete.Location = New System.Drawing.Point(8, 138)
        Me.cbRSMDiscrete.Name = "cbRSMDiscrete"
        Me.cbRSMDiscrete.Size = New System.Drawing.Size(176, 17)
        Me.cbRSMDiscrete.Text = "Rear External Discrete"
        '
        'cbRSMDiscret8HD
        '
        Me.cbRSMDiscret8HD.Location = New System.Drawing.Point(24, 158)
        Me.cbRSMDiscret8HD.Name = "cbRSMDiscret8HD"
        Me.cbRSMDiscret8HD.Size = New System.Drawing.Size(160, 17)
        Me.cbRSMDiscret8HD.Text = "8-Head Discrete"
        '
        'cbRSMDiscret6HD
        '
        Me.cbRSMDiscret6HD.Location = New System.Drawing.Point(24, 178)
        Me.cbRSMDiscret6HD.Name = "cbRSMDiscret6HD"
        Me.cbRSMDiscret6HD.Size = New System.Drawing.Size(160, 17)
        Me.cbRSMDiscret6HD.Text = "6-Head Discrete"
        '
        'cbLatitude
        '
        Me.cbLatitude.Location = New System.Drawing.Point(8, 204)
        Me.cbLatitude.Name = "cbLatitude"
        Me.cbLatitude.Size = New System.Drawing.Size(176, 17)
        Me.cbLatitude.Text = "Latitude"
        Me.cbLatitude.Visible = False
        '
        'cbLatitudeII
        '
        Me.cbLatitudeII.Location = New System.Drawing.Point(8, 224)
        Me.cbLatitudeII.Name = "cbLatitudeII"
        Me.cbLatitudeII.Size = New System.Drawing.Size(176, 17)
        Me.cbLatitudeII.Text = "Latitude W/Flashing Ends"
        Me.cbLatitudeII.Visible = False
        '
        'GBSignalMaster
        '
        Me.GBSignalMaster.Controls.Add(Me.lblRSAEWarn)
        Me.GBSignalMaster.Controls.Add(Me.lblNonRSAEWarn)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn1)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn2)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn3)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn4)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn5)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn6)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn7)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn8)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn9)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn10)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn11)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn12)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn13)
        Me.GBSignalMaster.Controls.Add(Me.cbRWarn14)
        Me.GBSignalMaster.Controls.Add(Me.cbSplitLeft)
        Me.GBSignalMaster.Controls.Add(Me.cbSplitRight)
        Me.GBSignalMaster.Enabled = False
        Me.GBSignalMaster.Location = New System.Drawing.Point(198, 3)
        Me.GBSignalMaster.Name = "GBSignalMaster"
        Me.GBSignalMaster.Size = New System.Drawing.Size(300, 196)
        Me.GBSignalMaster.Text = "Warn Steps"
        '
        'lblRSAEWarn
        '
        Me.lblRSAEWarn.Location = New System.Drawing.Point(8, 18)
        Me.lblRSAEWarn.Name = "lblRSAEWarn"
        Me.lblRSAEWarn.Size = New System.Drawing.Size(140, 17)
        Me.lblRSAEWarn.Text = "SAE"
        '
        'lblNonRSAEWarn
        '
        Me.lblNonRSAEWarn.Location = New System.Drawing.Point(152, 18)
        Me.lblNonRSAEWarn.Name = "lblNonRSAEWarn"
        Me.lblNonRSAEWarn.Size = New System.Drawing.Size(140, 17)
        Me.lblNonRSAEWarn.Text = "Non-SAE"
        '
        'cbRWarn1
        '
        Me.cbRWarn1.Location = New System.Drawing.Point(8, 36)
        Me.cbRWarn1.Name = "cbRWarn1"
        Me.cbRWarn1.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn1.Text = "Warn Step 1"
        '
        'cbRWarn2
        '
        Me.cbRWarn2.Location = New System.Drawing.Point(8, 56)
        Me.cbRWarn2.Name = "cbRWarn2"
        Me.cbRWarn2.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn2.Text = "Warn Step 2"
        '
        'cbRWarn3
        '
        Me.cbRWarn3.Location = New System.Drawing.Point(8, 76)
        Me.cbRWarn3.Name = "cbRWarn3"
        Me.cbRWarn3.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn3.Text = "Warn Step 3"
        '
        'cbRWarn4
        '
        Me.cbRWarn4.Location = New System.Drawing.Point(8, 96)
        Me.cbRWarn4.Name = "cbRWarn4"
        Me.cbRWarn4.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn4.Text = "Warn Step 4"
        '
        'cbRWarn5
        '
        Me.cbRWarn5.Location = New System.Drawing.Point(8, 116)
        Me.cbRWarn5.Name = "cbRWarn5"
        Me.cbRWarn5.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn5.Text = "Warn Step 5"
        '
        'cbRWarn6
        '
        Me.cbRWarn6.Location = New System.Drawing.Point(8, 136)
        Me.cbRWarn6.Name = "cbRWarn6"
        Me.cbRWarn6.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn6.Text = "Warn Step 6"
        '
        'cbRWarn7
        '
        Me.cbRWarn7.Location = New System.Drawing.Point(8, 156)
        Me.cbRWarn7.Name = "cbRWarn7"
        Me.cbRWarn7.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn7.Text = "Warn Step 7"
        '
        'cbRWarn8
        '
        Me.cbRWarn8.Location = New System.Drawing.Point(152, 36)
        Me.cbRWarn8.Name = "cbRWarn8"
        Me.cbRWarn8.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn8.Text = "Warn Step 8"
        '
        'cbRWarn9
        '
        Me.cbRWarn9.Location = New System.Drawing.Point(152, 56)
        Me.cbRWarn9.Name = "cbRWarn9"
        Me.cbRWarn9.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn9.Text = "Warn Step 9"
        '
        'cbRWarn10
        '
        Me.cbRWarn10.Location = New System.Drawing.Point(152, 76)
        Me.cbRWarn10.Name = "cbRWarn10"
        Me.cbRWarn10.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn10.Text = "Warn Step 10"
        '
        'cbRWarn11
        '
        Me.cbRWarn11.Location = New System.Drawing.Point(152, 96)
        Me.cbRWarn11.Name = "cbRWarn11"
        Me.cbRWarn11.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn11.Text = "Warn Step 11"
        '
        'cbRWarn12
        '
        Me.cbRWarn12.Location = New System.Drawing.Point(152, 116)
        Me.cbRWarn12.Name = "cbRWarn12"
        Me.cbRWarn12.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn12.Text = "Warn Step 12"
        '
        'cbRWarn13
        '
        Me.cbRWarn13.Location = New System.Drawing.Point(152, 136)
        Me.cbRWarn13.Name = "cbRWarn13"
        Me.cbRWarn13.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn13.Text = "Warn Step 13"
        '
        'cbRWarn14
        '
        Me.cbRWarn14.Location = New System.Drawing.Point(152, 156)
        Me.cbRWarn14.Name = "cbRWarn14"
        Me.cbRWarn14.Size = New System.Drawing.Size(140, 17)
        Me.cbRWarn14.Text = "Warn Step 14"
        '
        'cbSplitLeft
        '
        Me.cbSplitLeft.Location = New System.Drawing.Point(8, 174)
        Me.cbSplitLeft.Name = "cbSplitLeft"
        Me.cbSplitLeft.Size = New System.Drawing.Size(140, 17)
        Me.cbSplitLeft.Text = "Split Left"
        '
        'cbSplitRight
        '
        Me.cbSplitRight.Location = New System.Drawing.Point(152, 174)
        Me.cbSplitRight.Name = "cbSplitRight"
        Me.cbSplitRight.Size = New System.Drawing.Size(140, 17)
        Me.cbSplitRight.Text = "Split Right"
        '
        'gbRSigDim
        '
        Me.gbRSigDim.Controls.Add(Me.cbRFast)
        Me.gbRSigDim.Controls.Add(Me.cbRLowPower)
        Me.gbRSigDim.Enabled = False
        Me.gbRSigDim.Location = New System.Drawing.Point(198, 204)
        Me.gbRSigDim.Name = "gbRSigDim"
        Me.gbRSigDim.Size = New System.Drawing.Size(300, 46)
        Me.gbRSigDim.Text = "Rear Signal Dim"
        '
        'cbRFast
        '
        Me.cbRFast.Location = New System.Drawing.Point(8, 20)
        Me.cbRFast.Name = "cbRFast"
        Me.cbRFast.Size = New System.Drawing.Size(140, 17)
        Me.cbRFast.Text = "Fast"
        '
        'cbRLowPower
        '
        Me.cbRLowPower.Location = New System.Drawing.Point(152, 20)
        Me.cbRLowPower.Name = "cbRLowPower"
        Me.cbRLowPower.Size = New System.Drawing.Size(140, 17)
        Me.cbRLowPower.Text = "Low Power"
        '
        'gbSigStep
        '
        Me.gbSigStep.Controls.Add(Me.Label1)
        Me.gbSigStep.Controls.Add(Me.cbSigStep1)
        Me.gbSigStep.Controls.Add(Me.Label2)
        Me.gbSigStep.Controls.Add(Me.cbSigStep2)
        Me.gbSigStep.Controls.Add(Me.Label3)
        Me.gbSigStep.Controls.Add(Me.cbSigStep3)
        Me.gbSigStep.Controls.Add(Me.Label4)
        Me.gbSigStep.Controls.Add(Me.cbSigStep4)
        Me.gbSigStep.Controls.Add(Me.TextBox3)
        Me.gbSigStep.Location = New System.Drawing.Point(198, 3)
        Me.gbSigStep.Name = "gbSigStep"
        Me.gbSigStep.Size = New System.Drawing.Size(300, 196)
        Me.gbSigStep.Text = "Warn Signal Steps"
        Me.gbSigStep.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 17)
        Me.Label1.Text = "Step 1"
        '
        'cbSigStep1
        '
        Me.cbSigStep1.Items.AddRange(New Object() {"None", "Warn Step 1", "Warn Step 2", "Warn Step 3", "Warn Step 4", "Warn Step 5", "Warn Step 6", "Warn Step 7", "Warn Step 8", "Warn Step 9", "Warn Step 10", "Warn Step 11", "Warn Step 12", "Warn Step 13", "Warn Step 14"})
        Me.cbSigStep1.Location = New System.Drawing.Point(70, 20)
        Me.cbSigStep1.Name = "cbSigStep1"
        Me.cbSigStep1.Size = New System.Drawing.Size(160, 21)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 17)
        Me.Label2.Text = "Step 2"
        '
        'cbSigStep2
        '
        Me.cbSigStep2.Items.AddRange(New Object() {"None", "Warn Step 1", "Warn Step 2", "Warn Step 3", "Warn Step 4", "Warn Step 5", "Warn Step 6", "Warn Step 7", "Warn Step 8", "Warn Step 9", "Warn Step 10", "Warn Step 11", "Warn Step 12", "Warn Step 13", "Warn Step 14"})
        Me.cbSigStep2.Location = New System.Drawing.Point(70, 48)
        Me.cbSigStep2.Name = "cbSigStep2"
        Me.cbSigStep2.Size = New System.Drawing.Size(160, 21)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.Text = "Step 3"
        '
        'cbSigStep3
        '
        Me.cbSigStep3.Items.AddRange(New Object() {"None", "Warn Step 1", "Warn Step 2", "Warn Step 3", "Warn Step 4", "Warn Step 5", "Warn Step 6", "Warn Step 7", "Warn Step 8", "Warn Step 9", "Warn Step 10", "Warn Step 11", "Warn Step 12", "Warn Step 13", "Warn Step 14"})
        Me.cbSigStep3.Location = New System.Drawing.Point(70, 76)
        Me.cbSigStep3.Name = "cbSigStep3"
        Me.cbSigStep3.Size = New System.Drawing.Size(160, 21)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 17)
        Me.Label4.Text = "Step 4"
        '
        'cbSigStep4
        '
        Me.cbSigStep4.Items.AddRange(New Object() {"None", "Warn Step 1", "Warn Step 2", "Warn Step 3", "Warn Step 4", "Warn Step 5", "Warn Step 6", "Warn Step 7", "Warn Step 8", "Warn Step 9", "Warn Step 10", "Warn Step 11", "Warn Step 12", "Warn Step 13", "Warn Step 14"})
        Me.cbSigStep4.Location = New System.Drawing.Point(70, 104)
        Me.cbSigStep4.Name = "cbSigStep4"
        Me.cbSigStep4.Size = New System.Drawing.Size(160, 21)
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(8, 136)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(284, 52)
        Me.TextBox3.Text = "Each press of the Warn button moves the signal master to the next step."
        '
        'gbLRCO
        '
        Me.gbLRCO.Controls.Add(Me.TextBox4)
        Me.gbLRCO.Location = New System.Drawing.Point(198, 3)
        Me.gbLRCO.Name = "gbLRCO"
        Me.gbLRCO.Size = New System.Drawing.Size(300, 100)
        Me.gbLRCO.Text = "Left / Center / Right / Out"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(8, 20)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(284, 70)
        Me.TextBox4.Text = "Each press of the Signal Master button steps the arrow through Left, Center, Right and Out."
        '
        'gbSSWSig
        '
        Me.gbSSWSig.Controls.Add(Me.cbSSWLeft)
        Me.gbSSWSig.Controls.Add(Me.cbSSWRight)
        Me.gbSSWSig.Controls.Add(Me.cbSSWCenter)
        Me.gbSSWSig.Controls.Add(Me.cbSSWWarn1)
        Me.gbSSWSig.Controls.Add(Me.cbSSWWarn2)
        Me.gbSSWSig.Controls.Add(Me.cbSSWWarn3)
        Me.gbSSWSig.Controls.Add(Me.cbSSWWarn4)
        Me.gbSSWSig.Controls.Add(Me.txtSSWsm)
        Me.gbSSWSig.Location = New System.Drawing.Point(198, 3)
        Me.gbSSWSig.Name = "gbSSWSig"
        Me.gbSSWSig.Size = New System.Drawing.Size(300, 196)
        Me.gbSSWSig.Text = "Slide Switch Signal Master"
        '
        'cbSSWLeft
        '
        Me.cbSSWLeft.AutoCheck = False
        Me.cbSSWLeft.Location = New System.Drawing.Point(8, 20)
        Me.cbSSWLeft.Name = "cbSSWLeft"
        Me.cbSSWLeft.Size = New System.Drawing.Size(140, 17)
        Me.cbSSWLeft.Text = "Left Arrow"
        '
        'cbSSWRight
        '
        Me.cbSSWRight.AutoCheck = False
        Me.cbSSWRight.Location = New System.Drawing.Point(8, 40)
        Me.cbSSWRight.Name = "cbSSWRight"
        Me.cbSSWRight.Size = New System.Drawing.Size(140, 17)
        Me.cbSSWRight.Text = "Right Arrow"
        '
        'cbSSWCenter
        '
        Me.cbSSWCenter.AutoCheck = False
        Me.cbSSWCenter.Location = New System.Drawing.Point(8, 60)
        Me.cbSSWCenter.Name = "cbSSWCenter"
        Me.cbSSWCenter.Size = New System.Drawing.Size(140, 17)
        Me.cbSSWCenter.Text = "Center Out"
        '
        'cbSSWWarn1
        '
        Me.cbSSWWarn1.AutoCheck = False
        Me.cbSSWWarn1.Location = New System.Drawing.Point(152, 20)
        Me.cbSSWWarn1.Name = "cbSSWWarn1"
        Me.cbSSWWarn1.Size = New System.Drawing.Size(140, 17)
        Me.cbSSWWarn1.Text = "Warn 1"
        '
        'cbSSWWarn2
        '
        Me.cbSSWWarn2.AutoCheck = False
        Me.cbSSWWarn2.Location = New System.Drawing.Point(152, 40)
        Me.cbSSWWarn2.Name = "cbSSWWarn2"
        Me.cbSSWWarn2.Size = New System.Drawing.Size(140, 17)
        Me.cbSSWWarn2.Text = "Warn 2"
        '
        'cbSSWWarn3
        '
        Me.cbSSWWarn3.AutoCheck = False
        Me.cbSSWWarn3.Location = New System.Drawing.Point(152, 60)
        Me.cbSSWWarn3.Name = "cbSSWWarn3"
        Me.cbSSWWarn3.Size = New System.Drawing.Size(140, 17)
        Me.cbSSWWarn3.Text = "Warn 3"
        '
        'cbSSWWarn4
        '
        Me.cbSSWWarn4.AutoCheck = False
        Me.cbSSWWarn4.Location = New System.Drawing.Point(152, 80)
        Me.cbSSWWarn4.Name = "cbSSWWarn4"
        Me.cbSSWWarn4.Size = New System.Drawing.Size(140, 17)
        Me.cbSSWWarn4.Text = "Warn 4"
        '
        'txtSSWsm
        '
        Me.txtSSWsm.Location = New System.Drawing.Point(8, 110)
        Me.txtSSWsm.Multiline = True
        Me.txtSSWsm.Name = "txtSSWsm"
        Me.txtSSWsm.ReadOnly = True
        Me.txtSSWsm.Size = New System.Drawing.Size(284, 76)
        Me.txtSSWsm.Text = "The signal master runs this arrow or warn pattern while the slide switch is in this position."
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.gbSirenSSP3000)
        Me.TabPage3.Controls.Add(Me.gbSweepControl)
        Me.TabPage3.Controls.Add(Me.gbSiren)
        Me.TabPage3.Controls.Add(Me.gbSirenControl)
        Me.TabPage3.Controls.Add(Me.gbSirenInputControl)
        Me.TabPage3.Controls.Add(Me.cbHRpowerup)
        Me.TabPage3.Controls.Add(Me.gbHornControl)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(660, 362)
        Me.TabPage3.Text = "Siren"
        '
        'gbSirenSSP3000
        '
        Me.gbSirenSSP3000.Controls.Add(Me.cbWail)
        Me.gbSirenSSP3000.Controls.Add(Me.cbYelp)
        Me.gbSirenSSP3000.Controls.Add(Me.cbPriority)
        Me.gbSirenSSP3000.Controls.Add(Me.cbManual)
        Me.gbSirenSSP3000.Controls.Add(Me.cbAirHorn)
        Me.gbSirenSSP3000.Controls.Add(Me.cbHiLow)
        Me.gbSirenSSP3000.Controls.Add(Me.cbWailCoastDown)
        Me.gbSirenSSP3000.Controls.Add(Me.cbYelpCoastDown)
        Me.gbSirenSSP3000.Controls.Add(Me.cbPriorityCoastDown)
        Me.gbSirenSSP3000.Controls.Add(Me.cbHiLowCoastDown)
        Me.gbSirenSSP3000.Controls.Add(Me.cbManualCoastDown)
        Me.gbSirenSSP3000.Controls.Add(Me.cbUnitrolWail)
        Me.gbSirenSSP3000.Controls.Add(Me.cbUnitrolYelp)
        Me.gbSirenSSP3000.Controls.Add(Me.cbUnitrolAirHorn)
        Me.gbSirenSSP3000.Controls.Add(Me.cbUnitrolHiLo)
        Me.gbSirenSSP3000.Controls.Add(Me.cbUnitrolUltraHiLo)
        Me.gbSirenSSP3000.Controls.Add(Me.cbUnitrolHetro)
        Me.gbSirenSSP3000.Controls.Add(Me.cbFutura)
        Me.gbSirenSSP3000.Controls.Add(Me.cbRadio)
        Me.gbSirenSSP3000.Controls.Add(Me.cbStandBy)
        Me.gbSirenSSP3000.Location = New System.Drawing.Point(3, 2)
        Me.gbSirenSSP3000.Name = "gbSirenSSP3000"
        Me.gbSirenSSP3000.Size = New System.Drawing.Size(172, 359)
        Me.gbSirenSSP3000.Text = "Siren Tones"
        '
        'cbWail
        '
        Me.cbWail.AutoCheck = False
        Me.cbWail.Location = New System.Drawing.Point(8, 15)
        Me.cbWail.Name = "cbWail"
        Me.cbWail.Size = New System.Drawing.Size(158, 16)
        Me.cbWail.Text = "Wail"
        '
        'cbYelp
        '
        Me.cbYelp.AutoCheck = False
        Me.cbYelp.Location = New System.Drawing.Point(8, 32)
        Me.cbYelp.Name = "cbYelp"
        Me.cbYelp.Size = New System.Drawing.Size(158, 16)
        Me.cbYelp.Text = "Yelp"
        '
        'cbPriority
        '
        Me.cbPriority.AutoCheck = False
        Me.cbPriority.Location = New System.Drawing.Point(8, 49)
        Me.cbPriority.Name = "cbPriority"
        Me.cbPriority.Size = New System.Drawing.Size(158, 16)
        Me.cbPriority.Text = "Priority"
        '
        'cbManual
        '
        Me.cbManual.AutoCheck = False
        Me.cbManual.Location = New System.Drawing.Point(8, 66)
        Me.cbManual.Name = "cbManual"
        Me.cbManual.Size = New System.Drawing.Size(158, 16)
        Me.cbManual.Text = "Manual"
        '
        'cbAirHorn
        '
        Me.cbAirHorn.AutoCheck = False
        Me.cbAirHorn.Location = New System.Drawing.Point(8, 83)
        Me.cbAirHorn.Name = "cbAirHorn"
        Me.cbAirHorn.Size = New System.Drawing.Size(158, 16)
        Me.cbAirHorn.Text = "Air Horn"
        '
        'cbHiLow
        '
        Me.cbHiLow.AutoCheck = False
        Me.cbHiLow.Location = New System.Drawing.Point(8, 100)
        Me.cbHiLow.Name = "cbHiLow"
        Me.cbHiLow.Size = New System.Drawing.Size(158, 16)
        Me.cbHiLow.Text = "Hi/Low"
        '
        'cbWailCoastDown
        '
        Me.cbWailCoastDown.AutoCheck = False
        Me.cbWailCoastDown.Location = New System.Drawing.Point(8, 117)
        Me.cbWailCoastDown.Name = "cbWailCoastDown"
        Me.cbWailCoastDown.Size = New System.Drawing.Size(158, 16)
        Me.cbWailCoastDown.Text = "Wail Coast Down"
        '
        'cbYelpCoastDown
        '
        Me.cbYelpCoastDown.AutoCheck = False
        Me.cbYelpCoastDown.Location = New System.Drawing.Point(8, 134)
        Me.cbYelpCoastDown.Name = "cbYelpCoastDown"
        Me.cbYelpCoastDown.Size = New System.Drawing.Size(158, 16)
        Me.cbYelpCoastDown.Text = "Yelp Coast Down"
        '
        'cbPriorityCoastDown
        '
        Me.cbPriorityCoastDown.AutoCheck = False
        Me.cbPriorityCoastDown.Location = New System.Drawing.Point(8, 151)
        Me.cbPriorityCoastDown.Name = "cbPriorityCoastDown"
        Me.cbPriorityCoastDown.Size = New System.Drawing.Size(158, 16)
        Me.cbPriorityCoastDown.Text = "Priority Coast Down"
        '
        'cbHiLowCoastDown
        '
        Me.cbHiLowCoastDown.AutoCheck = False
        Me.cbHiLowCoastDown.Location = New System.Drawing.Point(8, 168)
        Me.cbHiLowCoastDown.Name = "cbHiLowCoastDown"
        Me.cbHiLowCoastDown.Size = New System.Drawing.Size(158, 16)
        Me.cbHiLowCoastDown.Text = "Hi/Low Coast Down"
        '
        'cbManualCoastDown
        '
        Me.cbManualCoastDown.AutoCheck = False
        Me.cbManualCoastDown.Location = New System.Drawing.Point(8, 185)
        Me.cbManualCoastDown.Name = "cbManualCoastDown"
        Me.cbManualCoastDown.Size = New System.Drawing.Size(158, 16)
        Me.cbManualCoastDown.Text = "Manual Coast Down"
        '
        'cbUnitrolWail
        '
        Me.cbUnitrolWail.AutoCheck = False
        Me.cbUnitrolWail.Location = New System.Drawing.Point(8, 202)
        Me.cbUnitrolWail.Name = "cbUnitrolWail"
        Me.cbUnitrolWail.Size = New System.Drawing.Size(158, 16)
        Me.cbUnitrolWail.Text = "Unitrol Wail"
        '
        'cbUnitrolYelp
        '
        Me.cbUnitrolYelp.AutoCheck = False
        Me.cbUnitrolYelp.Location = New System.Drawing.Point(8, 219)
        Me.cbUnitrolYelp.Name = "cbUnitrolYelp"
        Me.cbUnitrolYelp.Size = New System.Drawing.Size(158, 16)
        Me.cbUnitrolYelp.Text = "Unitrol Yelp"
        '
        'cbUnitrolAirHorn
        '
        Me.cbUnitrolAirHorn.AutoCheck = False
        Me.cbUnitrolAirHorn.Location = New System.Drawing.Point(8, 236)
        Me.cbUnitrolAirHorn.Name = "cbUnitrolAirHorn"
        Me.cbUnitrolAirHorn.Size = New System.Drawing.Size(158, 16)
        Me.cbUnitrolAirHorn.Text = "Unitrol Air Horn"
        '
        'cbUnitrolHiLo
        '
        Me.cbUnitrolHiLo.AutoCheck = False
        Me.cbUnitrolHiLo.Location = New System.Drawing.Point(8, 253)
        Me.cbUnitrolHiLo.Name = "cbUnitrolHiLo"
        Me.cbUnitrolHiLo.Size = New System.Drawing.Size(158, 16)
        Me.cbUnitrolHiLo.Text = "Unitrol Hi/Low"
        '
        'cbUnitrolUltraHiLo
        '
        Me.cbUnitrolUltraHiLo.AutoCheck = False
        Me.cbUnitrolUltraHiLo.Location = New System.Drawing.Point(8, 270)
        Me.cbUnitrolUltraHiLo.Name = "cbUnitrolUltraHiLo"
        Me.cbUnitrolUltraHiLo.Size = New System.Drawing.Size(158, 16)
        Me.cbUnitrolUltraHiLo.Text = "Unitrol Ultra Hi/Low"
        '
        'cbUnitrolHetro
        '
        Me.cbUnitrolHetro.AutoCheck = False
        Me.cbUnitrolHetro.Location = New System.Drawing.Point(8, 287)
        Me.cbUnitrolHetro.Name = "cbUnitrolHetro"
        Me.cbUnitrolHetro.Size = New System.Drawing.Size(158, 16)
        Me.cbUnitrolHetro.Text = "Unitrol Hetro"
        '
        'cbFutura
        '
        Me.cbFutura.AutoCheck = False
        Me.cbFutura.Location = New System.Drawing.Point(8, 304)
        Me.cbFutura.Name = "cbFutura"
        Me.cbFutura.Size = New System.Drawing.Size(158, 16)
        Me.cbFutura.Text = "Futura"
        '
        'cbRadio
        '
        Me.cbRadio.AutoCheck = False
        Me.cbRadio.Location = New System.Drawing.Point(8, 321)
        Me.cbRadio.Name = "cbRadio"
        Me.cbRadio.Size = New System.Drawing.Size(158, 16)
        Me.cbRadio.Text = "Radio"
        '
        'cbStandBy
        '
        Me.cbStandBy.AutoCheck = False
        Me.cbStandBy.Location = New System.Drawing.Point(8, 338)
        Me.cbStandBy.Name = "cbStandBy"
        Me.cbStandBy.Size = New System.Drawing.Size(158, 16)
        Me.cbStandBy.Text = "Standby"
        Me.cbStandBy.Visible = False
        '
        'gbSiren
        '
        Me.gbSiren.Controls.Add(Me.lblSirenMsg)
        Me.gbSiren.Location = New System.Drawing.Point(187, 20)
        Me.gbSiren.Name = "gbSiren"
        Me.gbSiren.Size = New System.Drawing.Size(170, 95)
        Me.gbSiren.Text = "Siren"
        '
        'lblSirenMsg
        '
        Me.lblSirenMsg.Location = New System.Drawing.Point(8, 20)
        Me.lblSirenMsg.Name = "lblSirenMsg"
        Me.lblSirenMsg.Size = New System.Drawing.Size(154, 68)
        Me.lblSirenMsg.Text = "Pick a control head button to set its siren functions."
        '
        'gbSweepControl
        '
        Me.gbSweepControl.Controls.Add(Me.cbManualSweep)
        Me.gbSweepControl.Controls.Add(Me.cbAutoSweep)
        Me.gbSweepControl.Controls.Add(Me.cbPowerUp)
        Me.gbSweepControl.Location = New System.Drawing.Point(270, 5)
        Me.gbSweepControl.Name = "gbSweepControl"
        Me.gbSweepControl.Size = New System.Drawing.Size(170, 95)
        Me.gbSweepControl.Text = "Sweep"
        Me.gbSweepControl.Visible = False
        '
        'cbManualSweep
        '
        Me.cbManualSweep.AutoCheck = False
        Me.cbManualSweep.Location = New System.Drawing.Point(8, 20)
        Me.cbManualSweep.Name = "cbManualSweep"
        Me.cbManualSweep.Size = New System.Drawing.Size(154, 17)
        Me.cbManualSweep.Text = "Manual Sweep"
        '
        'cbAutoSweep
        '
        Me.cbAutoSweep.AutoCheck = False
        Me.cbAutoSweep.Location = New System.Drawing.Point(8, 42)
        Me.cbAutoSweep.Name = "cbAutoSweep"
        Me.cbAutoSweep.Size = New System.Drawing.Size(154, 17)
        Me.cbAutoSweep.Text = "Auto Sweep"
        '
        'cbPowerUp
        '
        Me.cbPowerUp.AutoCheck = False
        Me.cbPowerUp.Location = New System.Drawing.Point(8, 64)
        Me.cbPowerUp.Name = "cbPowerUp"
        Me.cbPowerUp.Size = New System.Drawing.Size(154, 17)
        Me.cbPowerUp.Text = "On Power Up"
        '
        'gbSirenControl
        '
        Me.gbSirenControl.Controls.Add(Me.cbSirenDependent)
        Me.gbSirenControl.Controls.Add(Me.cbHornRingTransfer)
        Me.gbSirenControl.Controls.Add(Me.cbSDependentDisable)
        Me.gbSirenControl.Location = New System.Drawing.Point(187, 20)
        Me.gbSirenControl.Name = "gbSirenControl"
        Me.gbSirenControl.Size = New System.Drawing.Size(178, 95)
        Me.gbSirenControl.Text = "Siren Control"
        Me.gbSirenControl.Visible = False
        '
        'cbSirenDependent
        '
        Me.cbSirenDependent.AutoCheck = False
        Me.cbSirenDependent.Location = New System.Drawing.Point(8, 20)
        Me.cbSirenDependent.Name = "cbSirenDependent"
        Me.cbSirenDependent.Size = New System.Drawing.Size(166, 17)
        Me.cbSirenDependent.Text = "Siren Dependent"
        '
        'cbHornRingTransfer
        '
        Me.cbHornRingTransfer.AutoCheck = False
        Me.cbHornRingTransfer.Location = New System.Drawing.Point(8, 42)
        Me.cbHornRingTransfer.Name = "cbHornRingTransfer"
        Me.cbHornRingTransfer.Size = New System.Drawing.Size(166, 17)
        Me.cbHornRingTransfer.Text = "Horn Ring Transfer"
        '
        'cbSDependentDisable
        '
        Me.cbSDependentDisable.AutoCheck = False
        Me.cbSDependentDisable.Location = New System.Drawing.Point(8, 64)
        Me.cbSDependentDisable.Name = "cbSDependentDisable"
        Me.cbSDependentDisable.Size = New System.Drawing.Size(166, 17)
        Me.cbSDependentDisable.Text = "Siren Dependent Disable"
        '
        'gbSirenInputControl
        '
        Me.gbSirenInputControl.Controls.Add(Me.cbSirenMute)
        Me.gbSirenInputControl.Controls.Add(Me.txtSirenMute)
        Me.gbSirenInputControl.Controls.Add(Me.cbAlarm)
        Me.gbSirenInputControl.Location = New System.Drawing.Point(187, 20)
        Me.gbSirenInputControl.Name = "gbSirenInputControl"
        Me.gbSirenInputControl.Size = New System.Drawing.Size(170, 100)
        Me.gbSirenInputControl.Text = "Siren Input"
        Me.gbSirenInputControl.Visible = False
        '
        'cbSirenMute
        '
        Me.cbSirenMute.AutoCheck = False
        Me.cbSirenMute.Location = New System.Drawing.Point(8, 20)
        Me.cbSirenMute.Name = "cbSirenMute"
        Me.cbSirenMute.Size = New System.Drawing.Size(154, 17)
        Me.cbSirenMute.Text = "Siren Mute"
        '
        'txtSirenMute
        '
        Me.txtSirenMute.Location = New System.Drawing.Point(8, 40)
        Me.txtSirenMute.Multiline = True
        Me.txtSirenMute.Name = "txtSirenMute"
        Me.txtSirenMute.ReadOnly = True
        Me.txtSirenMute.Size = New System.Drawing.Size(154, 34)
        Me.txtSirenMute.Text = "Mutes the siren while the input is active."
        '
        'cbAlarm
        '
        Me.cbAlarm.AutoCheck = False
        Me.cbAlarm.Location = New System.Drawing.Point(8, 78)
        Me.cbAlarm.Name = "cbAlarm"
        Me.cbAlarm.Size = New System.Drawing.Size(154, 17)
        Me.cbAlarm.Text = "Alarm"
        '
        'cbHRpowerup
        '
        Me.cbHRpowerup.AutoCheck = False
        Me.cbHRpowerup.Location = New System.Drawing.Point(195, 130)
        Me.cbHRpowerup.Name = "cbHRpowerup"
        Me.cbHRpowerup.Size = New System.Drawing.Size(170, 17)
        Me.cbHRpowerup.Text = "Horn Ring On Power Up"
        Me.cbHRpowerup.Visible = False
        '
        'gbHornControl
        '
        Me.gbHornControl.Controls.Add(Me.cb_Manual)
        Me.gbHornControl.Controls.Add(Me.cb_AirHorn)
        Me.gbHornControl.Controls.Add(Me.cbUnitrolIntersection)
        Me.gbHornControl.Controls.Add(Me.cbUnitrolSweep)
        Me.gbHornControl.Controls.Add(Me.cbHandsFree)
        Me.gbHornControl.Controls.Add(Me.cbTapII)
        Me.gbHornControl.Controls.Add(Me.cmbUnitrolTimer)
        Me.gbHornControl.Location = New System.Drawing.Point(370, 5)
        Me.gbHornControl.Name = "gbHornControl"
        Me.gbHornControl.Size = New System.Drawing.Size(274, 160)
        Me.gbHornControl.Text = "Horn Ring"
        Me.gbHornControl.Visible = False
        '
        'cb_Manual
        '
        Me.cb_Manual.Location = New System.Drawing.Point(8, 20)
        Me.cb_Manual.Name = "cb_Manual"
        Me.cb_Manual.Size = New System.Drawing.Size(120, 17)
        Me.cb_Manual.Text = "HR Manual"
        '
        'cb_AirHorn
        '
        Me.cb_AirHorn.Location = New System.Drawing.Point(8, 42)
        Me.cb_AirHorn.Name = "cb_AirHorn"
        Me.cb_AirHorn.Size = New System.Drawing.Size(120, 17)
        Me.cb_AirHorn.Text = "HR Air Horn"
        '
        'cbUnitrolIntersection
        '
        Me.cbUnitrolIntersection.Location = New System.Drawing.Point(132, 20)
        Me.cbUnitrolIntersection.Name = "cbUnitrolIntersection"
        Me.cbUnitrolIntersection.Size = New System.Drawing.Size(136, 17)
        Me.cbUnitrolIntersection.Text = "Unitrol Intersection"
        Me.cbUnitrolIntersection.Visible = False
        '
        'cbUnitrolSweep
        '
        Me.cbUnitrolSweep.Location = New System.Drawing.Point(132, 42)
        Me.cbUnitrolSweep.Name = "cbUnitrolSweep"
        Me.cbUnitrolSweep.Size = New System.Drawing.Size(136, 17)
        Me.cbUnitrolSweep.Text = "Unitrol Sweep"
        Me.cbUnitrolSweep.Visible = False
        '
        'cbHandsFree
        '
        Me.cbHandsFree.Location = New System.Drawing.Point(132, 64)
        Me.cbHandsFree.Name = "cbHandsFree"
        Me.cbHandsFree.Size = New System.Drawing.Size(136, 17)
        Me.cbHandsFree.Text = "Hands Free"
        Me.cbHandsFree.Visible = False
        '
        'cbTapII
        '
        Me.cbTapII.Location = New System.Drawing.Point(132, 86)
        Me.cbTapII.Name = "cbTapII"
        Me.cbTapII.Size = New System.Drawing.Size(136, 17)
        Me.cbTapII.Text = "TAP II Horn Ring"
        Me.cbTapII.Visible = False
        '
        'cmbUnitrolTimer
        '
        Me.cmbUnitrolTimer.Location = New System.Drawing.Point(132, 110)
        Me.cmbUnitrolTimer.Name = "cmbUnitrolTimer"
        Me.cmbUnitrolTimer.Size = New System.Drawing.Size(136, 21)
        Me.cmbUnitrolTimer.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.gpRelay)
        Me.TabPage4.Controls.Add(Me.gbRelayFunct)
        Me.TabPage4.Controls.Add(Me.gbActiveHiLo)
        Me.TabPage4.Controls.Add(Me.gbPhaseAB)
        Me.TabPage4.Controls.Add(Me.gbOffState)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(660, 362)
        Me.TabPage4.Text = "Relay"
        '
        'gpRelay
        '
        Me.gpRelay.Controls.Add(Me.lbl10Amp)
        Me.gpRelay.Controls.Add(Me.lblHLRelay)
        Me.gpRelay.Controls.Add(Me.cbLBHLRelay)
        Me.gpRelay.Controls.Add(Me.lbl2amp)
        Me.gpRelay.Controls.Add(Me.lblHRelay)
        Me.gpRelay.Controls.Add(Me.cbLBHRelay)
        Me.gpRelay.Controls.Add(Me.lblRelaySSP3000)
        Me.gpRelay.Location = New System.Drawing.Point(3, 3)
        Me.gpRelay.Name = "gpRelay"
        Me.gpRelay.Size = New System.Drawing.Size(300, 350)
        Me.gpRelay.Text = "Relay Outputs"
        '
        'lbl10Amp
        '
        Me.lbl10Amp.Location = New System.Drawing.Point(8, 18)
        Me.lbl10Amp.Name = "lbl10Amp"
        Me.lbl10Amp.Size = New System.Drawing.Size(130, 17)
        Me.lbl10Amp.Text = "10 Amp Outputs"
        '
        'lblHLRelay
        '
        Me.lblHLRelay.Location = New System.Drawing.Point(150, 18)
        Me.lblHLRelay.Name = "lblHLRelay"
        Me.lblHLRelay.Size = New System.Drawing.Size(140, 17)
        Me.lblHLRelay.Text = "Active High/Low"
        '
        'cbLBHLRelay
        '
        Me.cbLBHLRelay.Items.AddRange(New Object() {"Relay 1 Active H/L", "Relay 2 Active H/L", "Relay 3 Active H/L", "Relay 4 Active H/L", "Relay 5 Active H/L", "Relay 6 Active H/L", "Relay 7 Active H/L", "Relay 8 Active H/L", "Relay 9 Active H/L", "Relay 10 Active H/L"})
        Me.cbLBHLRelay.Location = New System.Drawing.Point(8, 36)
        Me.cbLBHLRelay.Name = "cbLBHLRelay"
        Me.cbLBHLRelay.Size = New System.Drawing.Size(284, 154)
        '
        'lbl2amp
        '
        Me.lbl2amp.Location = New System.Drawing.Point(8, 198)
        Me.lbl2amp.Name = "lbl2amp"
        Me.lbl2amp.Size = New System.Drawing.Size(130, 17)
        Me.lbl2amp.Text = "2 Amp Outputs"
        '
        'lblHRelay
        '
        Me.lblHRelay.Location = New System.Drawing.Point(150, 198)
        Me.lblHRelay.Name = "lblHRelay"
        Me.lblHRelay.Size = New System.Drawing.Size(140, 17)
        Me.lblHRelay.Text = "Active High"
        '
        'cbLBHRelay
        '
        Me.cbLBHRelay.Items.AddRange(New Object() {"Relay 11 Active Hi", "Relay 12 Active Hi", "Relay 13 Active Hi", "Relay 14 Active Hi"})
        Me.cbLBHRelay.Location = New System.Drawing.Point(8, 216)
        Me.cbLBHRelay.Name = "cbLBHRelay"
        Me.cbLBHRelay.Size = New System.Drawing.Size(284, 64)
        '
        'lblRelaySSP3000
        '
        Me.lblRelaySSP3000.Location = New System.Drawing.Point(8, 290)
        Me.lblRelaySSP3000.Name = "lblRelaySSP3000"
        Me.lblRelaySSP3000.Size = New System.Drawing.Size(284, 52)
        Me.lblRelaySSP3000.Text = "Pick a relay, then set its function, active level, phase and off state."
        '
        'gbRelayFunct
        '
        Me.gbRelayFunct.Controls.Add(Me.rbSteadyOn)
        Me.gbRelayFunct.Controls.Add(Me.rb75FPM)
        Me.gbRelayFunct.Controls.Add(Me.rb90FPM)
        Me.gbRelayFunct.Controls.Add(Me.rb120FPM)
        Me.gbRelayFunct.Controls.Add(Me.rb200FPM)
        Me.gbRelayFunct.Controls.Add(Me.rb300FPM)
        Me.gbRelayFunct.Enabled = False
        Me.gbRelayFunct.Location = New System.Drawing.Point(317, 10)
        Me.gbRelayFunct.Name = "gbRelayFunct"
        Me.gbRelayFunct.Size = New System.Drawing.Size(325, 125)
        Me.gbRelayFunct.Text = "Relay Function"
        '
        'rbSteadyOn
        '
        Me.rbSteadyOn.Location = New System.Drawing.Point(10, 20)
        Me.rbSteadyOn.Name = "rbSteadyOn"
        Me.rbSteadyOn.Size = New System.Drawing.Size(150, 17)
        Me.rbSteadyOn.Text = "Steady On"
        '
        'rb75FPM
        '
        Me.rb75FPM.Location = New System.Drawing.Point(10, 44)
        Me.rb75FPM.Name = "rb75FPM"
        Me.rb75FPM.Size = New System.Drawing.Size(150, 17)
        Me.rb75FPM.Text = "Flashing 75 FPM"
        '
        'rb90FPM
        '
        Me.rb90FPM.Location = New System.Drawing.Point(10, 68)
        Me.rb90FPM.Name = "rb90FPM"
        Me.rb90FPM.Size = New System.Drawing.Size(150, 17)
        Me.rb90FPM.Text = "Flashing 90 FPM"
        '
        'rb120FPM
        '
        Me.rb120FPM.Location = New System.Drawing.Point(165, 20)
        Me.rb120FPM.Name = "rb120FPM"
        Me.rb120FPM.Size = New System.Drawing.Size(150, 17)
        Me.rb120FPM.Text = "Flashing 120 FPM"
        '
        'rb200FPM
        '
        Me.rb200FPM.Location = New System.Drawing.Point(165, 44)
        Me.rb200FPM.Name = "rb200FPM"
        Me.rb200FPM.Size = New System.Drawing.Size(150, 17)
        Me.rb200FPM.Text = "Flashing 200 FPM"
        '
        'rb300FPM
        '
        Me.rb300FPM.Location = New System.Drawing.Point(165, 68)
        Me.rb300FPM.Name = "rb300FPM"
        Me.rb300FPM.Size = New System.Drawing.Size(150, 17)
        Me.rb300FPM.Text = "Flashing 300 FPM"
        '
        'gbActiveHiLo
        '
        Me.gbActiveHiLo.Controls.Add(Me.rbActiveHi)
        Me.gbActiveHiLo.Controls.Add(Me.rbActiveLow)
        Me.gbActiveHiLo.Enabled = False
        Me.gbActiveHiLo.Location = New System.Drawing.Point(317, 150)
        Me.gbActiveHiLo.Name = "gbActiveHiLo"
        Me.gbActiveHiLo.Size = New System.Drawing.Size(325, 50)
        Me.gbActiveHiLo.Text = "Active Level"
        '
        'rbActiveHi
        '
        Me.rbActiveHi.Location = New System.Drawing.Point(10, 20)
        Me.rbActiveHi.Name = "rbActiveHi"
        Me.rbActiveHi.Size = New System.Drawing.Size(150, 17)
        Me.rbActiveHi.Text = "Active High"
        '
        'rbActiveLow
        '
        Me.rbActiveLow.Location = New System.Drawing.Point(165, 20)
        Me.rbActiveLow.Name = "rbActiveLow"
        Me.rbActiveLow.Size = New System.Drawing.Size(150, 17)
        Me.rbActiveLow.Text = "Active Low"
        '
        'gbPhaseAB
        '
        Me.gbPhaseAB.Controls.Add(Me.rbPhaseA)
        Me.gbPhaseAB.Controls.Add(Me.rbPhaseB)
        Me.gbPhaseAB.Enabled = False
        Me.gbPhaseAB.Location = New System.Drawing.Point(317, 230)
        Me.gbPhaseAB.Name = "gbPhaseAB"
        Me.gbPhaseAB.Size = New System.Drawing.Size(325, 50)
        Me.gbPhaseAB.Text = "Phase"
        '
        'rbPhaseA
        '
        Me.rbPhaseA.Location = New System.Drawing.Point(10, 20)
        Me.rbPhaseA.Name = "rbPhaseA"
        Me.rbPhaseA.Size = New System.Drawing.Size(150, 17)
        Me.rbPhaseA.Text = "Phase A"
        '
        'rbPhaseB
        '
        Me.rbPhaseB.Location = New System.Drawing.Point(165, 20)
        Me.rbPhaseB.Name = "rbPhaseB"
        Me.rbPhaseB.Size = New System.Drawing.Size(150, 17)
        Me.rbPhaseB.Text = "Phase B"
        '
        'gbOffState
        '
        Me.gbOffState.Controls.Add(Me.rbOpenOff)
        Me.gbOffState.Controls.Add(Me.rbInverse)
        Me.gbOffState.Enabled = False
        Me.gbOffState.Location = New System.Drawing.Point(317, 310)
        Me.gbOffState.Name = "gbOffState"
        Me.gbOffState.Size = New System.Drawing.Size(325, 50)
        Me.gbOffState.Text = "Off State"
        '
        'rbOpenOff
        '
        Me.rbOpenOff.Location = New System.Drawing.Point(10, 20)
        Me.rbOpenOff.Name = "rbOpenOff"
        Me.rbOpenOff.Size = New System.Drawing.Size(150, 17)
        Me.rbOpenOff.Text = "Open Off"
        '
        'rbInverse
        '
        Me.rbInverse.Location = New System.Drawing.Point(165, 20)
        Me.rbInverse.Name = "rbInverse"
        Me.rbInverse.Size = New System.Drawing.Size(150, 17)
        Me.rbInverse.Text = "Inverse Off"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.cbExtActivateFlash)
        Me.TabPage5.Controls.Add(Me.cbExtRelay1)
        Me.TabPage5.Controls.Add(Me.cbExtRelay2)
        Me.TabPage5.Controls.Add(Me.cbExtRelay3)
        Me.TabPage5.Controls.Add(Me.cbExtRelay4)
        Me.TabPage5.Controls.Add(Me.gbExtRelayFunct)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(660, 362)
        Me.TabPage5.Text = "External Relay"
        '
        'cbExtActivateFlash
        '
        Me.cbExtActivateFlash.AutoCheck = False
        Me.cbExtActivateFlash.Location = New System.Drawing.Point(10, 10)
        Me.cbExtActivateFlash.Name = "cbExtActivateFlash"
        Me.cbExtActivateFlash.Size = New System.Drawing.Size(180, 17)
        Me.cbExtActivateFlash.Text = "Activate 2 Channel Flash"
        '
        'cbExtRelay1
        '
        Me.cbExtRelay1.AutoCheck = False
        Me.cbExtRelay1.Location = New System.Drawing.Point(10, 40)
        Me.cbExtRelay1.Name = "cbExtRelay1"
        Me.cbExtRelay1.Size = New System.Drawing.Size(180, 17)
        Me.cbExtRelay1.Text = "Relay 1"
        '
        'cbExtRelay2
        '
        Me.cbExtRelay2.AutoCheck = False
        Me.cbExtRelay2.Location = New System.Drawing.Point(10, 62)
        Me.cbExtRelay2.Name = "cbExtRelay2"
        Me.cbExtRelay2.Size = New System.Drawing.Size(180, 17)
        Me.cbExtRelay2.Text = "Relay 2"
        '
        'cbExtRelay3
        '
        Me.cbExtRelay3.AutoCheck = False
        Me.cbExtRelay3.Location = New System.Drawing.Point(10, 84)
        Me.cbExtRelay3.Name = "cbExtRelay3"
        Me.cbExtRelay3.Size = New System.Drawing.Size(180, 17)
        Me.cbExtRelay3.Text = "Relay 3"
        '
        'cbExtRelay4
        '
        Me.cbExtRelay4.AutoCheck = False
        Me.cbExtRelay4.Location = New System.Drawing.Point(10, 106)
        Me.cbExtRelay4.Name = "cbExtRelay4"
        Me.cbExtRelay4.Size = New System.Drawing.Size(180, 17)
        Me.cbExtRelay4.Text = "Relay 4"
        '
        'gbExtRelayFunct
        '
        Me.gbExtRelayFunct.Controls.Add(Me.rbExtFedPulse)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExtSteadyPulse)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExtActionFlash)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExtDblFlash)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExtQuadFlash)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExtRandomFlash)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExtASRFlash)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExtVariFlash)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExt75fpm)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExt90fpm)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExt120fpm)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExt200fpm)
        Me.gbExtRelayFunct.Controls.Add(Me.rbExt300fpm)
        Me.gbExtRelayFunct.Controls.Add(Me.cbExtAltFlashing)
        Me.gbExtRelayFunct.Enabled = False
        Me.gbExtRelayFunct.Location = New System.Drawing.Point(200, 5)
        Me.gbExtRelayFunct.Name = "gbExtRelayFunct"
        Me.gbExtRelayFunct.Size = New System.Drawing.Size(444, 170)
        Me.gbExtRelayFunct.Text = "2 Channel Flash Pattern"
        '
        'rbExtFedPulse
        '
        Me.rbExtFedPulse.Location = New System.Drawing.Point(10, 20)
        Me.rbExtFedPulse.Name = "rbExtFedPulse"
        Me.rbExtFedPulse.Size = New System.Drawing.Size(140, 17)
        Me.rbExtFedPulse.Text = "Fed Pulse"
        '
        'rbExtSteadyPulse
        '
        Me.rbExtSteadyPulse.Location = New System.Drawing.Point(10, 42)
        Me.rbExtSteadyPulse.Name = "rbExtSteadyPulse"
        Me.rbExtSteadyPulse.Size = New System.Drawing.Size(140, 17)
        Me.rbExtSteadyPulse.Text = "Steady Pulse"
        '
        'rbExtActionFlash
        '
        Me.rbExtActionFlash.Location = New System.Drawing.Point(10, 64)
        Me.rbExtActionFlash.Name = "rbExtActionFlash"
        Me.rbExtActionFlash.Size = New System.Drawing.Size(140, 17)
        Me.rbExtActionFlash.Text = "Action Flash"
        '
        'rbExtDblFlash
        '
        Me.rbExtDblFlash.Location = New System.Drawing.Point(10, 86)
        Me.rbExtDblFlash.Name = "rbExtDblFlash"
        Me.rbExtDblFlash.Size = New System.Drawing.Size(140, 17)
        Me.rbExtDblFlash.Text = "Double Flash"
        '
        'rbExtQuadFlash
        '
        Me.rbExtQuadFlash.Location = New System.Drawing.Point(10, 108)
        Me.rbExtQuadFlash.Name = "rbExtQuadFlash"
        Me.rbExtQuadFlash.Size = New System.Drawing.Size(140, 17)
        Me.rbExtQuadFlash.Text = "Quad Flash"
        '
        'rbExtRandomFlash
        '
        Me.rbExtRandomFlash.Location = New System.Drawing.Point(154, 20)
        Me.rbExtRandomFlash.Name = "rbExtRandomFlash"
        Me.rbExtRandomFlash.Size = New System.Drawing.Size(140, 17)
        Me.rbExtRandomFlash.Text = "Random Flash"
        '
        'rbExtASRFlash
        '
        Me.rbExtASRFlash.Location = New System.Drawing.Point(154, 42)
        Me.rbExtASRFlash.Name = "rbExtASRFlash"
        Me.rbExtASRFlash.Size = New System.Drawing.Size(140, 17)
        Me.rbExtASRFlash.Text = "Alternate Random"
        '
        'rbExtVariFlash
        '
        Me.rbExtVariFlash.Location = New System.Drawing.Point(154, 64)
        Me.rbExtVariFlash.Name = "rbExtVariFlash"
        Me.rbExtVariFlash.Size = New System.Drawing.Size(140, 17)
        Me.rbExtVariFlash.Text = "Variable Flash"
        '
        'rbExt75fpm
        '
        Me.rbExt75fpm.Location = New System.Drawing.Point(154, 86)
        Me.rbExt75fpm.Name = "rbExt75fpm"
        Me.rbExt75fpm.Size = New System.Drawing.Size(140, 17)
        Me.rbExt75fpm.Text = "Flashing 75 FPM"
        '
        'rbExt90fpm
        '
        Me.rbExt90fpm.Location = New System.Drawing.Point(154, 108)
        Me.rbExt90fpm.Name = "rbExt90fpm"
        Me.rbExt90fpm.Size = New System.Drawing.Size(140, 17)
        Me.rbExt90fpm.Text = "Flashing 90 FPM"
        '
        'rbExt120fpm
        '
        Me.rbExt120fpm.Location = New System.Drawing.Point(298, 20)
        Me.rbExt120fpm.Name = "rbExt120fpm"
        Me.rbExt120fpm.Size = New System.Drawing.Size(140, 17)
        Me.rbExt120fpm.Text = "Flashing 120 FPM"
        '
        'rbExt200fpm
        '
        Me.rbExt200fpm.Location = New System.Drawing.Point(298, 42)
        Me.rbExt200fpm.Name = "rbExt200fpm"
        Me.rbExt200fpm.Size = New System.Drawing.Size(140, 17)
        Me.rbExt200fpm.Text = "Flashing 200 FPM"
        '
        'rbExt300fpm
        '
        Me.rbExt300fpm.Location = New System.Drawing.Point(298, 64)
        Me.rbExt300fpm.Name = "rbExt300fpm"
        Me.rbExt300fpm.Size = New System.Drawing.Size(140, 17)
        Me.rbExt300fpm.Text = "Flashing 300 FPM"
        '
        'cbExtAltFlashing
        '
        Me.cbExtAltFlashing.AutoCheck = False
        Me.cbExtAltFlashing.Enabled = False
        Me.cbExtAltFlashing.Location = New System.Drawing.Point(10, 140)
        Me.cbExtAltFlashing.Name = "cbExtAltFlashing"
        Me.cbExtAltFlashing.Size = New System.Drawing.Size(200, 17)
        Me.cbExtAltFlashing.Text = "Alternate Relay"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TabILSControl)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(660, 362)
        Me.TabPage6.Text = "ILS System"
        '
        'TabILSControl
        '
        Me.TabILSControl.Controls.Add(Me.TabPage15)
        Me.TabILSControl.Controls.Add(Me.TabPage16)
        Me.TabILSControl.Controls.Add(Me.TabPage17)
        Me.TabILSControl.Location = New System.Drawing.Point(3, 3)
        Me.TabILSControl.Name = "TabILSControl"
        Me.TabILSControl.Size = New System.Drawing.Size(644, 356)
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.cbFILS)
        Me.TabPage15.Controls.Add(Me.cbSIFZ)
        Me.TabPage15.Controls.Add(Me.gbILSFront)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(636, 330)
        Me.TabPage15.Text = "Front"
        '
        'cbFILS
        '
        Me.cbFILS.Location = New System.Drawing.Point(8, 8)
        Me.cbFILS.Name = "cbFILS"
        Me.cbFILS.Size = New System.Drawing.Size(100, 17)
        Me.cbFILS.Text = "Front ILS"
        '
        'cbSIFZ
        '
        Me.cbSIFZ.Location = New System.Drawing.Point(120, 8)
        Me.cbSIFZ.Name = "cbSIFZ"
        Me.cbSIFZ.Size = New System.Drawing.Size(100, 17)
        Me.cbSIFZ.Text = "Front SIFZ"
        '
        'gbILSFront
        '
        Me.gbILSFront.Controls.Add(Me.cmbILSFPattern)
        Me.gbILSFront.Controls.Add(Me.cmbILSFIntersection)
        Me.gbILSFront.Controls.Add(Me.cbILSFDimming)
        Me.gbILSFront.Controls.Add(Me.cbILSFLCutOff)
        Me.gbILSFront.Controls.Add(Me.cbILSFlashingTD)
        Me.gbILSFront.Controls.Add(Me.cbILSFWhiteCutOff)
        Me.gbILSFront.Controls.Add(Me.cbScene)
        Me.gbILSFront.Controls.Add(Me.cmbSIFZScene)
        Me.gbILSFront.Controls.Add(Me.cbILSSceneLeft)
        Me.gbILSFront.Controls.Add(Me.cmbSIFZSceneL)
        Me.gbILSFront.Controls.Add(Me.cbILSSceneRight)
        Me.gbILSFront.Controls.Add(Me.cmbSIFZSceneRight)
        Me.gbILSFront.Controls.Add(Me.cbILSTakeDown)
        Me.gbILSFront.Controls.Add(Me.cmbSIFZTD)
        Me.gbILSFront.Controls.Add(Me.cbILSSteadyBurn)
        Me.gbILSFront.Controls.Add(Me.cmbSIFZSteadyBurn)
        Me.gbILSFront.Controls.Add(Me.cbILSFCruise)
        Me.gbILSFront.Controls.Add(Me.cmbSIFZCruiseLight)
        Me.gbILSFront.Enabled = False
        Me.gbILSFront.Location = New System.Drawing.Point(3, 32)
        Me.gbILSFront.Name = "gbILSFront"
        Me.gbILSFront.Size = New System.Drawing.Size(628, 292)
        Me.gbILSFront.Text = "   ILS Front Pattern"
        '
        'cmbILSFPattern
        '
        Me.cmbILSFPattern.Items.AddRange(New Object() {"None", "ILS Front Pattern 1", "ILS Front Pattern 2", "ILS Front Pattern 3", "ILS Front Pattern 4", "ILS Front Pattern 5", "ILS Front Pattern 6", "ILS Front Pattern 7", "ILS Front Pattern 8", "ILS Front Pattern 9", "ILS Front Pattern 10", "ILS Front Pattern 11", "ILS Front Pattern 12", "ILS Front Pattern 13", "ILS Front Pattern 14", "ILS Front Pattern 15", "ILS Front Pattern 16", "ILS Front Pattern 17", "ILS Front Pattern 18", "ILS Front Pattern 19", "ILS Front Pattern 20", "ILS Front Pattern 21", "ILS Front Pattern 22", "ILS Front Pattern 23", "ILS Front Pattern 24", "ILS Front Pattern 25", "ILS Front Pattern 26", "ILS Front Pattern 27", "ILS Front Pattern 28"})
        Me.cmbILSFPattern.Location = New System.Drawing.Point(10, 20)
        Me.cmbILSFPattern.Name = "cmbILSFPattern"
        Me.cmbILSFPattern.Size = New System.Drawing.Size(220, 21)
        '
        'cmbILSFIntersection
        '
        Me.cmbILSFIntersection.Items.AddRange(New Object() {"None", "ILS Front Intersection 1", "ILS Front Intersection 2", "ILS Front Intersection 3", "ILS Front Intersection 4", "ILS Front Intersection 5", "ILS Front Intersection 6", "ILS Front Intersection 7", "ILS Front Intersection 8", "ILS Front Intersection 9", "ILS Front Intersection 10", "ILS Front Intersection 11", "ILS Front Intersection 12", "ILS Front Intersection 13", "ILS Front Intersection 14", "ILS Front Intersection 15", "ILS Front Intersection 16", "ILS Front Intersection 17", "ILS Front Intersection 18", "ILS Front Intersection 19", "ILS Front Intersection 20", "ILS Front Intersection 21", "ILS Front Intersection 22", "ILS Front Intersection 23", "ILS Front Intersection 24", "ILS Front Intersection 25", "ILS Front Intersection 26", "ILS Front Intersection 27", "ILS Front Intersection 28"})
        Me.cmbILSFIntersection.Location = New System.Drawing.Point(10, 20)
        Me.cmbILSFIntersection.Name = "cmbILSFIntersection"
        Me.cmbILSFIntersection.Size = New System.Drawing.Size(220, 21)
        '
        'cbILSFDimming
        '
        Me.cbILSFDimming.AutoCheck = False
        Me.cbILSFDimming.Location = New System.Drawing.Point(10, 56)
        Me.cbILSFDimming.Name = "cbILSFDimming"
        Me.cbILSFDimming.Size = New System.Drawing.Size(180, 17)
        Me.cbILSFDimming.Text = "Front Dimming"
        '
        'cbILSFLCutOff
        '
        Me.cbILSFLCutOff.AutoCheck = False
        Me.cbILSFLCutOff.Location = New System.Drawing.Point(10, 82)
        Me.cbILSFLCutOff.Name = "cbILSFLCutOff"
        Me.cbILSFLCutOff.Size = New System.Drawing.Size(180, 17)
        Me.cbILSFLCutOff.Text = "Front Light Cutoff"
        '
        'cbILSFlashingTD
        '
        Me.cbILSFlashingTD.AutoCheck = False
        Me.cbILSFlashingTD.Location = New System.Drawing.Point(10, 108)
        Me.cbILSFlashingTD.Name = "cbILSFlashingTD"
        Me.cbILSFlashingTD.Size = New System.Drawing.Size(180, 17)
        Me.cbILSFlashingTD.Text = "Flashing Takedown"
        '
        'cbILSFWhiteCutOff
        '
        Me.cbILSFWhiteCutOff.AutoCheck = False
        Me.cbILSFWhiteCutOff.Location = New System.Drawing.Point(10, 134)
        Me.cbILSFWhiteCutOff.Name = "cbILSFWhiteCutOff"
        Me.cbILSFWhiteCutOff.Size = New System.Drawing.Size(180, 17)
        Me.cbILSFWhiteCutOff.Text = "White Light Cutoff"
        '
        'cbScene
        '
        Me.cbScene.AutoCheck = False
        Me.cbScene.Location = New System.Drawing.Point(250, 56)
        Me.cbScene.Name = "cbScene"
        Me.cbScene.Size = New System.Drawing.Size(130, 17)
        Me.cbScene.Text = "Scene Light"
        '
        'cmbSIFZScene
        '
        Me.cmbSIFZScene.Items.AddRange(New Object() {"None", "Scene Light 1", "Scene Light 2", "Scene Light 3"})
        Me.cmbSIFZScene.Location = New System.Drawing.Point(390, 53)
        Me.cmbSIFZScene.Name = "cmbSIFZScene"
        Me.cmbSIFZScene.Size = New System.Drawing.Size(150, 21)
        Me.cmbSIFZScene.Visible = False
        '
        'cbILSSceneLeft
        '
        Me.cbILSSceneLeft.AutoCheck = False
        Me.cbILSSceneLeft.Location = New System.Drawing.Point(250, 82)
        Me.cbILSSceneLeft.Name = "cbILSSceneLeft"
        Me.cbILSSceneLeft.Size = New System.Drawing.Size(130, 17)
        Me.cbILSSceneLeft.Text = "Scene Left"
        '
        'cmbSIFZSceneL
        '
        Me.cmbSIFZSceneL.Items.AddRange(New Object() {"None", "Scene Left 1", "Scene Left 2", "Scene Left 3"})
        Me.cmbSIFZSceneL.Location = New System.Drawing.Point(390, 79)
        Me.cmbSIFZSceneL.Name = "cmbSIFZSceneL"
        Me.cmbSIFZSceneL.Size = New System.Drawing.Size(150, 21)
        Me.cmbSIFZSceneL.Visible = False
        '
        'cbILSSceneRight
        '
        Me.cbILSSceneRight.AutoCheck = False
        Me.cbILSSceneRight.Location = New System.Drawing.Point(250, 108)
        Me.cbILSSceneRight.Name = "cbILSSceneRight"
        Me.cbILSSceneRight.Size = New System.Drawing.Size(130, 17)
        Me.cbILSSceneRight.Text = "Scene Right"
        '
        'cmbSIFZSceneRight
        '
        Me.cmbSIFZSceneRight.Items.AddRange(New Object() {"None", "Scene Right 1", "Scene Right 2", "Scene Right 3"})
        Me.cmbSIFZSceneRight.Location = New System.Drawing.Point(390, 105)
        Me.cmbSIFZSceneRight.Name = "cmbSIFZSceneRight"
        Me.cmbSIFZSceneRight.Size = New System.Drawing.Size(150, 21)
        Me.cmbSIFZSceneRight.Visible = False
        '
        'cbILSTakeDown
        '
        Me.cbILSTakeDown.AutoCheck = False
        Me.cbILSTakeDown.Location = New System.Drawing.Point(250, 134)
        Me.cbILSTakeDown.Name = "cbILSTakeDown"
        Me.cbILSTakeDown.Size = New System.Drawing.Size(130, 17)
        Me.cbILSTakeDown.Text = "Takedown"
        '
        'cmbSIFZTD
        '
        Me.cmbSIFZTD.Items.AddRange(New Object() {"None", "Takedown 1", "Takedown 2", "Takedown 3"})
        Me.cmbSIFZTD.Location = New System.Drawing.Point(390, 131)
        Me.cmbSIFZTD.Name = "cmbSIFZTD"
        Me.cmbSIFZTD.Size = New System.Drawing.Size(150, 21)
        Me.cmbSIFZTD.Visible = False
        '
        'cbILSSteadyBurn
        '
        Me.cbILSSteadyBurn.AutoCheck = False
        Me.cbILSSteadyBurn.Location = New System.Drawing.Point(250, 160)
        Me.cbILSSteadyBurn.Name = "cbILSSteadyBurn"
        Me.cbILSSteadyBurn.Size = New System.Drawing.Size(130, 17)
        Me.cbILSSteadyBurn.Text = "Steady Burn"
        '
        'cmbSIFZSteadyBurn
        '
        Me.cmbSIFZSteadyBurn.Items.AddRange(New Object() {"None", "SteadyBurn 1", "SteadyBurn 2"})
        Me.cmbSIFZSteadyBurn.Location = New System.Drawing.Point(390, 157)
        Me.cmbSIFZSteadyBurn.Name = "cmbSIFZSteadyBurn"
        Me.cmbSIFZSteadyBurn.Size = New System.Drawing.Size(150, 21)
        Me.cmbSIFZSteadyBurn.Visible = False
        '
        'cbILSFCruise
        '
        Me.cbILSFCruise.AutoCheck = False
        Me.cbILSFCruise.Location = New System.Drawing.Point(250, 186)
        Me.cbILSFCruise.Name = "cbILSFCruise"
        Me.cbILSFCruise.Size = New System.Drawing.Size(130, 17)
        Me.cbILSFCruise.Text = "Cruise Light"
        '
        'cmbSIFZCruiseLight
        '
        Me.cmbSIFZCruiseLight.Items.AddRange(New Object() {"None", "Cruise Light 1", "Cruise Light 2", "Cruise Light 3", "Cruise Light 4"})
        Me.cmbSIFZCruiseLight.Location = New System.Drawing.Point(390, 183)
        Me.cmbSIFZCruiseLight.Name = "cmbSIFZCruiseLight"
        Me.cmbSIFZCruiseLight.Size = New System.Drawing.Size(150, 21)
        Me.cmbSIFZCruiseLight.Visible = False
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.cbRLowerILS)
        Me.TabPage16.Controls.Add(Me.gbILSRearL)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(636, 330)
        Me.TabPage16.Text = "Rear Lower"
        '
        'cbRLowerILS
        '
        Me.cbRLowerILS.Location = New System.Drawing.Point(8, 8)
        Me.cbRLowerILS.Name = "cbRLowerILS"
        Me.cbRLowerILS.Size = New System.Drawing.Size(160, 17)
        Me.cbRLowerILS.Text = "Rear Lower ILS"
        '
        'gbILSRearL
        '
        Me.gbILSRearL.Controls.Add(Me.lblILSRLPattern)
        Me.gbILSRearL.Controls.Add(Me.cmbILSRLPattern)
        Me.gbILSRearL.Controls.Add(Me.lblILSRLIntersection)
        Me.gbILSRearL.Controls.Add(Me.cmbILSRLIntersection)
        Me.gbILSRearL.Controls.Add(Me.cbILSRLDimming)
        Me.gbILSRearL.Controls.Add(Me.cbILSRLCutOff)
        Me.gbILSRearL.Controls.Add(Me.cbILSRLWorkLight)
        Me.gbILSRearL.Controls.Add(Me.cbILSRLCruiseLight)
        Me.gbILSRearL.Enabled = False
        Me.gbILSRearL.Location = New System.Drawing.Point(3, 32)
        Me.gbILSRearL.Name = "gbILSRearL"
        Me.gbILSRearL.Size = New System.Drawing.Size(628, 292)
        Me.gbILSRearL.Text = "Rear Lower ILS"
        '
        'lblILSRLPattern
        '
        Me.lblILSRLPattern.Location = New System.Drawing.Point(10, 24)
        Me.lblILSRLPattern.Name = "lblILSRLPattern"
        Me.lblILSRLPattern.Size = New System.Drawing.Size(80, 17)
        Me.lblILSRLPattern.Text = "Pattern"
        '
        'cmbILSRLPattern
        '
        Me.cmbILSRLPattern.Items.AddRange(New Object() {"None", "ILS Rear Lower Pattern 1", "ILS Rear Lower Pattern 2", "ILS Rear Lower Pattern 3", "ILS Rear Lower Pattern 4", "ILS Rear Lower Pattern 5", "ILS Rear Lower Pattern 6", "ILS Rear Lower Pattern 7", "ILS Rear Lower Pattern 8", "ILS Rear Lower Pattern 9", "ILS Rear Lower Pattern 10", "ILS Rear Lower Pattern 11", "ILS Rear Lower Pattern 12", "ILS Rear Lower Pattern 13", "ILS Rear Lower Pattern 14", "ILS Rear Lower Pattern 15", "ILS Rear Lower Pattern 16", "ILS Rear Lower Pattern 17", "ILS Rear Lower Pattern 18", "ILS Rear Lower Pattern 19", "ILS Rear Lower Pattern 20", "ILS Rear Lower Pattern 21", "ILS Rear Lower Pattern 22", "ILS Rear Lower Pattern 23", "ILS Rear Lower Pattern 24", "ILS Rear Lower Pattern 25", "ILS Rear Lower Pattern 26", "ILS Rear Lower Pattern 27", "ILS Rear Lower Pattern 28"})
        Me.cmbILSRLPattern.Location = New System.Drawing.Point(96, 20)
        Me.cmbILSRLPattern.Name = "cmbILSRLPattern"
        Me.cmbILSRLPattern.Size = New System.Drawing.Size(240, 21)
        '
        'lblILSRLIntersection
        '
        Me.lblILSRLIntersection.Location = New System.Drawing.Point(10, 24)
        Me.lblILSRLIntersection.Name = "lblILSRLIntersection"
        Me.lblILSRLIntersection.Size = New System.Drawing.Size(80, 17)
        Me.lblILSRLIntersection.Text = "Intersection"
        '
        'cmbILSRLIntersection
        '
        Me.cmbILSRLIntersection.Items.AddRange(New Object() {"None", "ILS Rear Lower Intersection 1", "ILS Rear Lower Intersection 2", "ILS Rear Lower Intersection 3", "ILS Rear Lower Intersection 4", "ILS Rear Lower Intersection 5", "ILS Rear Lower Intersection 6", "ILS Rear Lower Intersection 7", "ILS Rear Lower Intersection 8", "ILS Rear Lower Intersection 9", "ILS Rear Lower Intersection 10", "ILS Rear Lower Intersection 11", "ILS Rear Lower Intersection 12", "ILS Rear Lower Intersection 13", "ILS Rear Lower Intersection 14", "ILS Rear Lower Intersection 15", "ILS Rear Lower Intersection 16", "ILS Rear Lower Intersection 17", "ILS Rear Lower Intersection 18", "ILS Rear Lower Intersection 19", "ILS Rear Lower Intersection 20", "ILS Rear Lower Intersection 21", "ILS Rear Lower Intersection 22", "ILS Rear Lower Intersection 23", "ILS Rear Lower Intersection 24", "ILS Rear Lower Intersection 25", "ILS Rear Lower Intersection 26", "ILS Rear Lower Intersection 27", "ILS Rear Lower Intersection 28"})
        Me.cmbILSRLIntersection.Location = New System.Drawing.Point(96, 20)
        Me.cmbILSRLIntersection.Name = "cmbILSRLIntersection"
        Me.cmbILSRLIntersection.Size = New System.Drawing.Size(240, 21)
        '
        'cbILSRLDimming
        '
        Me.cbILSRLDimming.AutoCheck = False
        Me.cbILSRLDimming.Location = New System.Drawing.Point(10, 56)
        Me.cbILSRLDimming.Name = "cbILSRLDimming"
        Me.cbILSRLDimming.Size = New System.Drawing.Size(180, 17)
        Me.cbILSRLDimming.Text = "Dimming"
        '
        'cbILSRLCutOff
        '
        Me.cbILSRLCutOff.AutoCheck = False
        Me.cbILSRLCutOff.Location = New System.Drawing.Point(10, 82)
        Me.cbILSRLCutOff.Name = "cbILSRLCutOff"
        Me.cbILSRLCutOff.Size = New System.Drawing.Size(180, 17)
        Me.cbILSRLCutOff.Text = "Light Cutoff"
        '
        'cbILSRLWorkLight
        '
        Me.cbILSRLWorkLight.AutoCheck = False
        Me.cbILSRLWorkLight.Location = New System.Drawing.Point(10, 108)
        Me.cbILSRLWorkLight.Name = "cbILSRLWorkLight"
        Me.cbILSRLWorkLight.Size = New System.Drawing.Size(180, 17)
        Me.cbILSRLWorkLight.Text = "Work Light"
        '
        'cbILSRLCruiseLight
        '
        Me.cbILSRLCruiseLight.AutoCheck = False
        Me.cbILSRLCruiseLight.Location = New System.Drawing.Point(10, 134)
        Me.cbILSRLCruiseLight.Name = "cbILSRLCruiseLight"
        Me.cbILSRLCruiseLight.Size = New System.Drawing.Size(180, 17)
        Me.cbILSRLCruiseLight.Text = "Cruise Light"
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.cbRUpperILS)
        Me.TabPage17.Controls.Add(Me.gbILSRearU)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(636, 330)
        Me.TabPage17.Text = "Rear Upper"
        '
        'cbRUpperILS
        '
        Me.cbRUpperILS.Location = New System.Drawing.Point(8, 8)
        Me.cbRUpperILS.Name = "cbRUpperILS"
        Me.cbRUpperILS.Size = New System.Drawing.Size(160, 17)
        Me.cbRUpperILS.Text = "Rear Upper ILS"
        '
        'gbILSRearU
        '
        Me.gbILSRearU.Controls.Add(Me.lblILSRUPattern)
        Me.gbILSRearU.Controls.Add(Me.cmbILSRUPattern)
        Me.gbILSRearU.Controls.Add(Me.lblILSRUIntersection)
        Me.gbILSRearU.Controls.Add(Me.cmbILSRUIntersection)
        Me.gbILSRearU.Controls.Add(Me.cbILSRUDimming)
        Me.gbILSRearU.Controls.Add(Me.cbILSRUCutOff)
        Me.gbILSRearU.Controls.Add(Me.cbILSRUWorkLight)
        Me.gbILSRearU.Controls.Add(Me.cbILSRUCruiseLight)
        Me.gbILSRearU.Enabled = False
        Me.gbILSRearU.Location = New System.Drawing.Point(3, 32)
        Me.gbILSRearU.Name = "gbILSRearU"
        Me.gbILSRearU.Size = New System.Drawing.Size(628, 292)
        Me.gbILSRearU.Text = "Rear Upper ILS"
        '
        'lblILSRUPattern
        '
        Me.lblILSRUPattern.Location = New System.Drawing.Point(10, 24)
        Me.lblILSRUPattern.Name = "lblILSRUPattern"
        Me.lblILSRUPattern.Size = New System.Drawing.Size(80, 17)
        Me.lblILSRUPattern.Text = "Pattern"
        '
        'cmbILSRUPattern
        '
        Me.cmbILSRUPattern.Items.AddRange(New Object() {"None", "ILS Rear Upper Pattern 1", "ILS Rear Upper Pattern 2", "ILS Rear Upper Pattern 3", "ILS Rear Upper Pattern 4", "ILS Rear Upper Pattern 5", "ILS Rear Upper Pattern 6", "ILS Rear Upper Pattern 7", "ILS Rear Upper Pattern 8", "ILS Rear Upper Pattern 9", "ILS Rear Upper Pattern 10", "ILS Rear Upper Pattern 11", "ILS Rear Upper Pattern 12", "ILS Rear Upper Pattern 13", "ILS Rear Upper Pattern 14", "ILS Rear Upper Pattern 15", "ILS Rear Upper Pattern 16", "ILS Rear Upper Pattern 17", "ILS Rear Upper Pattern 18", "ILS Rear Upper Pattern 19", "ILS Rear Upper Pattern 20", "ILS Rear Upper Pattern 21", "ILS Rear Upper Pattern 22", "ILS Rear Upper Pattern 23", "ILS Rear Upper Pattern 24", "ILS Rear Upper Pattern 25", "ILS Rear Upper Pattern 26", "ILS Rear Upper Pattern 27", "ILS Rear Upper Pattern 28"})
        Me.cmbILSRUPattern.Location = New System.Drawing.Point(96, 20)
        Me.cmbILSRUPattern.Name = "cmbILSRUPattern"
        Me.cmbILSRUPattern.Size = New System.Drawing.Size(240, 21)
        '
        'lblILSRUIntersection
        '
        Me.lblILSRUIntersection.Location = New System.Drawing.Point(10, 24)
        Me.lblILSRUIntersection.Name = "lblILSRUIntersection"
        Me.lblILSRUIntersection.Size = New System.Drawing.Size(80, 17)
        Me.lblILSRUIntersection.Text = "Intersection"
        '
        'cmbILSRUIntersection
        '
        Me.cmbILSRUIntersection.Items.AddRange(New Object() {"None", "ILS Rear Upper Intersection 1", "ILS Rear Upper Intersection 2", "ILS Rear Upper Intersection 3", "ILS Rear Upper Intersection 4", "ILS Rear Upper Intersection 5", "ILS Rear Upper Intersection 6", "ILS Rear Upper Intersection 7", "ILS Rear Upper Intersection 8", "ILS Rear Upper Intersection 9", "ILS Rear Upper Intersection 10", "ILS Rear Upper Intersection 11", "ILS Rear Upper Intersection 12", "ILS Rear Upper Intersection 13", "ILS Rear Upper Intersection 14", "ILS Rear Upper Intersection 15", "ILS Rear Upper Intersection 16", "ILS Rear Upper Intersection 17", "ILS Rear Upper Intersection 18", "ILS Rear Upper Intersection 19", "ILS Rear Upper Intersection 20", "ILS Rear Upper Intersection 21", "ILS Rear Upper Intersection 22", "ILS Rear Upper Intersection 23", "ILS Rear Upper Intersection 24", "ILS Rear Upper Intersection 25", "ILS Rear Upper Intersection 26", "ILS Rear Upper Intersection 27", "ILS Rear Upper Intersection 28"})
        Me.cmbILSRUIntersection.Location = New System.Drawing.Point(96, 20)
        Me.cmbILSRUIntersection.Name = "cmbILSRUIntersection"
        Me.cmbILSRUIntersection.Size = New System.Drawing.Size(240, 21)
        '
        'cbILSRUDimming
        '
        Me.cbILSRUDimming.AutoCheck = False
        Me.cbILSRUDimming.Location = New System.Drawing.Point(10, 56)
        Me.cbILSRUDimming.Name = "cbILSRUDimming"
        Me.cbILSRUDimming.Size = New System.Drawing.Size(180, 17)
        Me.cbILSRUDimming.Text = "Dimming"
        '
        'cbILSRUCutOff
        '
        Me.cbILSRUCutOff.AutoCheck = False
        Me.cbILSRUCutOff.Location = New System.Drawing.Point(10, 82)
        Me.cbILSRUCutOff.Name = "cbILSRUCutOff"
        Me.cbILSRUCutOff.Size = New System.Drawing.Size(180, 17)
        Me.cbILSRUCutOff.Text = "Light Cutoff"
        '
        'cbILSRUWorkLight
        '
        Me.cbILSRUWorkLight.AutoCheck = False
        Me.cbILSRUWorkLight.Location = New System.Drawing.Point(10, 108)
        Me.cbILSRUWorkLight.Name = "cbILSRUWorkLight"
        Me.cbILSRUWorkLight.Size = New System.Drawing.Size(180, 17)
        Me.cbILSRUWorkLight.Text = "Work Light"
        '
        'cbILSRUCruiseLight
        '
        Me.cbILSRUCruiseLight.AutoCheck = False
        Me.cbILSRUCruiseLight.Location = New System.Drawing.Point(10, 134)
        Me.cbILSRUCruiseLight.Name = "cbILSRUCruiseLight"
        Me.cbILSRUCruiseLight.Size = New System.Drawing.Size(180, 17)
        Me.cbILSRUCruiseLight.Text = "Cruise Light"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.cbspecFSM)
        Me.TabPage7.Controls.Add(Me.gbSpecSMFront)
        Me.TabPage7.Controls.Add(Me.cbspecRSM)
        Me.TabPage7.Controls.Add(Me.gbSpecSMRear)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(660, 362)
        Me.TabPage7.Text = "SpectraLux"
        '
        'cbspecFSM
        '
        Me.cbspecFSM.Location = New System.Drawing.Point(8, 8)
        Me.cbspecFSM.Name = "cbspecFSM"
        Me.cbspecFSM.Size = New System.Drawing.Size(200, 17)
        Me.cbspecFSM.Text = "CN SignalMaster Front"
        '
        'gbSpecSMFront
        '
        Me.gbSpecSMFront.Controls.Add(Me.lblSpecFSMPattern)
        Me.gbSpecSMFront.Controls.Add(Me.cmbSpecFSMPattern)
        Me.gbSpecSMFront.Controls.Add(Me.lblSpecFSMIntersection)
        Me.gbSpecSMFront.Controls.Add(Me.cmbSpecFSMIntersection)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMWLCutoff)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMSceneLight)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMSceneLeft)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMSceneRight)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMDimming)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMTakedown)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMFlashTD)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMFLCutoff)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMSteadyBurn)
        Me.gbSpecSMFront.Controls.Add(Me.cbSpecFSMCruiseLight)
        Me.gbSpecSMFront.Enabled = False
        Me.gbSpecSMFront.Location = New System.Drawing.Point(3, 32)
        Me.gbSpecSMFront.Name = "gbSpecSMFront"
        Me.gbSpecSMFront.Size = New System.Drawing.Size(318, 324)
        Me.gbSpecSMFront.Text = "CN SignalMaster Front"
        '
        'lblSpecFSMPattern
        '
        Me.lblSpecFSMPattern.Location = New System.Drawing.Point(8, 24)
        Me.lblSpecFSMPattern.Name = "lblSpecFSMPattern"
        Me.lblSpecFSMPattern.Size = New System.Drawing.Size(70, 17)
        Me.lblSpecFSMPattern.Text = "Pattern"
        '
        'cmbSpecFSMPattern
        '
        Me.cmbSpecFSMPattern.Items.AddRange(New Object() {"None", "CN SM Front Pattern 1", "CN SM Front Pattern 2", "CN SM Front Pattern 3", "CN SM Front Pattern 4", "CN SM Front Pattern 5", "CN SM Front Pattern 6", "CN SM Front Pattern 7", "CN SM Front Pattern 8", "CN SM Front Pattern 9", "CN SM Front Pattern 10", "CN SM Front Pattern 11", "CN SM Front Pattern 12", "CN SM Front Pattern 13", "CN SM Front Pattern 14", "CN SM Front Pattern 15", "CN SM Front Pattern 16", "CN SM Front Pattern 17", "CN SM Front Pattern 18", "CN SM Front Pattern 19", "CN SM Front Pattern 20", "CN SM Front Pattern 21", "CN SM Front Pattern 22", "CN SM Front Pattern 23", "CN SM Front Pattern 24", "CN SM Front Pattern 25", "CN SM Front Pattern 26", "CN SM Front Pattern 27", "CN SM Front Pattern 28"})
        Me.cmbSpecFSMPattern.Location = New System.Drawing.Point(80, 20)
        Me.cmbSpecFSMPattern.Name = "cmbSpecFSMPattern"
        Me.cmbSpecFSMPattern.Size = New System.Drawing.Size(228, 21)
        '
        'lblSpecFSMIntersection
        '
        Me.lblSpecFSMIntersection.Location = New System.Drawing.Point(8, 24)
        Me.lblSpecFSMIntersection.Name = "lblSpecFSMIntersection"
        Me.lblSpecFSMIntersection.Size = New System.Drawing.Size(70, 17)
        Me.lblSpecFSMIntersection.Text = "Intersection"
        '
        'cmbSpecFSMIntersection
        '
        Me.cmbSpecFSMIntersection.Items.AddRange(New Object() {"None", "CN SM Front Intersection 1", "CN SM Front Intersection 2", "CN SM Front Intersection 3", "CN SM Front Intersection 4", "CN SM Front Intersection 5", "CN SM Front Intersection 6", "CN SM Front Intersection 7", "CN SM Front Intersection 8", "CN SM Front Intersection 9", "CN SM Front Intersection 10", "CN SM Front Intersection 11", "CN SM Front Intersection 12", "CN SM Front Intersection 13", "CN SM Front Intersection 14", "CN SM Front Intersection 15", "CN SM Front Intersection 16", "CN SM Front Intersection 17", "CN SM Front Intersection 18", "CN SM Front Intersection 19", "CN SM Front Intersection 20", "CN SM Front Intersection 21", "CN SM Front Intersection 22", "CN SM Front Intersection 23", "CN SM Front Intersection 24", "CN SM Front Intersection 25", "CN SM Front Intersection 26", "CN SM Front Intersection 27", "CN SM Front Intersection 28"})
        Me.cmbSpecFSMIntersection.Location = New System.Drawing.Point(80, 20)
        Me.cmbSpecFSMIntersection.Name = "cmbSpecFSMIntersection"
        Me.cmbSpecFSMIntersection.Size = New System.Drawing.Size(228, 21)
        '
        'cbSpecFSMWLCutoff
        '
        Me.cbSpecFSMWLCutoff.AutoCheck = False
        Me.cbSpecFSMWLCutoff.Location = New System.Drawing.Point(8, 52)
        Me.cbSpecFSMWLCutoff.Name = "cbSpecFSMWLCutoff"
        Me.cbSpecFSMWLCutoff.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMWLCutoff.Text = "White Cutoff"
        '
        'cbSpecFSMSceneLight
        '
        Me.cbSpecFSMSceneLight.AutoCheck = False
        Me.cbSpecFSMSceneLight.Location = New System.Drawing.Point(8, 76)
        Me.cbSpecFSMSceneLight.Name = "cbSpecFSMSceneLight"
        Me.cbSpecFSMSceneLight.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMSceneLight.Text = "Scene Light"
        '
        'cbSpecFSMSceneLeft
        '
        Me.cbSpecFSMSceneLeft.AutoCheck = False
        Me.cbSpecFSMSceneLeft.Location = New System.Drawing.Point(8, 100)
        Me.cbSpecFSMSceneLeft.Name = "cbSpecFSMSceneLeft"
        Me.cbSpecFSMSceneLeft.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMSceneLeft.Text = "Scene Left"
        '
        'cbSpecFSMSceneRight
        '
        Me.cbSpecFSMSceneRight.AutoCheck = False
        Me.cbSpecFSMSceneRight.Location = New System.Drawing.Point(8, 124)
        Me.cbSpecFSMSceneRight.Name = "cbSpecFSMSceneRight"
        Me.cbSpecFSMSceneRight.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMSceneRight.Text = "Scene Right"
        '
        'cbSpecFSMDimming
        '
        Me.cbSpecFSMDimming.AutoCheck = False
        Me.cbSpecFSMDimming.Location = New System.Drawing.Point(8, 148)
        Me.cbSpecFSMDimming.Name = "cbSpecFSMDimming"
        Me.cbSpecFSMDimming.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMDimming.Text = "Front Dimming"
        '
        'cbSpecFSMTakedown
        '
        Me.cbSpecFSMTakedown.AutoCheck = False
        Me.cbSpecFSMTakedown.Location = New System.Drawing.Point(8, 172)
        Me.cbSpecFSMTakedown.Name = "cbSpecFSMTakedown"
        Me.cbSpecFSMTakedown.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMTakedown.Text = "Takedown"
        '
        'cbSpecFSMFlashTD
        '
        Me.cbSpecFSMFlashTD.AutoCheck = False
        Me.cbSpecFSMFlashTD.Location = New System.Drawing.Point(8, 196)
        Me.cbSpecFSMFlashTD.Name = "cbSpecFSMFlashTD"
        Me.cbSpecFSMFlashTD.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMFlashTD.Text = "Flashing Takedown"
        '
        'cbSpecFSMFLCutoff
        '
        Me.cbSpecFSMFLCutoff.AutoCheck = False
        Me.cbSpecFSMFLCutoff.Location = New System.Drawing.Point(8, 220)
        Me.cbSpecFSMFLCutoff.Name = "cbSpecFSMFLCutoff"
        Me.cbSpecFSMFLCutoff.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMFLCutoff.Text = "Front Cutoff"
        '
        'cbSpecFSMSteadyBurn
        '
        Me.cbSpecFSMSteadyBurn.AutoCheck = False
        Me.cbSpecFSMSteadyBurn.Location = New System.Drawing.Point(8, 244)
        Me.cbSpecFSMSteadyBurn.Name = "cbSpecFSMSteadyBurn"
        Me.cbSpecFSMSteadyBurn.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMSteadyBurn.Text = "Steady Burn"
        '
        'cbSpecFSMCruiseLight
        '
        Me.cbSpecFSMCruiseLight.AutoCheck = False
        Me.cbSpecFSMCruiseLight.Location = New System.Drawing.Point(8, 268)
        Me.cbSpecFSMCruiseLight.Name = "cbSpecFSMCruiseLight"
        Me.cbSpecFSMCruiseLight.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecFSMCruiseLight.Text = "Front Cruise"
        '
        'cbspecRSM
        '
        Me.cbspecRSM.Location = New System.Drawing.Point(331, 8)
        Me.cbspecRSM.Name = "cbspecRSM"
        Me.cbspecRSM.Size = New System.Drawing.Size(200, 17)
        Me.cbspecRSM.Text = "CN SignalMaster Rear"
        '
        'gbSpecSMRear
        '
        Me.gbSpecSMRear.Controls.Add(Me.lblSpecRSMPattern)
        Me.gbSpecSMRear.Controls.Add(Me.cmbSpecRSMPattern)
        Me.gbSpecSMRear.Controls.Add(Me.lblSpecRSMIntersection)
        Me.gbSpecSMRear.Controls.Add(Me.cmbSpecRSMIntersection)
        Me.gbSpecSMRear.Controls.Add(Me.cbSpecRSMCruiseLight)
        Me.gbSpecSMRear.Controls.Add(Me.cbSpecRSMDimming)
        Me.gbSpecSMRear.Controls.Add(Me.cbSpecRSMRLCutoff)
        Me.gbSpecSMRear.Controls.Add(Me.cbSpecRSMWorkLight)
        Me.gbSpecSMRear.Enabled = False
        Me.gbSpecSMRear.Location = New System.Drawing.Point(326, 32)
        Me.gbSpecSMRear.Name = "gbSpecSMRear"
        Me.gbSpecSMRear.Size = New System.Drawing.Size(318, 160)
        Me.gbSpecSMRear.Text = "CN SignalMaster Rear"
        '
        'lblSpecRSMPattern
        '
        Me.lblSpecRSMPattern.Location = New System.Drawing.Point(8, 24)
        Me.lblSpecRSMPattern.Name = "lblSpecRSMPattern"
        Me.lblSpecRSMPattern.Size = New System.Drawing.Size(70, 17)
        Me.lblSpecRSMPattern.Text = "Pattern"
        '
        'cmbSpecRSMPattern
        '
        Me.cmbSpecRSMPattern.Items.AddRange(New Object() {"None", "CN SM Rear Pattern 1", "CN SM Rear Pattern 2", "CN SM Rear Pattern 3", "CN SM Rear Pattern 4", "CN SM Rear Pattern 5", "CN SM Rear Pattern 6", "CN SM Rear Pattern 7", "CN SM Rear Pattern 8", "CN SM Rear Pattern 9", "CN SM Rear Pattern 10", "CN SM Rear Pattern 11", "CN SM Rear Pattern 12", "CN SM Rear Pattern 13", "CN SM Rear Pattern 14", "CN SM Rear Pattern 15", "CN SM Rear Pattern 16", "CN SM Rear Pattern 17", "CN SM Rear Pattern 18", "CN SM Rear Pattern 19", "CN SM Rear Pattern 20", "CN SM Rear Pattern 21", "CN SM Rear Pattern 22", "CN SM Rear Pattern 23", "CN SM Rear Pattern 24", "CN SM Rear Pattern 25", "CN SM Rear Pattern 26", "CN SM Rear Pattern 27", "CN SM Rear Pattern 28"})
        Me.cmbSpecRSMPattern.Location = New System.Drawing.Point(80, 20)
        Me.cmbSpecRSMPattern.Name = "cmbSpecRSMPattern"
        Me.cmbSpecRSMPattern.Size = New System.Drawing.Size(228, 21)
        '
        'lblSpecRSMIntersection
        '
        Me.lblSpecRSMIntersection.Location = New System.Drawing.Point(8, 24)
        Me.lblSpecRSMIntersection.Name = "lblSpecRSMIntersection"
        Me.lblSpecRSMIntersection.Size = New System.Drawing.Size(70, 17)
        Me.lblSpecRSMIntersection.Text = "Intersection"
        '
        'cmbSpecRSMIntersection
        '
        Me.cmbSpecRSMIntersection.Items.AddRange(New Object() {"None", "CN SM Rear Intersection 1", "CN SM Rear Intersection 2", "CN SM Rear Intersection 3", "CN SM Rear Intersection 4", "CN SM Rear Intersection 5", "CN SM Rear Intersection 6", "CN SM Rear Intersection 7", "CN SM Rear Intersection 8", "CN SM Rear Intersection 9", "CN SM Rear Intersection 10", "CN SM Rear Intersection 11", "CN SM Rear Intersection 12", "CN SM Rear Intersection 13", "CN SM Rear Intersection 14", "CN SM Rear Intersection 15", "CN SM Rear Intersection 16", "CN SM Rear Intersection 17", "CN SM Rear Intersection 18", "CN SM Rear Intersection 19", "CN SM Rear Intersection 20", "CN SM Rear Intersection 21", "CN SM Rear Intersection 22", "CN SM Rear Intersection 23", "CN SM Rear Intersection 24", "CN SM Rear Intersection 25", "CN SM Rear Intersection 26", "CN SM Rear Intersection 27", "CN SM Rear Intersection 28"})
        Me.cmbSpecRSMIntersection.Location = New System.Drawing.Point(80, 20)
        Me.cmbSpecRSMIntersection.Name = "cmbSpecRSMIntersection"
        Me.cmbSpecRSMIntersection.Size = New System.Drawing.Size(228, 21)
        '
        'cbSpecRSMCruiseLight
        '
        Me.cbSpecRSMCruiseLight.AutoCheck = False
        Me.cbSpecRSMCruiseLight.Location = New System.Drawing.Point(8, 52)
        Me.cbSpecRSMCruiseLight.Name = "cbSpecRSMCruiseLight"
        Me.cbSpecRSMCruiseLight.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecRSMCruiseLight.Text = "Rear Cruise"
        '
        'cbSpecRSMDimming
        '
        Me.cbSpecRSMDimming.AutoCheck = False
        Me.cbSpecRSMDimming.Location = New System.Drawing.Point(8, 76)
        Me.cbSpecRSMDimming.Name = "cbSpecRSMDimming"
        Me.cbSpecRSMDimming.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecRSMDimming.Text = "Rear Dimming"
        '
        'cbSpecRSMRLCutoff
        '
        Me.cbSpecRSMRLCutoff.AutoCheck = False
        Me.cbSpecRSMRLCutoff.Location = New System.Drawing.Point(8, 100)
        Me.cbSpecRSMRLCutoff.Name = "cbSpecRSMRLCutoff"
        Me.cbSpecRSMRLCutoff.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecRSMRLCutoff.Text = "Rear Cutoff"
        '
        'cbSpecRSMWorkLight
        '
        Me.cbSpecRSMWorkLight.AutoCheck = False
        Me.cbSpecRSMWorkLight.Location = New System.Drawing.Point(8, 124)
        Me.cbSpecRSMWorkLight.Name = "cbSpecRSMWorkLight"
        Me.cbSpecRSMWorkLight.Size = New System.Drawing.Size(302, 17)
        Me.cbSpecRSMWorkLight.Text = "Work Light"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.gp2Relay)
        Me.TabPage8.Controls.Add(Me.gbSSP2000RelayFunct)
        Me.TabPage8.Controls.Add(Me.gbSSP2000ActiveHiLo)
        Me.TabPage8.Controls.Add(Me.gbSSP2000PhaseAB)
        Me.TabPage8.Controls.Add(Me.gbSSP2000OffState)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(660, 362)
        Me.TabPage8.Text = "Relay"
        '
        'gp2Relay
        '
        Me.gp2Relay.Controls.Add(Me.Label13)
        Me.gp2Relay.Controls.Add(Me.cbSSP2000LBHRelay)
        Me.gp2Relay.Controls.Add(Me.lblSSP2000HiLo)
        Me.gp2Relay.Controls.Add(Me.cbSSP2000LBHLRelay)
        Me.gp2Relay.Controls.Add(Me.lblSSP2000_2AOut)
        Me.gp2Relay.Controls.Add(Me.cbSSP2000LBH2Relay)
        Me.gp2Relay.Controls.Add(Me.Label8)
        Me.gp2Relay.Location = New System.Drawing.Point(3, 3)
        Me.gp2Relay.Name = "gp2Relay"
        Me.gp2Relay.Size = New System.Drawing.Size(300, 350)
        Me.gp2Relay.Text = "Relay Outputs"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(284, 17)
        Me.Label13.Text = "Active High"
        '
        'cbSSP2000LBHRelay
        '
        Me.cbSSP2000LBHRelay.Items.AddRange(New Object() {"Relay 1 Active High", "Relay 2 Active High", "Relay 3 Active High", "Relay 4 Active High", "Relay 5 Active High", "Relay 6 Active High"})
        Me.cbSSP2000LBHRelay.Location = New System.Drawing.Point(8, 36)
        Me.cbSSP2000LBHRelay.Name = "cbSSP2000LBHRelay"
        Me.cbSSP2000LBHRelay.Size = New System.Drawing.Size(284, 94)
        '
        'lblSSP2000HiLo
        '
        Me.lblSSP2000HiLo.Location = New System.Drawing.Point(8, 138)
        Me.lblSSP2000HiLo.Name = "lblSSP2000HiLo"
        Me.lblSSP2000HiLo.Size = New System.Drawing.Size(284, 17)
        Me.lblSSP2000HiLo.Text = "Active High/Low"
        '
        'cbSSP2000LBHLRelay
        '
        Me.cbSSP2000LBHLRelay.Items.AddRange(New Object() {"Relay 10 Active Hi/Lo"})
        Me.cbSSP2000LBHLRelay.Location = New System.Drawing.Point(8, 156)
        Me.cbSSP2000LBHLRelay.Name = "cbSSP2000LBHLRelay"
        Me.cbSSP2000LBHLRelay.Size = New System.Drawing.Size(284, 19)
        '
        'lblSSP2000_2AOut
        '
        Me.lblSSP2000_2AOut.Location = New System.Drawing.Point(8, 186)
        Me.lblSSP2000_2AOut.Name = "lblSSP2000_2AOut"
        Me.lblSSP2000_2AOut.Size = New System.Drawing.Size(284, 17)
        Me.lblSSP2000_2AOut.Text = "2 Amp Outputs, Active High"
        '
        'cbSSP2000LBH2Relay
        '
        Me.cbSSP2000LBH2Relay.Items.AddRange(New Object() {"Relay 11 Active HI", "Relay 12 Active HI", "Relay 13 Active HI", "Relay 14 Active HI"})
        Me.cbSSP2000LBH2Relay.Location = New System.Drawing.Point(8, 204)
        Me.cbSSP2000LBH2Relay.Name = "cbSSP2000LBH2Relay"
        Me.cbSSP2000LBH2Relay.Size = New System.Drawing.Size(284, 64)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 290)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(284, 52)
        Me.Label8.Text = "Pick a relay, then set its function, active level, phase and off state."
        '
        'gbSSP2000RelayFunct
        '
        Me.gbSSP2000RelayFunct.Controls.Add(Me.rbSSP2000SteadyOn)
        Me.gbSSP2000RelayFunct.Controls.Add(Me.rbSSP2000_75FPM)
        Me.gbSSP2000RelayFunct.Controls.Add(Me.rbSSP2000_90FPM)
        Me.gbSSP2000RelayFunct.Controls.Add(Me.rbSSP2000_120FPM)
        Me.gbSSP2000RelayFunct.Controls.Add(Me.rbSSP2000_200FPM)
        Me.gbSSP2000RelayFunct.Controls.Add(Me.rbSSP2000_300FPM)
        Me.gbSSP2000RelayFunct.Enabled = False
        Me.gbSSP2000RelayFunct.Location = New System.Drawing.Point(317, 10)
        Me.gbSSP2000RelayFunct.Name = "gbSSP2000RelayFunct"
        Me.gbSSP2000RelayFunct.Size = New System.Drawing.Size(325, 125)
        Me.gbSSP2000RelayFunct.Text = "Relay Function"
        '
        'rbSSP2000SteadyOn
        '
        Me.rbSSP2000SteadyOn.Location = New System.Drawing.Point(10, 20)
        Me.rbSSP2000SteadyOn.Name = "rbSSP2000SteadyOn"
        Me.rbSSP2000SteadyOn.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000SteadyOn.Text = "Steady On"
        '
        'rbSSP2000_75FPM
        '
        Me.rbSSP2000_75FPM.Location = New System.Drawing.Point(10, 44)
        Me.rbSSP2000_75FPM.Name = "rbSSP2000_75FPM"
        Me.rbSSP2000_75FPM.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000_75FPM.Text = "Flashing 75 FPM"
        '
        'rbSSP2000_90FPM
        '
        Me.rbSSP2000_90FPM.Location = New System.Drawing.Point(10, 68)
        Me.rbSSP2000_90FPM.Name = "rbSSP2000_90FPM"
        Me.rbSSP2000_90FPM.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000_90FPM.Text = "Flashing 90 FPM"
        '
        'rbSSP2000_120FPM
        '
        Me.rbSSP2000_120FPM.Location = New System.Drawing.Point(165, 20)
        Me.rbSSP2000_120FPM.Name = "rbSSP2000_120FPM"
        Me.rbSSP2000_120FPM.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000_120FPM.Text = "Flashing 120 FPM"
        '
        'rbSSP2000_200FPM
        '
        Me.rbSSP2000_200FPM.Location = New System.Drawing.Point(165, 44)
        Me.rbSSP2000_200FPM.Name = "rbSSP2000_200FPM"
        Me.rbSSP2000_200FPM.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000_200FPM.Text = "Flashing 200 FPM"
        '
        'rbSSP2000_300FPM
        '
        Me.rbSSP2000_300FPM.Location = New System.Drawing.Point(165, 68)
        Me.rbSSP2000_300FPM.Name = "rbSSP2000_300FPM"
        Me.rbSSP2000_300FPM.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000_300FPM.Text = "Flashing 300 FPM"
        '
        'gbSSP2000ActiveHiLo
        '
        Me.gbSSP2000ActiveHiLo.Controls.Add(Me.rbSSP2000ActiveHi)
        Me.gbSSP2000ActiveHiLo.Controls.Add(Me.rbSSP2000ActiveLo)
        Me.gbSSP2000ActiveHiLo.Enabled = False
        Me.gbSSP2000ActiveHiLo.Location = New System.Drawing.Point(317, 150)
        Me.gbSSP2000ActiveHiLo.Name = "gbSSP2000ActiveHiLo"
        Me.gbSSP2000ActiveHiLo.Size = New System.Drawing.Size(325, 50)
        Me.gbSSP2000ActiveHiLo.Text = "Active Level"
        '
        'rbSSP2000ActiveHi
        '
        Me.rbSSP2000ActiveHi.Location = New System.Drawing.Point(10, 20)
        Me.rbSSP2000ActiveHi.Name = "rbSSP2000ActiveHi"
        Me.rbSSP2000ActiveHi.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000ActiveHi.Text = "Active High"
        '
        'rbSSP2000ActiveLo
        '
        Me.rbSSP2000ActiveLo.Location = New System.Drawing.Point(165, 20)
        Me.rbSSP2000ActiveLo.Name = "rbSSP2000ActiveLo"
        Me.rbSSP2000ActiveLo.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000ActiveLo.Text = "Active Low"
        '
        'gbSSP2000PhaseAB
        '
        Me.gbSSP2000PhaseAB.Controls.Add(Me.rbSSP2000PhaseA)
        Me.gbSSP2000PhaseAB.Controls.Add(Me.rbSSP2000PhaseB)
        Me.gbSSP2000PhaseAB.Enabled = False
        Me.gbSSP2000PhaseAB.Location = New System.Drawing.Point(317, 230)
        Me.gbSSP2000PhaseAB.Name = "gbSSP2000PhaseAB"
        Me.gbSSP2000PhaseAB.Size = New System.Drawing.Size(325, 50)
        Me.gbSSP2000PhaseAB.Text = "Phase"
        '
        'rbSSP2000PhaseA
        '
        Me.rbSSP2000PhaseA.Location = New System.Drawing.Point(10, 20)
        Me.rbSSP2000PhaseA.Name = "rbSSP2000PhaseA"
        Me.rbSSP2000PhaseA.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000PhaseA.Text = "Phase A"
        '
        'rbSSP2000PhaseB
        '
        Me.rbSSP2000PhaseB.Location = New System.Drawing.Point(165, 20)
        Me.rbSSP2000PhaseB.Name = "rbSSP2000PhaseB"
        Me.rbSSP2000PhaseB.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000PhaseB.Text = "Phase B"
        '
        'gbSSP2000OffState
        '
        Me.gbSSP2000OffState.Controls.Add(Me.rbSSP2KOpenOff)
        Me.gbSSP2000OffState.Controls.Add(Me.rbSSP2000Inverse)
        Me.gbSSP2000OffState.Enabled = False
        Me.gbSSP2000OffState.Location = New System.Drawing.Point(317, 310)
        Me.gbSSP2000OffState.Name = "gbSSP2000OffState"
        Me.gbSSP2000OffState.Size = New System.Drawing.Size(325, 50)
        Me.gbSSP2000OffState.Text = "Off State"
        '
        'rbSSP2KOpenOff
        '
        Me.rbSSP2KOpenOff.Location = New System.Drawing.Point(10, 20)
        Me.rbSSP2KOpenOff.Name = "rbSSP2KOpenOff"
        Me.rbSSP2KOpenOff.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2KOpenOff.Text = "Open Off"
        '
        'rbSSP2000Inverse
        '
        Me.rbSSP2000Inverse.Location = New System.Drawing.Point(165, 20)
        Me.rbSSP2000Inverse.Name = "rbSSP2000Inverse"
        Me.rbSSP2000Inverse.Size = New System.Drawing.Size(150, 17)
        Me.rbSSP2000Inverse.Text = "Inverse Off"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator1, Me.PagSetupMenuItem1, Me.PrintPreviewToolStripMenuItem1, Me.PrintToolStripMenuItem1, Me.toolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "&Open..."
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Text = "Save &As..."
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        '
        'PagSetupMenuItem1
        '
        Me.PagSetupMenuItem1.Name = "PagSetupMenuItem1"
        Me.PagSetupMenuItem1.Text = "Page Set&up..."
        '
        'PrintPreviewToolStripMenuItem1
        '
        Me.PrintPreviewToolStripMenuItem1.Name = "PrintPreviewToolStripMenuItem1"
        Me.PrintPreviewToolStripMenuItem1.Text = "Print Pre&view"
        '
        'PrintToolStripMenuItem1
        '
        Me.PrintToolStripMenuItem1.Name = "PrintToolStripMenuItem1"
        Me.PrintToolStripMenuItem1.Text = "&Print..."
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.toolStripSeparator3, Me.SelectAllToolStripMenuItem})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "&Edit"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripSeparator6, Me.LoadDefaultConfigurationToolStripMenuItem, Me.ToolStripSeparator8, Me.SystemOptionsToolStripMenuItem1, Me.ToolStripSeparator9, Me.ToolStripMenuItem8})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "C&onfiguration"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "&Open Configuration..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "&Save Configuration"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Save Configuration &As..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'LoadDefaultConfigurationToolStripMenuItem
        '
        Me.LoadDefaultConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadDefaultSSP3000ToolStripMenuItem, Me.LoadDefaultSSP2000ToolStripMenuItem, Me.LoadDefaultPA300CNToolStripMenuItem})
        Me.LoadDefaultConfigurationToolStripMenuItem.Name = "LoadDefaultConfigurationToolStripMenuItem"
        Me.LoadDefaultConfigurationToolStripMenuItem.Text = "Load &Default Configuration"
        '
        'LoadDefaultSSP3000ToolStripMenuItem
        '
        Me.LoadDefaultSSP3000ToolStripMenuItem.Name = "LoadDefaultSSP3000ToolStripMenuItem"
        Me.LoadDefaultSSP3000ToolStripMenuItem.Text = "SSP3000"
        '
        'LoadDefaultSSP2000ToolStripMenuItem
        '
        Me.LoadDefaultSSP2000ToolStripMenuItem.Name = "LoadDefaultSSP2000ToolStripMenuItem"
        Me.LoadDefaultSSP2000ToolStripMenuItem.Text = "SSP2000"
        '
        'LoadDefaultPA300CNToolStripMenuItem
        '
        Me.LoadDefaultPA300CNToolStripMenuItem.Name = "LoadDefaultPA300CNToolStripMenuItem"
        Me.LoadDefaultPA300CNToolStripMenuItem.Text = "PA300-CN"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'SystemOptionsToolStripMenuItem1
        '
        Me.SystemOptionsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadBlankSSP3000ConfigurationToolStripMenuItem, Me.LoadBlankSSP2000ConfigurationToolStripMenuItem, Me.LoadBlankPA300CNConfigurationToolStripMenuItem})
        Me.SystemOptionsToolStripMenuItem1.Name = "SystemOptionsToolStripMenuItem1"
        Me.SystemOptionsToolStripMenuItem1.Text = "Load &Blank Configuration"
        '
        'LoadBlankSSP3000ConfigurationToolStripMenuItem
        '
        Me.LoadBlankSSP3000ConfigurationToolStripMenuItem.Name = "LoadBlankSSP3000ConfigurationToolStripMenuItem"
        Me.LoadBlankSSP3000ConfigurationToolStripMenuItem.Text = "SSP3000"
        '
        'LoadBlankSSP2000ConfigurationToolStripMenuItem
        '
        Me.LoadBlankSSP2000ConfigurationToolStripMenuItem.Name = "LoadBlankSSP2000ConfigurationToolStripMenuItem"
        Me.LoadBlankSSP2000ConfigurationToolStripMenuItem.Text = "SSP2000"
        '
        'LoadBlankPA300CNConfigurationToolStripMenuItem
        '
        Me.LoadBlankPA300CNConfigurationToolStripMenuItem.Name = "LoadBlankPA300CNConfigurationToolStripMenuItem"
        Me.LoadBlankPA300CNConfigurationToolStripMenuItem.Text = "PA300-CN"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "E&xit"
        '
        'SystemToolStripMenuItem
        '
        Me.SystemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemOptionToolStripMenuItem1, Me.toolStripSeparator4, Me.CustomizeToolStripMenuItem})
        Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
        Me.SystemToolStripMenuItem.Text = "&System"
        '
        'SystemOptionToolStripMenuItem1
        '
        Me.SystemOptionToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbToolStripMenuItem, Me.ScreenSizeToolStripMenuItem})
        Me.SystemOptionToolStripMenuItem1.Name = "SystemOptionToolStripMenuItem1"
        Me.SystemOptionToolStripMenuItem1.Text = "&Options"
        '
        'lbToolStripMenuItem
        '
        Me.lbToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArjentToolStripMenuItem, Me.LegendToolStripMenuItem, Me.legendLPXToolStripMenuItem, Me.IntegrityToolStripMenuItem, Me.ValorToolStripMenuItem, Me.VisionToolStripMenuItem, Me.NavigatorToolStripMenuItem})
        Me.lbToolStripMenuItem.Name = "lbToolStripMenuItem"
        Me.lbToolStripMenuItem.Text = "Default &Lightbar"
        '
        'ArjentToolStripMenuItem
        '
        Me.ArjentToolStripMenuItem.CheckOnClick = True
        Me.ArjentToolStripMenuItem.Name = "ArjentToolStripMenuItem"
        Me.ArjentToolStripMenuItem.Text = "Arjent"
        '
        'LegendToolStripMenuItem
        '
        Me.LegendToolStripMenuItem.CheckOnClick = True
        Me.LegendToolStripMenuItem.Name = "LegendToolStripMenuItem"
        Me.LegendToolStripMenuItem.Text = "Legend"
        '
        'legendLPXToolStripMenuItem
        '
        Me.legendLPXToolStripMenuItem.CheckOnClick = True
        Me.legendLPXToolStripMenuItem.Name = "legendLPXToolStripMenuItem"
        Me.legendLPXToolStripMenuItem.Text = "Legend LPX"
        '
        'IntegrityToolStripMenuItem
        '
        Me.IntegrityToolStripMenuItem.CheckOnClick = True
        Me.IntegrityToolStripMenuItem.Name = "IntegrityToolStripMenuItem"
        Me.IntegrityToolStripMenuItem.Text = "Integrity"
        '
        'ValorToolStripMenuItem
        '
        Me.ValorToolStripMenuItem.CheckOnClick = True
        Me.ValorToolStripMenuItem.Name = "ValorToolStripMenuItem"
        Me.ValorToolStripMenuItem.Text = "Valor"
        '
        'VisionToolStripMenuItem
        '
        Me.VisionToolStripMenuItem.CheckOnClick = True
        Me.VisionToolStripMenuItem.Name = "VisionToolStripMenuItem"
        Me.VisionToolStripMenuItem.Text = "Vision"
        '
        'NavigatorToolStripMenuItem
        '
        Me.NavigatorToolStripMenuItem.CheckOnClick = True
        Me.NavigatorToolStripMenuItem.Name = "NavigatorToolStripMenuItem"
        Me.NavigatorToolStripMenuItem.Text = "Navigator"
        '
        'ScreenSizeToolStripMenuItem
        '
        Me.ScreenSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Small800X600ToolStripMenuItem, Me.Large1024X768ToolStripMenuItem})
        Me.ScreenSizeToolStripMenuItem.Name = "ScreenSizeToolStripMenuItem"
        Me.ScreenSizeToolStripMenuItem.Text = "&Screen Size"
        '
        'Small800X600ToolStripMenuItem
        '
        Me.Small800X600ToolStripMenuItem.Name = "Small800X600ToolStripMenuItem"
        Me.Small800X600ToolStripMenuItem.Text = "800 x 600"
        '
        'Large1024X768ToolStripMenuItem
        '
        Me.Large1024X768ToolStripMenuItem.Name = "Large1024X768ToolStripMenuItem"
        Me.Large1024X768ToolStripMenuItem.Text = "1024 x 768"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        Me.CustomizeToolStripMenuItem.Text = "&Customize..."
        '
        'CommunicationToolStripMenuItem
        '
        Me.CommunicationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.connToolStripMenuItem, Me.toolStripSeparator7, Me.TestControlHeadConfigurationToolStripMenuItem, Me.UpdateControlToolStripMenuItem, Me.DownloadConfigurationToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolStripMenuItem10})
        Me.CommunicationToolStripMenuItem.Name = "CommunicationToolStripMenuItem"
        Me.CommunicationToolStripMenuItem.Text = "Co&mmunication"
        '
        'connToolStripMenuItem
        '
        Me.connToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshConnectionMenuItem, Me.WizardToolStripMenuItem})
        Me.connToolStripMenuItem.Name = "connToolStripMenuItem"
        Me.connToolStripMenuItem.Text = "&Connection"
        '
        'RefreshConnectionMenuItem
        '
        Me.RefreshConnectionMenuItem.Name = "RefreshConnectionMenuItem"
        Me.RefreshConnectionMenuItem.Text = "&Refresh Connection"
        '
        'WizardToolStripMenuItem
        '
        Me.WizardToolStripMenuItem.Name = "WizardToolStripMenuItem"
        Me.WizardToolStripMenuItem.Text = "Connection &Wizard..."
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        '
        'TestControlHeadConfigurationToolStripMenuItem
        '
        Me.TestControlHeadConfigurationToolStripMenuItem.Name = "TestControlHeadConfigurationToolStripMenuItem"
        Me.TestControlHeadConfigurationToolStripMenuItem.Text = "&Test Control Head Configuration"
        '
        'UpdateControlToolStripMenuItem
        '
        Me.UpdateControlToolStripMenuItem.Name = "UpdateControlToolStripMenuItem"
        Me.UpdateControlToolStripMenuItem.Text = "&Update Control Head"
        '
        'DownloadConfigurationToolStripMenuItem
        '
        Me.DownloadConfigurationToolStripMenuItem.Name = "DownloadConfigurationToolStripMenuItem"
        Me.DownloadConfigurationToolStripMenuItem.Text = "&Download Configuration"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestConfigToolStripMenuItem, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12})
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "Connected Control &Head"
        '
        'TestConfigToolStripMenuItem
        '
        Me.TestConfigToolStripMenuItem.Name = "TestConfigToolStripMenuItem"
        Me.TestConfigToolStripMenuItem.Text = "&Test Configuration"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "&Update Control Head"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "&Download Configuration"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator11, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'RadioButton1
        '
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "RadioButton1"
        '
        'RadioButton2
        '
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "RadioButton2"
        '
        'RadioButton4
        '
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Text = "RadioButton4"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        '
        'connectionTimer
        '
        Me.connectionTimer.Enabled = True
        '
        'Main
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.btnFSLogo)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.pnlHelp)
        Me.Controls.Add(Me.cmdMinimize)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.gbButtonPanel)
        Me.Controls.Add(Me.btnEsc)
        Me.Controls.Add(Me.btnEndTesting)
        Me.Controls.Add(Me.txtConnection)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.tabCtrlPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.Text = "Convergence Configuration Software"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.gbSSP2000OffState.ResumeLayout(False)
        Me.gbSSP2000PhaseAB.ResumeLayout(False)
        Me.gbSSP2000ActiveHiLo.ResumeLayout(False)
        Me.gbSSP2000RelayFunct.ResumeLayout(False)
        Me.gp2Relay.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.gbSpecSMRear.ResumeLayout(False)
        Me.gbSpecSMFront.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.gbILSRearU.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.gbILSRearL.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.gbILSFront.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.TabILSControl.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.gbExtRelayFunct.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.gbOffState.ResumeLayout(False)
        Me.gbPhaseAB.ResumeLayout(False)
        Me.gbActiveHiLo.ResumeLayout(False)
        Me.gbRelayFunct.ResumeLayout(False)
        Me.gpRelay.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.gbHornControl.ResumeLayout(False)
        Me.gbSirenInputControl.ResumeLayout(False)
        Me.gbSirenControl.ResumeLayout(False)
        Me.gbSweepControl.ResumeLayout(False)
        Me.gbSiren.ResumeLayout(False)
        Me.gbSirenSSP3000.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.gbSSWSig.ResumeLayout(False)
        Me.gbLRCO.ResumeLayout(False)
        Me.gbSigStep.ResumeLayout(False)
        Me.gbRSigDim.ResumeLayout(False)
        Me.GBSignalMaster.ResumeLayout(False)
        Me.gbSMTypes.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.gbAuxLBFunct.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabLightBar.ResumeLayout(False)
        Me.gbSWActivate.ResumeLayout(False)
        Me.gbButtonActive.ResumeLayout(False)
        Me.gbButtonControl.ResumeLayout(False)
        Me.gbButtonConfig.ResumeLayout(False)
        Me.tabCtrlPanel.ResumeLayout(False)
        Me.plVRButton.ResumeLayout(False)
        Me.plMain.ResumeLayout(False)
        Me.gbButtonPanel.ResumeLayout(False)
        Me.pnlHelp.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
