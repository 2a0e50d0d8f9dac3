Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optSOnly = New System.Windows.Forms.RadioButton()
        Me.optSandD = New System.Windows.Forms.RadioButton()
        Me.optSandM = New System.Windows.Forms.RadioButton()
        Me.cmbSampleName = New System.Windows.Forms.ComboBox()
        Me.cmbSampleSort = New System.Windows.Forms.ComboBox()
        Me.cmbBufferSort = New System.Windows.Forms.ComboBox()
        Me.cmbBufferName = New System.Windows.Forms.ComboBox()
        Me.cmbDiffExpName = New System.Windows.Forms.ComboBox()
        Me.cmbDiffExpSort = New System.Windows.Forms.ComboBox()
        Me.cmbVelExpName = New System.Windows.Forms.ComboBox()
        Me.cmbVelExpSort = New System.Windows.Forms.ComboBox()
        Me.cmbEquilExpSort = New System.Windows.Forms.ComboBox()
        Me.cmbEquilExpName = New System.Windows.Forms.ComboBox()
        Me.cmbResultSort = New System.Windows.Forms.ComboBox()
        Me.cmbResultName = New System.Windows.Forms.ComboBox()
        Me.chkLowpHHydration = New System.Windows.Forms.CheckBox()
        Me.cmdPeptideEdit = New System.Windows.Forms.Button()
        Me.cmdPeptidePaste = New System.Windows.Forms.Button()
        Me.chkPeptideNMer = New System.Windows.Forms.CheckBox()
        Me.chkDenature = New System.Windows.Forms.CheckBox()
        Me.chkReturnHydration = New System.Windows.Forms.CheckBox()
        Me.chkReturnMr = New System.Windows.Forms.CheckBox()
        Me.chkReturnVbar = New System.Windows.Forms.CheckBox()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdSaveComposition = New System.Windows.Forms.Button()
        Me.cmdCompositionCancel = New System.Windows.Forms.Button()
        Me.cmdCompositionOk = New System.Windows.Forms.Button()
        Me.cmdCompute = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.lblRefractive = New System.Windows.Forms.Label()
        Me.cmdCopyReport = New System.Windows.Forms.Button()
        Me.lblMbFromVel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblRStokes = New System.Windows.Forms.Label()
        Me.lblRstokes1 = New System.Windows.Forms.Label()
        Me.optMeasuredD = New System.Windows.Forms.RadioButton()
        Me.optMeasuredRstokes = New System.Windows.Forms.RadioButton()
        Me.lblMWfromSD = New System.Windows.Forms.Label()
        Me.chkApplyBufToDiff = New Sednterp_3.MyToggleButton()
        Me.chkApplyBufToEq = New Sednterp_3.MyToggleButton()
        Me.chkApplyBufToVel = New Sednterp_3.MyToggleButton()
        Me.chkHydrDefault = New Sednterp_3.MyToggleButton()
        Me.chkHydrUnknown = New Sednterp_3.MyToggleButton()
        Me.chkHydrKnown = New Sednterp_3.MyToggleButton()
        Me.chkHydrFromComp = New Sednterp_3.MyToggleButton()
        Me.chkEvaluateKD = New Sednterp_3.MyToggleButton()
        Me.chkKDDefault = New Sednterp_3.MyToggleButton()
        Me.chkKDUnknown = New Sednterp_3.MyToggleButton()
        Me.chkKDKnown = New Sednterp_3.MyToggleButton()
        Me.chkVBarDefault = New Sednterp_3.MyToggleButton()
        Me.chkVbarLocked = New Sednterp_3.MyToggleButton()
        Me.chkVbarStandard = New Sednterp_3.MyToggleButton()
        Me.chkVBarfromComp = New Sednterp_3.MyToggleButton()
        Me.chkMWKnown = New Sednterp_3.MyToggleButton()
        Me.chkMWfromEq = New Sednterp_3.MyToggleButton()
        Me.chkMWfromSD = New Sednterp_3.MyToggleButton()
        Me.chkMWfromComp = New Sednterp_3.MyToggleButton()
        Me.chkEvaluateKs = New Sednterp_3.MyToggleButton()
        Me.chkKsUnknown = New Sednterp_3.MyToggleButton()
        Me.chkKsKnown = New Sednterp_3.MyToggleButton()
        Me.chkKsDefault = New Sednterp_3.MyToggleButton()
        Me.txtSolventTemperature = New Sednterp_3.FloatBox()
        Me.chkRIDefault = New Sednterp_3.MyToggleButton()
        Me.chkRIFromComp = New Sednterp_3.MyToggleButton()
        Me.chkRIStandard = New Sednterp_3.MyToggleButton()
        Me.chkRIExact = New Sednterp_3.MyToggleButton()
        Me.txtpH = New Sednterp_3.FloatBox()
        Me.chkViscExact = New Sednterp_3.MyToggleButton()
        Me.chkViscStandard = New Sednterp_3.MyToggleButton()
        Me.chkViscFromComp = New Sednterp_3.MyToggleButton()
        Me.chkViscDefault = New Sednterp_3.MyToggleButton()
        Me.chkRhoExact = New Sednterp_3.MyToggleButton()
        Me.chkRhoStandard = New Sednterp_3.MyToggleButton()
        Me.chkRhoFromComp = New Sednterp_3.MyToggleButton()
        Me.chkRhoDefault = New Sednterp_3.MyToggleButton()
        Me.chkEvalKD = New Sednterp_3.MyToggleButton()
        Me.txtVelKD = New Sednterp_3.FloatBox()
        Me.chkEvalKs = New Sednterp_3.MyToggleButton()
        Me.txtVelKs = New Sednterp_3.FloatBox()
        Me.txtS = New Sednterp_3.FloatBox()
        Me.txtVelT = New Sednterp_3.FloatBox()
        Me.txtVelVbar = New Sednterp_3.FloatBox()
        Me.txtVelD = New Sednterp_3.FloatBox()
        Me.txtVelRho = New Sednterp_3.FloatBox()
        Me.txtVelC = New Sednterp_3.FloatBox()
        Me.txtVelEta = New Sednterp_3.FloatBox()
        Me.chkEvaluateKD1 = New Sednterp_3.MyToggleButton()
        Me.txtDifKd = New Sednterp_3.FloatBox()
        Me.txtDiffT = New Sednterp_3.FloatBox()
        Me.txtDiffC = New Sednterp_3.FloatBox()
        Me.txtDiffD = New Sednterp_3.FloatBox()
        Me.txtDiffEta = New Sednterp_3.FloatBox()
        Me.txtMWfromSD = New Sednterp_3.FloatBox()
        Me.txtD20wFromDiff = New Sednterp_3.FloatBox()
        Me.lblPerrin = New System.Windows.Forms.Label()
        Me.txtFhydOverFo = New Sednterp_3.FloatBox()
        Me.txtDmax = New Sednterp_3.FloatBox()
        Me.txtSmax = New Sednterp_3.FloatBox()
        Me.txtF0 = New Sednterp_3.FloatBox()
        Me.txtR0 = New Sednterp_3.FloatBox()
        Me.optCalcFromD = New System.Windows.Forms.RadioButton()
        Me.optCalcFromS = New System.Windows.Forms.RadioButton()
        Me.txtRstokesFromF = New Sednterp_3.FloatBox()
        Me.txtF = New Sednterp_3.FloatBox()
        Me.txtFoverF0 = New Sednterp_3.FloatBox()
        Me.optCalcFromVelD = New System.Windows.Forms.RadioButton()
        Me.txtPerrin = New Sednterp_3.FloatBox()
        Me.txtHydration = New Sednterp_3.FloatBox()
        Me.txt2b = New Sednterp_3.FloatBox()
        Me.txt2a = New Sednterp_3.FloatBox()
        Me.txtAoverB = New Sednterp_3.FloatBox()
        Me.optRod = New System.Windows.Forms.RadioButton()
        Me.optOblate = New System.Windows.Forms.RadioButton()
        Me.optProlate = New System.Windows.Forms.RadioButton()
        Me.optDisk = New System.Windows.Forms.RadioButton()
        Me.cmdSaveSample = New System.Windows.Forms.Button()
        Me.cmdSaveBuffer = New System.Windows.Forms.Button()
        Me.cmdSaveVelExp = New System.Windows.Forms.Button()
        Me.cmdSaveEqExp = New System.Windows.Forms.Button()
        Me.cmdSaveDiffExp = New System.Windows.Forms.Button()
        Me.cmdSaveResult = New System.Windows.Forms.Button()
        Me.txtNewBufpH = New Sednterp_3.FloatBox()
        Me.cmdSaveBufferComp = New System.Windows.Forms.Button()
        Me.txtPeptideNMer = New System.Windows.Forms.TextBox()
        Me.txtChainNumber = New System.Windows.Forms.TextBox()
        Me.chkAddCovolume = New System.Windows.Forms.CheckBox()
        Me.chkAddTerminii = New System.Windows.Forms.CheckBox()
        Me.cmdRecalcDnDc = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSaveSample = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveBuffer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveVelExperiment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveEqExperiment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveDiffExperiment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveSDilution = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveDDilution = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSaveDefaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImportV1Database = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportV2Database = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstimatingDatabaseMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateAmino = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateConjugates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateSolutes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateDensity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateViscosity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateRefraction = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateExtinction = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateDenaturants = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me._tabMain_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grpHydration = New System.Windows.Forms.GroupBox()
        Me.txtHydr = New Sednterp_3.FloatBox()
        Me.txtKs = New Sednterp_3.FloatBox()
        Me.txtKD = New Sednterp_3.FloatBox()
        Me._lblUnits_3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpVbar = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtVbar = New Sednterp_3.FloatBox()
        Me._lblUnits_1 = New System.Windows.Forms.Label()
        Me.lblNoVbarTC = New System.Windows.Forms.Label()
        Me.grpMW = New System.Windows.Forms.GroupBox()
        Me.txtMW = New Sednterp_3.FloatBox()
        Me._lblUnits_0 = New System.Windows.Forms.Label()
        Me.grpKs = New System.Windows.Forms.GroupBox()
        Me._lblUnits_5 = New System.Windows.Forms.Label()
        Me._lbl1_7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._tabMain_TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpApplyBuffer = New System.Windows.Forms.GroupBox()
        Me.grpSolventTemp = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpRefr = New System.Windows.Forms.GroupBox()
        Me.lblNoRITc = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtLambda = New Sednterp_3.FloatBox()
        Me.txtRefractiveIndex = New Sednterp_3.FloatBox()
        Me.grppH = New System.Windows.Forms.GroupBox()
        Me.grpVisc = New System.Windows.Forms.GroupBox()
        Me.lblNoEtaTc = New System.Windows.Forms.Label()
        Me.txtVisc = New Sednterp_3.FloatBox()
        Me._lblUnits_7 = New System.Windows.Forms.Label()
        Me.grpRho = New System.Windows.Forms.GroupBox()
        Me.lblNoRhoTc = New System.Windows.Forms.Label()
        Me.txtRho = New Sednterp_3.FloatBox()
        Me._lblUnits_6 = New System.Windows.Forms.Label()
        Me._lbl1_4 = New System.Windows.Forms.Label()
        Me._tabMain_TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpMassFrom = New System.Windows.Forms.GroupBox()
        Me.chkMassFromSandD = New Sednterp_3.MyToggleButton()
        Me.chkMassFromVel = New Sednterp_3.MyToggleButton()
        Me.chkMassFromEq = New Sednterp_3.MyToggleButton()
        Me.tabExperimentTypes = New System.Windows.Forms.TabControl()
        Me._tabResults_TabPage1 = New System.Windows.Forms.TabPage()
        Me._lbl1_11 = New System.Windows.Forms.Label()
        Me._lbl1_12 = New System.Windows.Forms.Label()
        Me.grpVelExpType = New System.Windows.Forms.GroupBox()
        Me.grpVelResult = New System.Windows.Forms.GroupBox()
        Me.lblVelKD = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._lbl1_38 = New System.Windows.Forms.Label()
        Me._lbl1_14 = New System.Windows.Forms.Label()
        Me.lblDfromVel = New System.Windows.Forms.Label()
        Me._lbl1_16 = New System.Windows.Forms.Label()
        Me._lbl1_22 = New System.Windows.Forms.Label()
        Me._lbl1_23 = New System.Windows.Forms.Label()
        Me._lbl1_24 = New System.Windows.Forms.Label()
        Me._lbl1_25 = New System.Windows.Forms.Label()
        Me.grpVelDerived = New System.Windows.Forms.GroupBox()
        Me.txtMbFromVel = New Sednterp_3.FloatBox()
        Me.txtMfromVel = New Sednterp_3.FloatBox()
        Me.txtS20wFromVel = New Sednterp_3.FloatBox()
        Me.txtD20wFromVel = New Sednterp_3.FloatBox()
        Me.lblMfromVel = New System.Windows.Forms.Label()
        Me.rtbS20wLabelVel = New System.Windows.Forms.RichTextBox()
        Me.rtbD20wLabelVel = New System.Windows.Forms.RichTextBox()
        Me._tabResults_TabPage2 = New System.Windows.Forms.TabPage()
        Me._lbl1_2 = New System.Windows.Forms.Label()
        Me._lbl1_3 = New System.Windows.Forms.Label()
        Me.grpEqEquivalents = New System.Windows.Forms.GroupBox()
        Me.txtMWCalc = New Sednterp_3.FloatBox()
        Me.txtMb = New Sednterp_3.FloatBox()
        Me.txtSigmaCalc = New Sednterp_3.FloatBox()
        Me._lbl1_9 = New System.Windows.Forms.Label()
        Me._lbl1_10 = New System.Windows.Forms.Label()
        Me._lbl1_5 = New System.Windows.Forms.Label()
        Me.grpEqResult = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtEqT = New Sednterp_3.FloatBox()
        Me.txtEqVbar = New Sednterp_3.FloatBox()
        Me.txtEqRho = New Sednterp_3.FloatBox()
        Me.txtRPM = New Sednterp_3.FloatBox()
        Me.txtEqResult = New Sednterp_3.FloatBox()
        Me.grpEqUnits = New System.Windows.Forms.GroupBox()
        Me.optEqUnitsTrue = New System.Windows.Forms.RadioButton()
        Me.optEqUnitsBuoyant = New System.Windows.Forms.RadioButton()
        Me.optEqUnitsSigma = New System.Windows.Forms.RadioButton()
        Me._lbl1_36 = New System.Windows.Forms.Label()
        Me._lbl1_35 = New System.Windows.Forms.Label()
        Me._lbl1_1 = New System.Windows.Forms.Label()
        Me._lbl1_0 = New System.Windows.Forms.Label()
        Me._lbl1_6 = New System.Windows.Forms.Label()
        Me._lbl1_8 = New System.Windows.Forms.Label()
        Me._tabResults_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grpDiffExpType = New System.Windows.Forms.GroupBox()
        Me._lbl1_21 = New System.Windows.Forms.Label()
        Me._lbl1_20 = New System.Windows.Forms.Label()
        Me.grpDiffValue = New System.Windows.Forms.GroupBox()
        Me._lbl1_30 = New System.Windows.Forms.Label()
        Me._lbl1_33 = New System.Windows.Forms.Label()
        Me.lblDFromDiff = New System.Windows.Forms.Label()
        Me._lbl1_37 = New System.Windows.Forms.Label()
        Me.grpDiffDerived = New System.Windows.Forms.GroupBox()
        Me.txtRStokesfromD = New Sednterp_3.FloatBox()
        Me.rtbD20wLabelDiff = New System.Windows.Forms.RichTextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me._tabMain_TabPage3 = New System.Windows.Forms.TabPage()
        Me.chrtShape = New Sednterp_3.MyMSChart()
        Me.chrtAxialRatio = New Sednterp_3.MyMSChart()
        Me.grpHydrationChoice = New System.Windows.Forms.GroupBox()
        Me.cmbHydration = New System.Windows.Forms.ComboBox()
        Me.lblDelta1 = New System.Windows.Forms.Label()
        Me.lblFhydOverFo = New System.Windows.Forms.Label()
        Me.grpShapeChoice = New System.Windows.Forms.GroupBox()
        Me.lblAoverB = New System.Windows.Forms.Label()
        Me.lbl2b = New System.Windows.Forms.Label()
        Me.lbl2a = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._lbl1_13 = New System.Windows.Forms.Label()
        Me.grpRMethod = New System.Windows.Forms.GroupBox()
        Me.lblDmax = New System.Windows.Forms.Label()
        Me.lblSmax = New System.Windows.Forms.Label()
        Me.lblRo = New System.Windows.Forms.Label()
        Me.chkTellerMethod = New System.Windows.Forms.CheckBox()
        Me.chkVbarMethod = New System.Windows.Forms.CheckBox()
        Me.lblFo = New System.Windows.Forms.Label()
        Me.grpFrictionMethod = New System.Windows.Forms.GroupBox()
        Me.lblF = New System.Windows.Forms.Label()
        Me.lblfoverfo = New System.Windows.Forms.Label()
        Me.pnlSampleComposition = New System.Windows.Forms.Panel()
        Me.grpReturnEstimates = New System.Windows.Forms.GroupBox()
        Me._lblUnits_19 = New System.Windows.Forms.Label()
        Me.txtDelta1FromComp = New Sednterp_3.FloatBox()
        Me.txtMWFromComp = New Sednterp_3.FloatBox()
        Me.txtVbarFromComp = New Sednterp_3.FloatBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me._lblUnits_4 = New System.Windows.Forms.Label()
        Me.tbCompositionMain = New System.Windows.Forms.TabControl()
        Me._tbCompositionMain_TabPage0 = New System.Windows.Forms.TabPage()
        Me.tabComposition = New System.Windows.Forms.TabControl()
        Me._tabComposition_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grpVbarOptions = New System.Windows.Forms.GroupBox()
        Me.grpChains = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.grpHydrationOptions = New System.Windows.Forms.GroupBox()
        Me.lblCompositionTable = New System.Windows.Forms.Label()
        Me.lblTotalAA = New System.Windows.Forms.Label()
        Me.grdAmino = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTotalAA = New System.Windows.Forms.TextBox()
        Me.grpSequence = New System.Windows.Forms.GroupBox()
        Me.grpPeptideNMer = New System.Windows.Forms.GroupBox()
        Me.grpAminoCodes = New System.Windows.Forms.GroupBox()
        Me.opt3LetterCodes = New System.Windows.Forms.RadioButton()
        Me.opt1LetterCodes = New System.Windows.Forms.RadioButton()
        Me.grpDenature = New System.Windows.Forms.GroupBox()
        Me.cmbDenaturants = New System.Windows.Forms.ComboBox()
        Me._tabComposition_TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtConjugateSearch = New System.Windows.Forms.TextBox()
        Me.grdConjugate = New System.Windows.Forms.DataGridView()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MolesColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsRefraction = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label28 = New System.Windows.Forms.Label()
        Me._tbCompositionMain_TabPage1 = New System.Windows.Forms.TabPage()
        Me.chrtAbsSpectrum = New Sednterp_3.MyMSChart()
        Me.grpAbsorbance2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAbsorptivity2 = New Sednterp_3.FloatBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtExtinction2 = New Sednterp_3.FloatBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grpAbsorbance1 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtAbsorptivity1 = New Sednterp_3.FloatBox()
        Me._lblUnits_9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtExtinction1 = New Sednterp_3.FloatBox()
        Me._lblUnits_2 = New System.Windows.Forms.Label()
        Me._tbCompositionMain_TabPage2 = New System.Windows.Forms.TabPage()
        Me.chrtTitration = New Sednterp_3.MyMSChart()
        Me.grpCharge = New System.Windows.Forms.GroupBox()
        Me.txtNTermPK = New Sednterp_3.FloatBox()
        Me.chkNTermTitrate = New System.Windows.Forms.CheckBox()
        Me.txtCTermPK = New Sednterp_3.FloatBox()
        Me.txtpI = New Sednterp_3.FloatBox()
        Me.lblpI = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtChargepH = New Sednterp_3.FloatBox()
        Me.lblCharge = New System.Windows.Forms.Label()
        Me.txtCharge = New Sednterp_3.FloatBox()
        Me.chkCTermTitrate = New System.Windows.Forms.CheckBox()
        Me._tbCompositionMain_TabPage3 = New System.Windows.Forms.TabPage()
        Me.grpDnDc = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtFringes = New Sednterp_3.FloatBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDnDc = New Sednterp_3.FloatBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDnDcTemp = New Sednterp_3.FloatBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBufferRI = New Sednterp_3.FloatBox()
        Me.txtDndc2 = New Sednterp_3.FloatBox()
        Me.txtDndcLambda = New Sednterp_3.FloatBox()
        Me._lblUnits_11 = New System.Windows.Forms.Label()
        Me._lblUnits_8 = New System.Windows.Forms.Label()
        Me.pnlBufferComposition = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkHeavy = New System.Windows.Forms.CheckBox()
        Me.grpHeavy = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblHeavy = New System.Windows.Forms.Label()
        Me.lblHeavy2 = New System.Windows.Forms.Label()
        Me.txtH2O = New Sednterp_3.FloatBox()
        Me.txtD2O18 = New Sednterp_3.FloatBox()
        Me.txtH2O18 = New Sednterp_3.FloatBox()
        Me.txtD2O = New Sednterp_3.FloatBox()
        Me.rtbD20 = New System.Windows.Forms.RichTextBox()
        Me.rtbH20 = New System.Windows.Forms.RichTextBox()
        Me.rtbD2018 = New System.Windows.Forms.RichTextBox()
        Me.rtbH2018 = New System.Windows.Forms.RichTextBox()
        Me.cmdComputeBuffer = New System.Windows.Forms.Button()
        Me.grdSolutesAdded = New System.Windows.Forms.DataGridView()
        Me.SoluteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Concentration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Units = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SoluteIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DinRange = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.VinRange = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.RinRange = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.grdSolutesAvailable = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsRhoData = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IsViscData = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IsRIData = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._lbl2_0 = New System.Windows.Forms.Label()
        Me._lbl2_1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdRemoveSolute = New System.Windows.Forms.Button()
        Me.cmdAddSolute = New System.Windows.Forms.Button()
        Me._fraComputeChoices_0 = New System.Windows.Forms.GroupBox()
        Me.lblDensity = New System.Windows.Forms.Label()
        Me.lblViscosity = New System.Windows.Forms.Label()
        Me.chkUseViscosity = New System.Windows.Forms.CheckBox()
        Me.chkUseDensity = New System.Windows.Forms.CheckBox()
        Me.chkUseRefractive = New System.Windows.Forms.CheckBox()
        Me.cmdBufferCancel = New System.Windows.Forms.Button()
        Me.cmdBufferOk = New System.Windows.Forms.Button()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.rtbReport = New Sednterp_3.MyRichTextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.mnuSaveDilution = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me._tabMain_TabPage0.SuspendLayout()
        Me.grpHydration.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpVbar.SuspendLayout()
        Me.grpMW.SuspendLayout()
        Me.grpKs.SuspendLayout()
        Me._tabMain_TabPage2.SuspendLayout()
        Me.grpApplyBuffer.SuspendLayout()
        Me.grpSolventTemp.SuspendLayout()
        Me.grpRefr.SuspendLayout()
        Me.grppH.SuspendLayout()
        Me.grpVisc.SuspendLayout()
        Me.grpRho.SuspendLayout()
        Me._tabMain_TabPage1.SuspendLayout()
        Me.grpMassFrom.SuspendLayout()
        Me.tabExperimentTypes.SuspendLayout()
        Me._tabResults_TabPage1.SuspendLayout()
        Me.grpVelExpType.SuspendLayout()
        Me.grpVelResult.SuspendLayout()
        Me.grpVelDerived.SuspendLayout()
        Me._tabResults_TabPage2.SuspendLayout()
        Me.grpEqEquivalents.SuspendLayout()
        Me.grpEqResult.SuspendLayout()
        Me.grpEqUnits.SuspendLayout()
        Me._tabResults_TabPage0.SuspendLayout()
        Me.grpDiffExpType.SuspendLayout()
        Me.grpDiffValue.SuspendLayout()
        Me.grpDiffDerived.SuspendLayout()
        Me._tabMain_TabPage3.SuspendLayout()
        CType(Me.chrtShape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrtAxialRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpHydrationChoice.SuspendLayout()
        Me.grpShapeChoice.SuspendLayout()
        Me.grpRMethod.SuspendLayout()
        Me.grpFrictionMethod.SuspendLayout()
        Me.pnlSampleComposition.SuspendLayout()
        Me.grpReturnEstimates.SuspendLayout()
        Me.tbCompositionMain.SuspendLayout()
        Me._tbCompositionMain_TabPage0.SuspendLayout()
        Me.tabComposition.SuspendLayout()
        Me._tabComposition_TabPage0.SuspendLayout()
        Me.grpVbarOptions.SuspendLayout()
        Me.grpChains.SuspendLayout()
        Me.grpHydrationOptions.SuspendLayout()
        CType(Me.grdAmino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSequence.SuspendLayout()
        Me.grpPeptideNMer.SuspendLayout()
        Me.grpAminoCodes.SuspendLayout()
        Me.grpDenature.SuspendLayout()
        Me._tabComposition_TabPage1.SuspendLayout()
        CType(Me.grdConjugate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbCompositionMain_TabPage1.SuspendLayout()
        CType(Me.chrtAbsSpectrum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAbsorbance2.SuspendLayout()
        Me.grpAbsorbance1.SuspendLayout()
        Me._tbCompositionMain_TabPage2.SuspendLayout()
        CType(Me.chrtTitration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCharge.SuspendLayout()
        Me._tbCompositionMain_TabPage3.SuspendLayout()
        Me.grpDnDc.SuspendLayout()
        Me.pnlBufferComposition.SuspendLayout()
        Me.grpHeavy.SuspendLayout()
        CType(Me.grdSolutesAdded, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSolutesAvailable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraComputeChoices_0.SuspendLayout()
        Me.SuspendLayout()
        '
        'optSOnly
        '
        Me.optSOnly.BackColor = System.Drawing.SystemColors.Control
        Me.optSOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSOnly.Location = New System.Drawing.Point(36, 15)
        Me.optSOnly.Name = "optSOnly"
        Me.optSOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSOnly.Size = New System.Drawing.Size(183, 17)
        Me.optSOnly.TabIndex = 114
        Me.optSOnly.Text = "Sedimentation &coefficient only"
        Me.ToolTip1.SetToolTip(Me.optSOnly, "Use only the sedimentation coefficient in other calculations")
        Me.optSOnly.UseVisualStyleBackColor = False
        '
        'optSandD
        '
        Me.optSandD.BackColor = System.Drawing.SystemColors.Control
        Me.optSandD.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSandD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSandD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSandD.Location = New System.Drawing.Point(427, 15)
        Me.optSandD.Name = "optSandD"
        Me.optSandD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSandD.Size = New System.Drawing.Size(102, 17)
        Me.optSandD.TabIndex = 116
        Me.optSandD.Text = "B&oth s and D"
        Me.ToolTip1.SetToolTip(Me.optSandD, "The SV data analysis returned both s and D, and both of those should be used in o" & _
                "ther calculations")
        Me.optSandD.UseVisualStyleBackColor = False
        '
        'optSandM
        '
        Me.optSandM.BackColor = System.Drawing.SystemColors.Control
        Me.optSandM.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSandM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSandM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSandM.Location = New System.Drawing.Point(263, 15)
        Me.optSandM.Name = "optSandM"
        Me.optSandM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSandM.Size = New System.Drawing.Size(102, 17)
        Me.optSandM.TabIndex = 115
        Me.optSandM.Text = "&Both s and M"
        Me.ToolTip1.SetToolTip(Me.optSandM, "The SV data analysis returned both s and the molar mass, and both of those should" & _
                " be used in other calculations")
        Me.optSandM.UseVisualStyleBackColor = False
        '
        'cmbSampleName
        '
        Me.cmbSampleName.BackColor = System.Drawing.Color.White
        Me.cmbSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSampleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSampleName.ForeColor = System.Drawing.Color.Black
        Me.cmbSampleName.Location = New System.Drawing.Point(27, 27)
        Me.cmbSampleName.Name = "cmbSampleName"
        Me.cmbSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSampleName.Size = New System.Drawing.Size(450, 21)
        Me.cmbSampleName.TabIndex = 0
        Me.cmbSampleName.Text = "New Sample"
        Me.ToolTip1.SetToolTip(Me.cmbSampleName, "Note that the dates are the date the record was last revised")
        '
        'cmbSampleSort
        '
        Me.cmbSampleSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSampleSort.FormattingEnabled = True
        Me.cmbSampleSort.Items.AddRange(New Object() {"Date", "Name"})
        Me.cmbSampleSort.Location = New System.Drawing.Point(533, 27)
        Me.cmbSampleSort.Name = "cmbSampleSort"
        Me.cmbSampleSort.Size = New System.Drawing.Size(54, 21)
        Me.cmbSampleSort.TabIndex = 1
        Me.cmbSampleSort.Text = "Date"
        Me.ToolTip1.SetToolTip(Me.cmbSampleSort, "Note that the date is when the record was last revised")
        '
        'cmbBufferSort
        '
        Me.cmbBufferSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBufferSort.FormattingEnabled = True
        Me.cmbBufferSort.Items.AddRange(New Object() {"Date", "Name"})
        Me.cmbBufferSort.Location = New System.Drawing.Point(535, 27)
        Me.cmbBufferSort.Name = "cmbBufferSort"
        Me.cmbBufferSort.Size = New System.Drawing.Size(54, 21)
        Me.cmbBufferSort.TabIndex = 40
        Me.cmbBufferSort.Text = "Date"
        Me.ToolTip1.SetToolTip(Me.cmbBufferSort, "Note that the date is when the record was last revised")
        '
        'cmbBufferName
        '
        Me.cmbBufferName.BackColor = System.Drawing.Color.White
        Me.cmbBufferName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBufferName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBufferName.ForeColor = System.Drawing.Color.Black
        Me.cmbBufferName.Location = New System.Drawing.Point(21, 27)
        Me.cmbBufferName.Name = "cmbBufferName"
        Me.cmbBufferName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBufferName.Size = New System.Drawing.Size(450, 21)
        Me.cmbBufferName.TabIndex = 39
        Me.cmbBufferName.Text = "New Buffer"
        Me.ToolTip1.SetToolTip(Me.cmbBufferName, "Note that the dates are the date the record was last revised")
        '
        'cmbDiffExpName
        '
        Me.cmbDiffExpName.BackColor = System.Drawing.Color.White
        Me.cmbDiffExpName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDiffExpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiffExpName.ForeColor = System.Drawing.Color.Black
        Me.cmbDiffExpName.Location = New System.Drawing.Point(8, 24)
        Me.cmbDiffExpName.Name = "cmbDiffExpName"
        Me.cmbDiffExpName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDiffExpName.Size = New System.Drawing.Size(450, 21)
        Me.cmbDiffExpName.TabIndex = 90
        Me.cmbDiffExpName.Text = "New Diffusion Experiment"
        Me.ToolTip1.SetToolTip(Me.cmbDiffExpName, "Note that the dates are the experiment date")
        '
        'cmbDiffExpSort
        '
        Me.cmbDiffExpSort.BackColor = System.Drawing.Color.White
        Me.cmbDiffExpSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDiffExpSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiffExpSort.ForeColor = System.Drawing.Color.Black
        Me.cmbDiffExpSort.Location = New System.Drawing.Point(512, 24)
        Me.cmbDiffExpSort.Name = "cmbDiffExpSort"
        Me.cmbDiffExpSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDiffExpSort.Size = New System.Drawing.Size(54, 21)
        Me.cmbDiffExpSort.TabIndex = 91
        Me.cmbDiffExpSort.Text = "Date"
        Me.ToolTip1.SetToolTip(Me.cmbDiffExpSort, "Note that the dates are the experiment date")
        '
        'cmbVelExpName
        '
        Me.cmbVelExpName.BackColor = System.Drawing.Color.White
        Me.cmbVelExpName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbVelExpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVelExpName.ForeColor = System.Drawing.Color.Black
        Me.cmbVelExpName.Location = New System.Drawing.Point(8, 24)
        Me.cmbVelExpName.Name = "cmbVelExpName"
        Me.cmbVelExpName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbVelExpName.Size = New System.Drawing.Size(450, 21)
        Me.cmbVelExpName.TabIndex = 110
        Me.cmbVelExpName.Text = "New Velocity Experiment"
        Me.ToolTip1.SetToolTip(Me.cmbVelExpName, "Note that the dates are the experiment date")
        '
        'cmbVelExpSort
        '
        Me.cmbVelExpSort.BackColor = System.Drawing.Color.White
        Me.cmbVelExpSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbVelExpSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVelExpSort.ForeColor = System.Drawing.Color.Black
        Me.cmbVelExpSort.Items.AddRange(New Object() {"Date", "Name"})
        Me.cmbVelExpSort.Location = New System.Drawing.Point(512, 24)
        Me.cmbVelExpSort.Name = "cmbVelExpSort"
        Me.cmbVelExpSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbVelExpSort.Size = New System.Drawing.Size(54, 21)
        Me.cmbVelExpSort.TabIndex = 111
        Me.cmbVelExpSort.Text = "Date"
        Me.ToolTip1.SetToolTip(Me.cmbVelExpSort, "Note that the dates are the experiment date")
        '
        'cmbEquilExpSort
        '
        Me.cmbEquilExpSort.BackColor = System.Drawing.Color.White
        Me.cmbEquilExpSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEquilExpSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEquilExpSort.ForeColor = System.Drawing.Color.Black
        Me.cmbEquilExpSort.Items.AddRange(New Object() {"Date", "Name"})
        Me.cmbEquilExpSort.Location = New System.Drawing.Point(512, 24)
        Me.cmbEquilExpSort.Name = "cmbEquilExpSort"
        Me.cmbEquilExpSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEquilExpSort.Size = New System.Drawing.Size(54, 21)
        Me.cmbEquilExpSort.TabIndex = 132
        Me.cmbEquilExpSort.Text = "Date"
        Me.ToolTip1.SetToolTip(Me.cmbEquilExpSort, "Note that the dates are the experiment date")
        '
        'cmbEquilExpName
        '
        Me.cmbEquilExpName.BackColor = System.Drawing.Color.White
        Me.cmbEquilExpName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEquilExpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEquilExpName.ForeColor = System.Drawing.Color.Black
        Me.cmbEquilExpName.Location = New System.Drawing.Point(8, 24)
        Me.cmbEquilExpName.Name = "cmbEquilExpName"
        Me.cmbEquilExpName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEquilExpName.Size = New System.Drawing.Size(450, 21)
        Me.cmbEquilExpName.TabIndex = 131
        Me.cmbEquilExpName.Text = "New Equilibrium Experiment"
        Me.ToolTip1.SetToolTip(Me.cmbEquilExpName, "Note that the dates are the experiment date")
        '
        'cmbResultSort
        '
        Me.cmbResultSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResultSort.FormattingEnabled = True
        Me.cmbResultSort.Items.AddRange(New Object() {"Date", "Name"})
        Me.cmbResultSort.Location = New System.Drawing.Point(519, 22)
        Me.cmbResultSort.Name = "cmbResultSort"
        Me.cmbResultSort.Size = New System.Drawing.Size(54, 21)
        Me.cmbResultSort.TabIndex = 151
        Me.cmbResultSort.Text = "Date"
        Me.ToolTip1.SetToolTip(Me.cmbResultSort, "Note that the date is when the record was last revised")
        '
        'cmbResultName
        '
        Me.cmbResultName.BackColor = System.Drawing.Color.White
        Me.cmbResultName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbResultName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResultName.ForeColor = System.Drawing.Color.Black
        Me.cmbResultName.Location = New System.Drawing.Point(16, 22)
        Me.cmbResultName.Name = "cmbResultName"
        Me.cmbResultName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbResultName.Size = New System.Drawing.Size(450, 21)
        Me.cmbResultName.TabIndex = 150
        Me.cmbResultName.Text = "New Result"
        Me.ToolTip1.SetToolTip(Me.cmbResultName, "Note that the dates are the date the record was last revised")
        '
        'chkLowpHHydration
        '
        Me.chkLowpHHydration.AutoSize = True
        Me.chkLowpHHydration.Location = New System.Drawing.Point(10, 19)
        Me.chkLowpHHydration.Name = "chkLowpHHydration"
        Me.chkLowpHHydration.Size = New System.Drawing.Size(169, 17)
        Me.chkLowpHHydration.TabIndex = 99
        Me.chkLowpHHydration.Text = "&Calculate hydration at pH <= 4"
        Me.ToolTip1.SetToolTip(Me.chkLowpHHydration, "Calculate the hydration for pH below 4 (and do this even if the current pH is not " & _
                "<= 4)")
        Me.chkLowpHHydration.UseVisualStyleBackColor = True
        '
        'cmdPeptideEdit
        '
        Me.cmdPeptideEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPeptideEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPeptideEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPeptideEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPeptideEdit.Location = New System.Drawing.Point(8, 49)
        Me.cmdPeptideEdit.Name = "cmdPeptideEdit"
        Me.cmdPeptideEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPeptideEdit.Size = New System.Drawing.Size(170, 24)
        Me.cmdPeptideEdit.TabIndex = 4
        Me.cmdPeptideEdit.Text = "&Enter or edit sequence"
        Me.ToolTip1.SetToolTip(Me.cmdPeptideEdit, "Type in or paste a sequence, or edit an existing sequence (in 1-letter codes)")
        Me.cmdPeptideEdit.UseVisualStyleBackColor = False
        '
        'cmdPeptidePaste
        '
        Me.cmdPeptidePaste.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPeptidePaste.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPeptidePaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPeptidePaste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPeptidePaste.Location = New System.Drawing.Point(8, 19)
        Me.cmdPeptidePaste.Name = "cmdPeptidePaste"
        Me.cmdPeptidePaste.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPeptidePaste.Size = New System.Drawing.Size(170, 24)
        Me.cmdPeptidePaste.TabIndex = 3
        Me.cmdPeptidePaste.Text = "&Paste sequence from clipboard"
        Me.ToolTip1.SetToolTip(Me.cmdPeptidePaste, "Paste and sum a sequence (in 1-letter codes) from the Clipboard; note that number" & _
                "s or other characters not representing 1-letter codes will be ignored")
        Me.cmdPeptidePaste.UseVisualStyleBackColor = False
        '
        'chkPeptideNMer
        '
        Me.chkPeptideNMer.BackColor = System.Drawing.SystemColors.Control
        Me.chkPeptideNMer.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPeptideNMer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPeptideNMer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeptideNMer.Location = New System.Drawing.Point(10, 19)
        Me.chkPeptideNMer.Name = "chkPeptideNMer"
        Me.chkPeptideNMer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPeptideNMer.Size = New System.Drawing.Size(148, 25)
        Me.chkPeptideNMer.TabIndex = 13
        Me.chkPeptideNMer.Text = "&Make an oligomer, N ="
        Me.ToolTip1.SetToolTip(Me.chkPeptideNMer, "Make an oligomer (multiple) of the current polypeptide composition and # of chain" & _
                "s")
        Me.chkPeptideNMer.UseVisualStyleBackColor = False
        '
        'chkDenature
        '
        Me.chkDenature.AutoSize = True
        Me.chkDenature.BackColor = System.Drawing.SystemColors.Control
        Me.chkDenature.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDenature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDenature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDenature.Location = New System.Drawing.Point(25, 19)
        Me.chkDenature.Name = "chkDenature"
        Me.chkDenature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDenature.Size = New System.Drawing.Size(146, 17)
        Me.chkDenature.TabIndex = 44
        Me.chkDenature.Text = "&Use a defined denaturant"
        Me.ToolTip1.SetToolTip(Me.chkDenature, "Use a special formula to calculate the vbar of denatured proteins")
        Me.chkDenature.UseVisualStyleBackColor = False
        '
        'chkReturnHydration
        '
        Me.chkReturnHydration.BackColor = System.Drawing.SystemColors.Control
        Me.chkReturnHydration.Checked = True
        Me.chkReturnHydration.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReturnHydration.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkReturnHydration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReturnHydration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReturnHydration.Location = New System.Drawing.Point(6, 85)
        Me.chkReturnHydration.Name = "chkReturnHydration"
        Me.chkReturnHydration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkReturnHydration.Size = New System.Drawing.Size(80, 17)
        Me.chkReturnHydration.TabIndex = 40
        Me.chkReturnHydration.Text = "Hydration"
        Me.ToolTip1.SetToolTip(Me.chkReturnHydration, "Use this calculated hydration as the sample's hydration")
        Me.chkReturnHydration.UseVisualStyleBackColor = False
        '
        'chkReturnMr
        '
        Me.chkReturnMr.BackColor = System.Drawing.SystemColors.Control
        Me.chkReturnMr.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkReturnMr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReturnMr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReturnMr.Location = New System.Drawing.Point(6, 21)
        Me.chkReturnMr.Name = "chkReturnMr"
        Me.chkReturnMr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkReturnMr.Size = New System.Drawing.Size(80, 17)
        Me.chkReturnMr.TabIndex = 39
        Me.chkReturnMr.Text = "Molar mass"
        Me.ToolTip1.SetToolTip(Me.chkReturnMr, "Use this calculated molar mass as this sample's mass")
        Me.chkReturnMr.UseVisualStyleBackColor = False
        '
        'chkReturnVbar
        '
        Me.chkReturnVbar.AutoSize = True
        Me.chkReturnVbar.BackColor = System.Drawing.SystemColors.Control
        Me.chkReturnVbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkReturnVbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReturnVbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReturnVbar.Location = New System.Drawing.Point(6, 53)
        Me.chkReturnVbar.Name = "chkReturnVbar"
        Me.chkReturnVbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkReturnVbar.Size = New System.Drawing.Size(83, 17)
        Me.chkReturnVbar.TabIndex = 41
        Me.chkReturnVbar.Text = "Vbar (25 °C)"
        Me.ToolTip1.SetToolTip(Me.chkReturnVbar, "Use this calculated vbar as the sample's vbar")
        Me.chkReturnVbar.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(481, 401)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(150, 25)
        Me.cmdPrint.TabIndex = 23
        Me.cmdPrint.Text = "&Print Summary Report"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print a summary of this composition and its properties")
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdSaveComposition
        '
        Me.cmdSaveComposition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveComposition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveComposition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveComposition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveComposition.Location = New System.Drawing.Point(481, 368)
        Me.cmdSaveComposition.Name = "cmdSaveComposition"
        Me.cmdSaveComposition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveComposition.Size = New System.Drawing.Size(150, 25)
        Me.cmdSaveComposition.TabIndex = 22
        Me.cmdSaveComposition.Text = "Save to &Database"
        Me.ToolTip1.SetToolTip(Me.cmdSaveComposition, "Close this form and save this composition as a new sample into the database")
        Me.cmdSaveComposition.UseVisualStyleBackColor = False
        '
        'cmdCompositionCancel
        '
        Me.cmdCompositionCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCompositionCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCompositionCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompositionCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCompositionCancel.Location = New System.Drawing.Point(516, 496)
        Me.cmdCompositionCancel.Name = "cmdCompositionCancel"
        Me.cmdCompositionCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCompositionCancel.Size = New System.Drawing.Size(80, 25)
        Me.cmdCompositionCancel.TabIndex = 21
        Me.cmdCompositionCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCompositionCancel, "Cancel any changes and return to the main page")
        Me.cmdCompositionCancel.UseVisualStyleBackColor = False
        '
        'cmdCompositionOk
        '
        Me.cmdCompositionOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCompositionOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCompositionOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompositionOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCompositionOk.Location = New System.Drawing.Point(516, 465)
        Me.cmdCompositionOk.Name = "cmdCompositionOk"
        Me.cmdCompositionOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCompositionOk.Size = New System.Drawing.Size(80, 25)
        Me.cmdCompositionOk.TabIndex = 20
        Me.cmdCompositionOk.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me.cmdCompositionOk, "Accept this composition and return to the main page")
        Me.cmdCompositionOk.UseVisualStyleBackColor = False
        '
        'cmdCompute
        '
        Me.cmdCompute.Location = New System.Drawing.Point(118, 449)
        Me.cmdCompute.Name = "cmdCompute"
        Me.cmdCompute.Size = New System.Drawing.Size(70, 24)
        Me.cmdCompute.TabIndex = 2
        Me.cmdCompute.Text = "Co&mpute"
        Me.ToolTip1.SetToolTip(Me.cmdCompute, "Compute properties based on the current composition")
        Me.cmdCompute.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(230, 449)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(70, 24)
        Me.cmdClear.TabIndex = 3
        Me.cmdClear.Text = "Clea&r"
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clear both the amino acid and conjugate table")
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'lblRefractive
        '
        Me.lblRefractive.BackColor = System.Drawing.SystemColors.Window
        Me.lblRefractive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRefractive.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefractive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefractive.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblRefractive.Location = New System.Drawing.Point(572, 21)
        Me.lblRefractive.Name = "lblRefractive"
        Me.lblRefractive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefractive.Size = New System.Drawing.Size(61, 20)
        Me.lblRefractive.TabIndex = 13
        Me.lblRefractive.Text = "1.33335"
        Me.lblRefractive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRefractive, "This is the value at 589.3 nm")
        '
        'cmdCopyReport
        '
        Me.cmdCopyReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopyReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopyReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopyReport.Location = New System.Drawing.Point(481, 434)
        Me.cmdCopyReport.Name = "cmdCopyReport"
        Me.cmdCopyReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopyReport.Size = New System.Drawing.Size(150, 25)
        Me.cmdCopyReport.TabIndex = 25
        Me.cmdCopyReport.Text = "C&opy Report to Clipboard"
        Me.ToolTip1.SetToolTip(Me.cmdCopyReport, "Copy a summary of this composition and its properties to the Clipboard")
        Me.cmdCopyReport.UseVisualStyleBackColor = False
        '
        'lblMbFromVel
        '
        Me.lblMbFromVel.AutoSize = True
        Me.lblMbFromVel.BackColor = System.Drawing.SystemColors.Control
        Me.lblMbFromVel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMbFromVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMbFromVel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMbFromVel.Location = New System.Drawing.Point(4, 123)
        Me.lblMbFromVel.Name = "lblMbFromVel"
        Me.lblMbFromVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMbFromVel.Size = New System.Drawing.Size(97, 13)
        Me.lblMbFromVel.TabIndex = 217
        Me.lblMbFromVel.Text = "Buoyant Mass [Da]"
        Me.lblMbFromVel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblMbFromVel, "Buoyant mass (in buffer) computed from s/D")
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(124, 15)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "&kD [mL/g]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label5, "Concentration dependence of D (""diffusion interaction parameter"")")
        '
        'lblRStokes
        '
        Me.lblRStokes.BackColor = System.Drawing.SystemColors.Control
        Me.lblRStokes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRStokes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRStokes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRStokes.Location = New System.Drawing.Point(13, 27)
        Me.lblRStokes.Name = "lblRStokes"
        Me.lblRStokes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRStokes.Size = New System.Drawing.Size(98, 16)
        Me.lblRStokes.TabIndex = 180
        Me.lblRStokes.Text = "R(Stokes) [nm]"
        Me.lblRStokes.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblRStokes, "Stokes radius in this buffer")
        '
        'lblRstokes1
        '
        Me.lblRstokes1.AutoSize = True
        Me.lblRstokes1.BackColor = System.Drawing.SystemColors.Control
        Me.lblRstokes1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRstokes1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRstokes1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRstokes1.Location = New System.Drawing.Point(490, 19)
        Me.lblRstokes1.Name = "lblRstokes1"
        Me.lblRstokes1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRstokes1.Size = New System.Drawing.Size(77, 13)
        Me.lblRstokes1.TabIndex = 220
        Me.lblRstokes1.Text = "R(Stokes) [nm]"
        Me.lblRstokes1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblRstokes1, "Stokes radius in water")
        '
        'optMeasuredD
        '
        Me.optMeasuredD.AutoSize = True
        Me.optMeasuredD.BackColor = System.Drawing.SystemColors.Control
        Me.optMeasuredD.Checked = True
        Me.optMeasuredD.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMeasuredD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMeasuredD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMeasuredD.Location = New System.Drawing.Point(126, 15)
        Me.optMeasuredD.Name = "optMeasuredD"
        Me.optMeasuredD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMeasuredD.Size = New System.Drawing.Size(118, 17)
        Me.optMeasuredD.TabIndex = 114
        Me.optMeasuredD.TabStop = True
        Me.optMeasuredD.Text = "Diffusion &coefficient"
        Me.ToolTip1.SetToolTip(Me.optMeasuredD, "Use only the sedimentation coefficient in other calculations")
        Me.optMeasuredD.UseVisualStyleBackColor = False
        '
        'optMeasuredRstokes
        '
        Me.optMeasuredRstokes.AutoSize = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
        Me.InitializeComponentPart8()

    End Sub
End Class
