Partial Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPTShortZ))
        Dim Animation2 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlPTShortZ = New System.Windows.Forms.Panel()
        Me.gboSTCS = New System.Windows.Forms.GroupBox()
        Me.chkSTCS = New System.Windows.Forms.CheckBox()
        Me.PnlTapChanger = New System.Windows.Forms.Panel()
        Me.lblSTCSActualTap = New System.Windows.Forms.Label()
        Me.cmbSTCSActualTap = New DPFormLibraryNS.FlatComboBox()
        Me.txtSTCSPulse = New Ext_Controls.Ext_Textbox()
        Me.lblSTCSPulse = New System.Windows.Forms.Label()
        Me.cmbSTCSPhase = New DPFormLibraryNS.FlatComboBox()
        Me.lblSTCSAutoPhase = New System.Windows.Forms.Label()
        Me.lblSTCSAutoTap = New System.Windows.Forms.Label()
        Me.cmbSTCSAutoPhase = New DPFormLibraryNS.FlatComboBox()
        Me.cmbSTCSAutoTap = New DPFormLibraryNS.FlatComboBox()
        Me.gboCompensation = New System.Windows.Forms.GroupBox()
        Me.chkCompensate = New System.Windows.Forms.CheckBox()
        Me.txtTreference = New Ext_Controls.Ext_Textbox()
        Me.lblTreference = New System.Windows.Forms.Label()
        Me.txtK = New Ext_Controls.Ext_Textbox()
        Me.txtTmeasurement = New Ext_Controls.Ext_Textbox()
        Me.cmbMaterial = New DPFormLibraryNS.FlatComboBox()
        Me.lblTmeasurement = New System.Windows.Forms.Label()
        Me.lblK = New System.Windows.Forms.Label()
        Me.gboNominals = New System.Windows.Forms.GroupBox()
        Me.lblTapNr = New System.Windows.Forms.Label()
        Me.cmbTapTertiary = New DPFormLibraryNS.FlatComboBox()
        Me.cmbTapSecondary = New DPFormLibraryNS.FlatComboBox()
        Me.cmbTapPrimary = New DPFormLibraryNS.FlatComboBox()
        Me.lblTapPrimary = New System.Windows.Forms.Label()
        Me.lblTapSecondary = New System.Windows.Forms.Label()
        Me.lblTapTertiary = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.griTestFrequencies = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFrequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxFrequency = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxFrequencyAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxFrequencyRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtMaxCurrent = New Ext_Controls.Ext_Textbox()
        Me.lblMaxCurrent = New System.Windows.Forms.Label()
        Me.txtNominalFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestVoltage = New Ext_Controls.Ext_Textbox()
        Me.cmbOutput = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestV = New System.Windows.Forms.Label()
        Me.lblNominalFrequency = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.tbcMeasures = New DPFormLibraryNS.TabControlEx()
        Me.tbpgMeasures_0 = New System.Windows.Forms.TabPage()
        Me.tcMeasures = New DPFormLibraryNS.TabControlEx()
        Me.tbpgPerphaseA = New System.Windows.Forms.TabPage()
        Me.griCalcmeasures = New System.Windows.Forms.DataGridView()
        Me.colCMNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCMZk100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCMZkNom100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCMDevZk100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCMXk100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCMXkNom100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCMDevXk100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCMEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.griMeasures = New System.Windows.Forms.DataGridView()
        Me.colMNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMExecution = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colMfrequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMvoltage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMCurrent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMVoltageMeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMFiVac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMCurrentMeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMWattLoss = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMZkMeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMZkCalc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMXk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMRkMeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMRkCalc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMLk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ctxMeasures = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxMeasuresAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMeasuresRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMeasuresEvaluate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMeasuresClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbpgPerphaseB = New System.Windows.Forms.TabPage()
        Me.tbpgPerphaseC = New System.Windows.Forms.TabPage()
        Me.tbpgPerphaseAB = New System.Windows.Forms.TabPage()
        Me.tbpgPerphaseBC = New System.Windows.Forms.TabPage()
        Me.tbpgPerphaseCA = New System.Windows.Forms.TabPage()
        Me.tbpgMeasures_1 = New System.Windows.Forms.TabPage()
        Me.chartShortZ = New CustomChart.CustomChart()
        Me.pnlGraphMeasures_0 = New System.Windows.Forms.Panel()
        Me.chkGraphCA = New System.Windows.Forms.CheckBox()
        Me.chkGraphBC = New System.Windows.Forms.CheckBox()
        Me.chkGraphAB = New System.Windows.Forms.CheckBox()
        Me.chkGraphC = New System.Windows.Forms.CheckBox()
        Me.chkGraphB = New System.Windows.Forms.CheckBox()
        Me.chkGraphA = New System.Windows.Forms.CheckBox()
        Me.cmbGraphYAxis = New DPFormLibraryNS.FlatComboBox()
        Me.lblRatioType = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.cmbRatioType = New DPFormLibraryNS.FlatComboBox()
        Me.chkMeasureInput = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.pnlPTShortZ.SuspendLayout()
        Me.gboSTCS.SuspendLayout()
        Me.PnlTapChanger.SuspendLayout()
        Me.gboCompensation.SuspendLayout()
        Me.gboNominals.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        CType(Me.griTestFrequencies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxFrequency.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.tbcMeasures.SuspendLayout()
        Me.tbpgMeasures_0.SuspendLayout()
        Me.tcMeasures.SuspendLayout()
        Me.tbpgPerphaseA.SuspendLayout()
        CType(Me.griCalcmeasures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMeasures.SuspendLayout()
        Me.tbpgMeasures_1.SuspendLayout()
        Me.pnlGraphMeasures_0.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPTShortZ
        '
        Me.pnlPTShortZ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlPTShortZ.AutoScroll = True
        Me.pnlPTShortZ.Controls.Add(Me.gboSTCS)
        Me.pnlPTShortZ.Controls.Add(Me.gboCompensation)
        Me.pnlPTShortZ.Controls.Add(Me.gboNominals)
        Me.pnlPTShortZ.Controls.Add(Me.gboTestValues)
        Me.pnlPTShortZ.Controls.Add(Me.gboMeasures)
        Me.pnlPTShortZ.Controls.Add(Me.lblRatioType)
        Me.pnlPTShortZ.Location = New System.Drawing.Point(0, 144)
        Me.pnlPTShortZ.Name = "pnlPTShortZ"
        Me.pnlPTShortZ.Size = New System.Drawing.Size(859, 648)
        Me.pnlPTShortZ.TabIndex = 0
        '
        'gboSTCS
        '
        Me.gboSTCS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboSTCS.Controls.Add(Me.chkSTCS)
        Me.gboSTCS.Controls.Add(Me.PnlTapChanger)
        Me.gboSTCS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboSTCS.Location = New System.Drawing.Point(0, 165)
        Me.gboSTCS.Name = "gboSTCS"
        Me.gboSTCS.Size = New System.Drawing.Size(859, 129)
        Me.gboSTCS.TabIndex = 28
        Me.gboSTCS.TabStop = False
        Me.gboSTCS.Text = " "
        '
        'chkSTCS
        '
        Me.chkSTCS.AutoSize = True
        Me.chkSTCS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSTCS.Location = New System.Drawing.Point(6, -2)
        Me.chkSTCS.Name = "chkSTCS"
        Me.chkSTCS.Size = New System.Drawing.Size(57, 18)
        Me.chkSTCS.TabIndex = 24
        Me.chkSTCS.Text = "STCS"
        Me.chkSTCS.UseVisualStyleBackColor = True
        '
        'PnlTapChanger
        '
        Me.PnlTapChanger.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSActualTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSActualTap)
        Me.PnlTapChanger.Controls.Add(Me.txtSTCSPulse)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSPulse)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSPhase)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSAutoPhase)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSAutoTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSAutoPhase)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSAutoTap)
        Me.PnlTapChanger.Location = New System.Drawing.Point(0, 0)
        Me.PnlTapChanger.Name = "PnlTapChanger"
        Me.PnlTapChanger.Size = New System.Drawing.Size(856, 116)
        Me.PnlTapChanger.TabIndex = 23
        '
        'lblSTCSActualTap
        '
        Me.lblSTCSActualTap.AutoSize = True
        Me.lblSTCSActualTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSActualTap.Location = New System.Drawing.Point(253, 4)
        Me.lblSTCSActualTap.Name = "lblSTCSActualTap"
        Me.lblSTCSActualTap.Size = New System.Drawing.Size(47, 14)
        Me.lblSTCSActualTap.TabIndex = 26
        Me.lblSTCSActualTap.Text = "current"
        Me.lblSTCSActualTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSTCSActualTap
        '
        Me.cmbSTCSActualTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSActualTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSActualTap.FormattingEnabled = True
        Me.cmbSTCSActualTap.Location = New System.Drawing.Point(322, 4)
        Me.cmbSTCSActualTap.Name = "cmbSTCSActualTap"
        Me.cmbSTCSActualTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSActualTap.TabIndex = 2
        '
        'txtSTCSPulse
        '
        Me.txtSTCSPulse.BackColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTCSPulse.Location = New System.Drawing.Point(97, 40)
        Me.txtSTCSPulse.Name = "txtSTCSPulse"
        Me.txtSTCSPulse.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.PT_CtrlBlinkTime = 300
        Me.txtSTCSPulse.PT_CtrlEnableBlink = False
        Me.txtSTCSPulse.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSTCSPulse.PT_CtrlHasFocus = False
        Me.txtSTCSPulse.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSTCSPulse.PT_Multiplier = 1.0R
        Me.txtSTCSPulse.PT_ShowBackground = True
        Me.txtSTCSPulse.PT_ShowBtnCopy = False
        Me.txtSTCSPulse.PT_SourceValue = 0.0R
        Me.txtSTCSPulse.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSTCSPulse.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtSTCSPulse.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtSTCSPulse.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtSTCSPulse.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTCSPulse.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSTCSPulse.PT_TxtFormatPrecision = CType(1, Short)
        Me.txtSTCSPulse.PT_TxtIncStepsBig = 1.0R
        Me.txtSTCSPulse.PT_TxtIncStepsLittle = 0.1R
        Me.txtSTCSPulse.PT_TxtMaxValue = 999999.0R
        Me.txtSTCSPulse.PT_TxtMinValue = 0.0R
        Me.txtSTCSPulse.PT_TxtPrecision = CType(1, Short)
        Me.txtSTCSPulse.PT_TxtReadOnly = False
        Me.txtSTCSPulse.PT_TxtUnitsText = "s"
        Me.txtSTCSPulse.PT_TxtValue = 0.0R
        Me.txtSTCSPulse.Size = New System.Drawing.Size(100, 26)
        Me.txtSTCSPulse.TabIndex = 1
        '
        'lblSTCSPulse
        '
        Me.lblSTCSPulse.AutoSize = True
        Me.lblSTCSPulse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSPulse.Location = New System.Drawing.Point(4, 48)
        Me.lblSTCSPulse.Name = "lblSTCSPulse"
        Me.lblSTCSPulse.Size = New System.Drawing.Size(63, 14)
        Me.lblSTCSPulse.TabIndex = 23
        Me.lblSTCSPulse.Text = "Pulse time"
        '
        'cmbSTCSPhase
        '
        Me.cmbSTCSPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSPhase.FormattingEnabled = True
        Me.cmbSTCSPhase.Location = New System.Drawing.Point(322, 91)
        Me.cmbSTCSPhase.Name = "cmbSTCSPhase"
        Me.cmbSTCSPhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSPhase.TabIndex = 6
        '
        'lblSTCSAutoPhase
        '
        Me.lblSTCSAutoPhase.AutoSize = True
        Me.lblSTCSAutoPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSAutoPhase.Location = New System.Drawing.Point(4, 90)
        Me.lblSTCSAutoPhase.Name = "lblSTCSAutoPhase"
        Me.lblSTCSAutoPhase.Size = New System.Drawing.Size(70, 14)
        Me.lblSTCSAutoPhase.TabIndex = 14
        Me.lblSTCSAutoPhase.Text = "Auto-phase"
        '
        'lblSTCSAutoTap
        '
        Me.lblSTCSAutoTap.AutoSize = True
        Me.lblSTCSAutoTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSAutoTap.Location = New System.Drawing.Point(3, 14)
        Me.lblSTCSAutoTap.Name = "lblSTCSAutoTap"
        Me.lblSTCSAutoTap.Size = New System.Drawing.Size(56, 14)
        Me.lblSTCSAutoTap.TabIndex = 16
        Me.lblSTCSAutoTap.Text = "Auto-tap"
        '
        'cmbSTCSAutoPhase
        '
        Me.cmbSTCSAutoPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSAutoPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSAutoPhase.FormattingEnabled = True
        Me.cmbSTCSAutoPhase.Location = New System.Drawing.Point(97, 91)
        Me.cmbSTCSAutoPhase.Name = "cmbSTCSAutoPhase"
        Me.cmbSTCSAutoPhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSAutoPhase.TabIndex = 5
        '
        'cmbSTCSAutoTap
        '
        Me.cmbSTCSAutoTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSAutoTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSAutoTap.FormattingEnabled = True
        Me.cmbSTCSAutoTap.Location = New System.Drawing.Point(96, 11)
        Me.cmbSTCSAutoTap.Name = "cmbSTCSAutoTap"
        Me.cmbSTCSAutoTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSAutoTap.TabIndex = 0
        '
        'gboCompensation
        '
        Me.gboCompensation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboCompensation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboCompensation.Controls.Add(Me.chkCompensate)
        Me.gboCompensation.Controls.Add(Me.txtTreference)
        Me.gboCompensation.Controls.Add(Me.lblTreference)
        Me.gboCompensation.Controls.Add(Me.txtK)
        Me.gboCompensation.Controls.Add(Me.txtTmeasurement)
        Me.gboCompensation.Controls.Add(Me.cmbMaterial)
        Me.gboCompensation.Controls.Add(Me.lblTmeasurement)
        Me.gboCompensation.Controls.Add(Me.lblK)
        Me.gboCompensation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboCompensation.Location = New System.Drawing.Point(516, 0)
        Me.gboCompensation.Name = "gboCompensation"
        Me.gboCompensation.Size = New System.Drawing.Size(343, 159)
        Me.gboCompensation.TabIndex = 2
        Me.gboCompensation.TabStop = False
        Me.gboCompensation.Text = " Compensation"
        '
        'chkCompensate
        '
        Me.chkCompensate.AutoSize = True
        Me.chkCompensate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompensate.Location = New System.Drawing.Point(12, 30)
        Me.chkCompensate.Name = "chkCompensate"
        Me.chkCompensate.Size = New System.Drawing.Size(15, 14)
        Me.chkCompensate.TabIndex = 23
        Me.chkCompensate.UseVisualStyleBackColor = True
        '
        'txtTreference
        '
        Me.txtTreference.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTreference.BackColor = System.Drawing.SystemColors.Control
        Me.txtTreference.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTreference.Location = New System.Drawing.Point(236, 86)
        Me.txtTreference.Name = "txtTreference"
        Me.txtTreference.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTreference.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTreference.PT_CtrlBlinkTime = 300
        Me.txtTreference.PT_CtrlEnableBlink = False
        Me.txtTreference.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTreference.PT_CtrlHasFocus = False
        Me.txtTreference.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTreference.PT_Multiplier = 1.0R
        Me.txtTreference.PT_ShowBackground = True
        Me.txtTreference.PT_ShowBtnCopy = False
        Me.txtTreference.PT_SourceValue = 0.0R
        Me.txtTreference.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTreference.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTreference.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTreference.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTreference.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTreference.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTreference.PT_TxtFormatPrecision = CType(1, Short)
        Me.txtTreference.PT_TxtIncStepsBig = 1.0R
        Me.txtTreference.PT_TxtIncStepsLittle = 0.1R
        Me.txtTreference.PT_TxtMaxValue = 999999.0R
        Me.txtTreference.PT_TxtMinValue = 0.0R
        Me.txtTreference.PT_TxtPrecision = CType(1, Short)
        Me.txtTreference.PT_TxtReadOnly = False
        Me.txtTreference.PT_TxtUnitsText = "°C"
        Me.txtTreference.PT_TxtValue = 280.0R
        Me.txtTreference.Size = New System.Drawing.Size(100, 26)
        Me.txtTreference.TabIndex = 2
        '
        'lblTreference
        '
        Me.lblTreference.AutoSize = True
        Me.lblTreference.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTreference.Location = New System.Drawing.Point(9, 94)
        Me.lblTreference.Name = "lblTreference"
        Me.lblTreference.Size = New System.Drawing.Size(37, 14)
        Me.lblTreference.TabIndex = 21
        Me.lblTreference.Text = "T Ref"
        '
        'txtK
        '
        Me.txtK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtK.BackColor = System.Drawing.SystemColors.Control
        Me.txtK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK.Location = New System.Drawing.Point(236, 121)
        Me.txtK.Name = "txtK"
        Me.txtK.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtK.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtK.PT_CtrlBlinkTime = 300
        Me.txtK.PT_CtrlEnableBlink = False
        Me.txtK.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtK.PT_CtrlHasFocus = False
        Me.txtK.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtK.PT_Multiplier = 1.0R
        Me.txtK.PT_ShowBackground = True
        Me.txtK.PT_ShowBtnCopy = False
        Me.txtK.PT_SourceValue = 0.0R
        Me.txtK.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtK.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtK.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtK.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtK.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK.PT_TxtFormatPrecision = CType(2, Short)
        Me.txtK.PT_TxtIncStepsBig = 1.0R
        Me.txtK.PT_TxtIncStepsLittle = 0.1R
        Me.txtK.PT_TxtMaxValue = 999999.0R
        Me.txtK.PT_TxtMinValue = 0.0R
        Me.txtK.PT_TxtPrecision = CType(2, Short)
        Me.txtK.PT_TxtReadOnly = False
        Me.txtK.PT_TxtUnitsText = ""
        Me.txtK.PT_TxtValue = 50.0R
        Me.txtK.Size = New System.Drawing.Size(100, 26)
        Me.txtK.TabIndex = 3
        '
        'txtTmeasurement
        '
        Me.txtTmeasurement.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTmeasurement.BackColor = System.Drawing.SystemColors.Control
        Me.txtTmeasurement.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTmeasurement.Location = New System.Drawing.Point(236, 54)
        Me.txtTmeasurement.Name = "txtTmeasurement"
        Me.txtTmeasurement.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTmeasurement.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTmeasurement.PT_CtrlBlinkTime = 300
        Me.txtTmeasurement.PT_CtrlEnableBlink = False
        Me.txtTmeasurement.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTmeasurement.PT_CtrlHasFocus = False
        Me.txtTmeasurement.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTmeasurement.PT_Multiplier = 1.0R
        Me.txtTmeasurement.PT_ShowBackground = True
        Me.txtTmeasurement.PT_ShowBtnCopy = False
        Me.txtTmeasurement.PT_SourceValue = 0.0R
        Me.txtTmeasurement.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTmeasurement.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTmeasurement.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTmeasurement.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTmeasurement.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTmeasurement.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTmeasurement.PT_TxtFormatPrecision = CType(1, Short)
        Me.txtTmeasurement.PT_TxtIncStepsBig = 1.0R
        Me.txtTmeasurement.PT_TxtIncStepsLittle = 0.1R
        Me.txtTmeasurement.PT_TxtMaxValue = 999999.0R
        Me.txtTmeasurement.PT_TxtMinValue = 0.0R
        Me.txtTmeasurement.PT_TxtPrecision = CType(1, Short)
        Me.txtTmeasurement.PT_TxtReadOnly = False
        Me.txtTmeasurement.PT_TxtUnitsText = "°C"
        Me.txtTmeasurement.PT_TxtValue = 280.0R
        Me.txtTmeasurement.Size = New System.Drawing.Size(100, 26)
        Me.txtTmeasurement.TabIndex = 1
        '
        'cmbMaterial
        '
        Me.cmbMaterial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaterial.FormattingEnabled = True
        Me.cmbMaterial.Location = New System.Drawing.Point(236, 26)
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(100, 22)
        Me.cmbMaterial.TabIndex = 0
        '
        'lblTmeasurement
        '
        Me.lblTmeasurement.AutoSize = True
        Me.lblTmeasurement.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTmeasurement.Location = New System.Drawing.Point(9, 60)
        Me.lblTmeasurement.Name = "lblTmeasurement"
        Me.lblTmeasurement.Size = New System.Drawing.Size(47, 14)
        Me.lblTmeasurement.TabIndex = 0
        Me.lblTmeasurement.Text = "T meas"
        '
        'lblK
        '
        Me.lblK.AutoSize = True
        Me.lblK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblK.Location = New System.Drawing.Point(9, 128)
        Me.lblK.Name = "lblK"
        Me.lblK.Size = New System.Drawing.Size(13, 14)
        Me.lblK.TabIndex = 2
        Me.lblK.Text = "k"
        '
        'gboNominals
        '
        Me.gboNominals.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominals.Controls.Add(Me.lblTapNr)
        Me.gboNominals.Controls.Add(Me.cmbTapTertiary)
        Me.gboNominals.Controls.Add(Me.cmbTapSecondary)
        Me.gboNominals.Controls.Add(Me.cmbTapPrimary)
        Me.gboNominals.Controls.Add(Me.lblTapPrimary)
        Me.gboNominals.Controls.Add(Me.lblTapSecondary)
        Me.gboNominals.Controls.Add(Me.lblTapTertiary)
        Me.gboNominals.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominals.Location = New System.Drawing.Point(0, 0)
        Me.gboNominals.Name = "gboNominals"
        Me.gboNominals.Size = New System.Drawing.Size(149, 159)
        Me.gboNominals.TabIndex = 19
        Me.gboNominals.TabStop = False
        Me.gboNominals.Text = " Nominal values"
        '
        'lblTapNr
        '
        Me.lblTapNr.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblTapNr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTapNr.ForeColor = System.Drawing.Color.White
        Me.lblTapNr.Location = New System.Drawing.Point(48, 18)
        Me.lblTapNr.Name = "lblTapNr"
        Me.lblTapNr.Size = New System.Drawing.Size(95, 26)
        Me.lblTapNr.TabIndex = 2
        Me.lblTapNr.Text = "Tap #"
        Me.lblTapNr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTapTertiary
        '
        Me.cmbTapTertiary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTapTertiary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTapTertiary.FormattingEnabled = True
        Me.cmbTapTertiary.Location = New System.Drawing.Point(48, 125)
        Me.cmbTapTertiary.Name = "cmbTapTertiary"
        Me.cmbTapTertiary.Size = New System.Drawing.Size(95, 22)
        Me.cmbTapTertiary.TabIndex = 5
        '
        'cmbTapSecondary
        '
        Me.cmbTapSecondary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTapSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTapSecondary.FormattingEnabled = True
        Me.cmbTapSecondary.Location = New System.Drawing.Point(48, 91)
        Me.cmbTapSecondary.Name = "cmbTapSecondary"
        Me.cmbTapSecondary.Size = New System.Drawing.Size(95, 22)
        Me.cmbTapSecondary.TabIndex = 4
        '
        'cmbTapPrimary
        '
        Me.cmbTapPrimary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTapPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTapPrimary.FormattingEnabled = True
        Me.cmbTapPrimary.Location = New System.Drawing.Point(48, 57)
        Me.cmbTapPrimary.Name = "cmbTapPrimary"
        Me.cmbTapPrimary.Size = New System.Drawing.Size(95, 22)
        Me.cmbTapPrimary.TabIndex = 3
        '
        'lblTapPrimary
        '
        Me.lblTapPrimary.AutoSize = True
        Me.lblTapPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTapPrimary.Location = New System.Drawing.Point(9, 60)
        Me.lblTapPrimary.Name = "lblTapPrimary"
        Me.lblTapPrimary.Size = New System.Drawing.Size(23, 14)
        Me.lblTapPrimary.TabIndex = 6
        Me.lblTapPrimary.Text = "HV"
        '
        'lblTapSecondary
        '
        Me.lblTapSecondary.AutoSize = True
        Me.lblTapSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTapSecondary.Location = New System.Drawing.Point(9, 94)
        Me.lblTapSecondary.Name = "lblTapSecondary"
        Me.lblTapSecondary.Size = New System.Drawing.Size(21, 14)
        Me.lblTapSecondary.TabIndex = 4
        Me.lblTapSecondary.Text = "LV"
        '
        'lblTapTertiary
        '
        Me.lblTapTertiary.AutoSize = True
        Me.lblTapTertiary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTapTertiary.Location = New System.Drawing.Point(9, 128)
        Me.lblTapTertiary.Name = "lblTapTertiary"
        Me.lblTapTertiary.Size = New System.Drawing.Size(15, 14)
        Me.lblTapTertiary.TabIndex = 0
        Me.lblTapTertiary.Text = "T"
        '
        'gboTestValues
        '
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.griTestFrequencies)
        Me.gboTestValues.Controls.Add(Me.txtMaxCurrent)
        Me.gboTestValues.Controls.Add(Me.lblMaxCurrent)
        Me.gboTestValues.Controls.Add(Me.txtNominalFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestVoltage)
        Me.gboTestValues.Controls.Add(Me.cmbOutput)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestV)
        Me.gboTestValues.Controls.Add(Me.lblNominalFrequency)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(149, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(370, 159)
        Me.gboTestValues.TabIndex = 1
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'griTestFrequencies
        '
        Me.griTestFrequencies.AllowUserToAddRows = False
        Me.griTestFrequencies.AllowUserToDeleteRows = False
        Me.griTestFrequencies.AllowUserToResizeColumns = False
        Me.griTestFrequencies.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTestFrequencies.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.griTestFrequencies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griTestFrequencies.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colFrequency})
        Me.griTestFrequencies.ContextMenuStrip = Me.ctxFrequency
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griTestFrequencies.DefaultCellStyle = DataGridViewCellStyle19
        Me.griTestFrequencies.Location = New System.Drawing.Point(210, 26)
        Me.griTestFrequencies.MultiSelect = False
        Me.griTestFrequencies.Name = "griTestFrequencies"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTestFrequencies.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.griTestFrequencies.RowHeadersVisible = False
        Me.griTestFrequencies.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.griTestFrequencies.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.griTestFrequencies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griTestFrequencies.Size = New System.Drawing.Size(151, 127)
        Me.griTestFrequencies.TabIndex = 5
        '
        'colNumber
        '
        Me.colNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colNumber.DataPropertyName = "colNumber"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colNumber.DefaultCellStyle = DataGridViewCellStyle17
        Me.colNumber.FillWeight = 30.0!
        Me.colNumber.HeaderText = "#"
        Me.colNumber.Name = "colNumber"
        '
        'colFrequency
        '
        Me.colFrequency.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFrequency.DataPropertyName = "colFrequency"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colFrequency.DefaultCellStyle = DataGridViewCellStyle20
        Me.colFrequency.FillWeight = 70.0!
        Me.colFrequency.HeaderText = "f test [Hz]"
        Me.colFrequency.Name = "colFrequency"
        '
        'ctxFrequency
        '
        Me.ctxFrequency.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxFrequencyAdd, Me.ctxFrequencyRemove})
        Me.ctxFrequency.Name = "ctxFrequency"
        Me.ctxFrequency.Size = New System.Drawing.Size(118, 48)
        '
        'ctxFrequencyAdd
        '
        Me.ctxFrequencyAdd.Name = "ctxFrequencyAdd"
        Me.ctxFrequencyAdd.Size = New System.Drawing.Size(117, 22)
        Me.ctxFrequencyAdd.Text = "Add"
        '
        'ctxFrequencyRemove
        '
        Me.ctxFrequencyRemove.Name = "ctxFrequencyRemove"
        Me.ctxFrequencyRemove.Size = New System.Drawing.Size(117, 22)
        Me.ctxFrequencyRemove.Text = "Remove"
        '
        'txtMaxCurrent
        '
        Me.txtMaxCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtMaxCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxCurrent.Location = New System.Drawing.Point(100, 88)
        Me.txtMaxCurrent.Name = "txtMaxCurrent"
        Me.txtMaxCurrent.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMaxCurrent.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMaxCurrent.PT_CtrlBlinkTime = 300
        Me.txtMaxCurrent.PT_CtrlEnableBlink = False
        Me.txtMaxCurrent.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMaxCurrent.PT_CtrlHasFocus = False
        Me.txtMaxCurrent.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMaxCurrent.PT_Multiplier = 1.0R
        Me.txtMaxCurrent.PT_ShowBackground = True
        Me.txtMaxCurrent.PT_ShowBtnCopy = False
        Me.txtMaxCurrent.PT_SourceValue = 0.0R
        Me.txtMaxCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMaxCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMaxCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMaxCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMaxCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxCurrent.PT_TxtFormatPrecision = CType(3, Short)
        Me.txtMaxCurrent.PT_TxtIncStepsBig = 1.0R
        Me.txtMaxCurrent.PT_TxtIncStepsLittle = 0.1R
        Me.txtMaxCurrent.PT_TxtMaxValue = 5.0R
        Me.txtMaxCurrent.PT_TxtMinValue = 0.0R
        Me.txtMaxCurrent.PT_TxtPrecision = CType(3, Short)
        Me.txtMaxCurrent.PT_TxtReadOnly = False
        Me.txtMaxCurrent.PT_TxtUnitsText = "A"
        Me.txtMaxCurrent.PT_TxtValue = 1.0R
        Me.txtMaxCurrent.Size = New System.Drawing.Size(100, 28)
        Me.txtMaxCurrent.TabIndex = 3
        '
        'lblMaxCurrent
        '
        Me.lblMaxCurrent.AutoSize = True
        Me.lblMaxCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxCurrent.Location = New System.Drawing.Point(9, 94)
        Me.lblMaxCurrent.Name = "lblMaxCurrent"
        Me.lblMaxCurrent.Size = New System.Drawing.Size(36, 14)
        Me.lblMaxCurrent.TabIndex = 21
        Me.lblMaxCurrent.Text = "Max I"
        '
        'txtNominalFrequency
        '
        Me.txtNominalFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtNominalFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNominalFrequency.Location = New System.Drawing.Point(100, 122)
        Me.txtNominalFrequency.Name = "txtNominalFrequency"
        Me.txtNominalFrequency.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNominalFrequency.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNominalFrequency.PT_CtrlBlinkTime = 300
        Me.txtNominalFrequency.PT_CtrlEnableBlink = False
        Me.txtNominalFrequency.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNominalFrequency.PT_CtrlHasFocus = False
        Me.txtNominalFrequency.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNominalFrequency.PT_Multiplier = 1.0R
        Me.txtNominalFrequency.PT_ShowBackground = True
        Me.txtNominalFrequency.PT_ShowBtnCopy = False
        Me.txtNominalFrequency.PT_SourceValue = 15.0R
        Me.txtNominalFrequency.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNominalFrequency.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNominalFrequency.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNominalFrequency.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNominalFrequency.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNominalFrequency.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNominalFrequency.PT_TxtFormatPrecision = CType(1, Short)
        Me.txtNominalFrequency.PT_TxtIncStepsBig = 1.0R
        Me.txtNominalFrequency.PT_TxtIncStepsLittle = 0.1R
        Me.txtNominalFrequency.PT_TxtMaxValue = 500.0R
        Me.txtNominalFrequency.PT_TxtMinValue = 15.0R
        Me.txtNominalFrequency.PT_TxtPrecision = CType(1, Short)
        Me.txtNominalFrequency.PT_TxtReadOnly = False
        Me.txtNominalFrequency.PT_TxtUnitsText = "Hz"
        Me.txtNominalFrequency.PT_TxtValue = 50.0R
        Me.txtNominalFrequency.Size = New System.Drawing.Size(100, 28)
        Me.txtNominalFrequency.TabIndex = 4
        '
        'txtTestVoltage
        '
        Me.txtTestVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVoltage.Location = New System.Drawing.Point(100, 54)
        Me.txtTestVoltage.Name = "txtTestVoltage"
        Me.txtTestVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.PT_CtrlBlinkTime = 300
        Me.txtTestVoltage.PT_CtrlEnableBlink = False
        Me.txtTestVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestVoltage.PT_CtrlHasFocus = False
        Me.txtTestVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestVoltage.PT_Multiplier = 1.0R
        Me.txtTestVoltage.PT_ShowBackground = True
        Me.txtTestVoltage.PT_ShowBtnCopy = False
        Me.txtTestVoltage.PT_SourceValue = 5.0R
        Me.txtTestVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestVoltage.PT_TxtFormatPrecision = CType(1, Short)
        Me.txtTestVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtTestVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestVoltage.PT_TxtMaxValue = 999999.0R
        Me.txtTestVoltage.PT_TxtMinValue = 5.0R
        Me.txtTestVoltage.PT_TxtPrecision = CType(1, Short)
        Me.txtTestVoltage.PT_TxtReadOnly = False
        Me.txtTestVoltage.PT_TxtUnitsText = "V"
        Me.txtTestVoltage.PT_TxtValue = 280.0R
        Me.txtTestVoltage.Size = New System.Drawing.Size(100, 28)
        Me.txtTestVoltage.TabIndex = 2
        '
        'cmbOutput
        '
        Me.cmbOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOutput.FormattingEnabled = True
        Me.cmbOutput.Location = New System.Drawing.Point(100, 26)
        Me.cmbOutput.Name = "cmbOutput"
        Me.cmbOutput.Size = New System.Drawing.Size(100, 22)
        Me.cmbOutput.TabIndex = 1
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(9, 26)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(47, 14)
        Me.lblTestRange.TabIndex = 0
        Me.lblTestRange.Text = "Output"
        '
        'lblTestV
        '
        Me.lblTestV.AutoSize = True
        Me.lblTestV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestV.Location = New System.Drawing.Point(9, 60)
        Me.lblTestV.Name = "lblTestV"
        Me.lblTestV.Size = New System.Drawing.Size(49, 14)
        Me.lblTestV.TabIndex = 0
        Me.lblTestV.Text = "Voltage"
        '
        'lblNominalFrequency
        '
        Me.lblNominalFrequency.AutoSize = True
        Me.lblNominalFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNominalFrequency.Location = New System.Drawing.Point(9, 128)
        Me.lblNominalFrequency.Name = "lblNominalFrequency"
        Me.lblNominalFrequency.Size = New System.Drawing.Size(35, 14)
        Me.lblNominalFrequency.TabIndex = 2
        Me.lblNominalFrequency.Text = "Freq."
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.tbcMeasures)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 298)
        Me.gboMeasures.MinimumSize = New System.Drawing.Size(0, 300)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(859, 350)
        Me.gboMeasures.TabIndex = 3
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures "
        '
        'tbcMeasures
        '
        Me.tbcMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Animation1.AnimateOnlyDifferences = False
        Animation1.BlindCoeff = CType(resources.GetObject("Animation1.BlindCoeff"), System.Drawing.PointF)
        Animation1.LeafCoeff = 0.0!
        Animation1.MaxTime = 1.0!
        Animation1.MinTime = 0.0!
        Animation1.MosaicCoeff = CType(resources.GetObject("Animation1.MosaicCoeff"), System.Drawing.PointF)
        Animation1.MosaicShift = CType(resources.GetObject("Animation1.MosaicShift"), System.Drawing.PointF)
        Animation1.MosaicSize = 0
        Animation1.Padding = New System.Windows.Forms.Padding(0)
        Animation1.RotateCoeff = 0.0!
        Animation1.RotateLimit = 0.0!
        Animation1.ScaleCoeff = CType(resources.GetObject("Animation1.ScaleCoeff"), System.Drawing.PointF)
        Animation1.SlideCoeff = CType(resources.GetObject("Animation1.SlideCoeff"), System.Drawing.PointF)
        Animation1.TimeCoeff = 1.0!
        Animation1.TransparencyCoeff = 0.0!
        Me.tbcMeasures.Animation = Animation1
        Me.tbcMeasures.Controls.Add(Me.tbpgMeasures_0)
        Me.tbcMeasures.Controls.Add(Me.tbpgMeasures_1)
        Me.tbcMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcMeasures.Location = New System.Drawing.Point(6, 15)
        Me.tbcMeasures.Name = "tbcMeasures"
        Me.tbcMeasures.SelectedIndex = 0
        Me.tbcMeasures.Size = New System.Drawing.Size(847, 329)
        Me.tbcMeasures.TabIndex = 33
        '
        'tbpgMeasures_0
        '
        Me.tbpgMeasures_0.Controls.Add(Me.tcMeasures)
        Me.tbpgMeasures_0.Location = New System.Drawing.Point(4, 23)
        Me.tbpgMeasures_0.Name = "tbpgMeasures_0"
        Me.tbpgMeasures_0.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgMeasures_0.Size = New System.Drawing.Size(839, 302)
        Me.tbpgMeasures_0.TabIndex = 0
        Me.tbpgMeasures_0.Text = "Data results"
        Me.tbpgMeasures_0.UseVisualStyleBackColor = True
        '
        'tcMeasures
        '
        Me.tcMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Animation2.AnimateOnlyDifferences = False
        Animation2.BlindCoeff = CType(resources.GetObject("Animation2.BlindCoeff"), System.Drawing.PointF)
        Animation2.LeafCoeff = 0.0!
        Animation2.MaxTime = 1.0!
        Animation2.MinTime = 0.0!
        Animation2.MosaicCoeff = CType(resources.GetObject("Animation2.MosaicCoeff"), System.Drawing.PointF)
        Animation2.MosaicShift = CType(resources.GetObject("Animation2.MosaicShift"), System.Drawing.PointF)
        Animation2.MosaicSize = 0
        Animation2.Padding = New System.Windows.Forms.Padding(0)
        Animation2.RotateCoeff = 0.0!
        Animation2.RotateLimit = 0.0!
        Animation2.ScaleCoeff = CType(resources.GetObject("Animation2.ScaleCoeff"), System.Drawing.PointF)
        Animation2.SlideCoeff = CType(resources.GetObject("Animation2.SlideCoeff"), System.Drawing.PointF)
        Animation2.TimeCoeff = 1.0!
        Animation2.TransparencyCoeff = 0.0!
        Me.tcMeasures.Animation = Animation2
        Me.tcMeasures.Controls.Add(Me.tbpgPerphaseA)
        Me.tcMeasures.Controls.Add(Me.tbpgPerphaseB)
        Me.tcMeasures.Controls.Add(Me.tbpgPerphaseC)
        Me.tcMeasures.Controls.Add(Me.tbpgPerphaseAB)
        Me.tcMeasures.Controls.Add(Me.tbpgPerphaseBC)
        Me.tcMeasures.Controls.Add(Me.tbpgPerphaseCA)
        Me.tcMeasures.Location = New System.Drawing.Point(-1, 0)
        Me.tcMeasures.Name = "tcMeasures"
        Me.tcMeasures.SelectedIndex = 0
        Me.tcMeasures.Size = New System.Drawing.Size(844, 306)
        Me.tcMeasures.TabIndex = 4
        '
        'tbpgPerphaseA
        '
        Me.tbpgPerphaseA.Controls.Add(Me.griCalcmeasures)
        Me.tbpgPerphaseA.Controls.Add(Me.griMeasures)
        Me.tbpgPerphaseA.Location = New System.Drawing.Point(4, 23)
        Me.tbpgPerphaseA.Name = "tbpgPerphaseA"
        Me.tbpgPerphaseA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgPerphaseA.Size = New System.Drawing.Size(836, 279)
        Me.tbpgPerphaseA.TabIndex = 0
        Me.tbpgPerphaseA.Text = "Per-phase A"
        Me.tbpgPerphaseA.UseVisualStyleBackColor = True
        '
        'griCalcmeasures
        '
        Me.griCalcmeasures.AllowUserToAddRows = False
        Me.griCalcmeasures.AllowUserToDeleteRows = False
        Me.griCalcmeasures.AllowUserToResizeColumns = False
        Me.griCalcmeasures.AllowUserToResizeRows = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griCalcmeasures.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.griCalcmeasures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griCalcmeasures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCMNumber, Me.colCMZk100, Me.colCMZkNom100, Me.colCMDevZk100, Me.colCMXk100, Me.colCMXkNom100, Me.colCMDevXk100, Me.colCMEvaluated})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griCalcmeasures.DefaultCellStyle = DataGridViewCellStyle13
        Me.griCalcmeasures.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.griCalcmeasures.Location = New System.Drawing.Point(3, 222)
        Me.griCalcmeasures.Name = "griCalcmeasures"
        Me.griCalcmeasures.ReadOnly = True
        Me.griCalcmeasures.RowHeadersVisible = False
        Me.griCalcmeasures.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.griCalcmeasures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griCalcmeasures.Size = New System.Drawing.Size(830, 54)
        Me.griCalcmeasures.TabIndex = 2
        '
        'colCMNumber
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colCMNumber.DefaultCellStyle = DataGridViewCellStyle14
        Me.colCMNumber.HeaderText = "#"
        Me.colCMNumber.Name = "colCMNumber"
        Me.colCMNumber.ReadOnly = True
        Me.colCMNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCMNumber.Width = 25
        '
        'colCMZk100
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCMZk100.DefaultCellStyle = DataGridViewCellStyle15
        Me.colCMZk100.HeaderText = "Zk % meas"
        Me.colCMZk100.Name = "colCMZk100"
        Me.colCMZk100.ReadOnly = True
        Me.colCMZk100.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCMZk100.Width = 90
        '
        'colCMZkNom100
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCMZkNom100.DefaultCellStyle = DataGridViewCellStyle16
        Me.colCMZkNom100.HeaderText = "Zk % nom"
        Me.colCMZkNom100.Name = "colCMZkNom100"
        Me.colCMZkNom100.ReadOnly = True
        Me.colCMZkNom100.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCMZkNom100.Width = 90
        '
        'colCMDevZk100
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCMDevZk100.DefaultCellStyle = DataGridViewCellStyle18
        Me.colCMDevZk100.HeaderText = "Dev Zk %"
        Me.colCMDevZk100.Name = "colCMDevZk100"
        Me.colCMDevZk100.ReadOnly = True
        Me.colCMDevZk100.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCMDevZk100.Width = 90
        '
        'colCMXk100
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCMXk100.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCMXk100.HeaderText = "Xk % meas"
        Me.colCMXk100.Name = "colCMXk100"
        Me.colCMXk100.ReadOnly = True
        Me.colCMXk100.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCMXk100.Width = 90
        '
        'colCMXkNom100
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCMXkNom100.DefaultCellStyle = DataGridViewCellStyle3
        Me.colCMXkNom100.HeaderText = "Dev Xk % nom"
        Me.colCMXkNom100.Name = "colCMXkNom100"
        Me.colCMXkNom100.ReadOnly = True
        Me.colCMXkNom100.Width = 90
        '
        'colCMDevXk100
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCMDevXk100.DefaultCellStyle = DataGridViewCellStyle4
        Me.colCMDevXk100.HeaderText = "Dev Xk %"
        Me.colCMDevXk100.Name = "colCMDevXk100"
        Me.colCMDevXk100.ReadOnly = True
        Me.colCMDevXk100.Width = 90
        '
        'colCMEvaluated
        '
        Me.colCMEvaluated.HeaderText = ""
        Me.colCMEvaluated.Name = "colCMEvaluated"
        Me.colCMEvaluated.ReadOnly = True
        Me.colCMEvaluated.Width = 25
        '
        'griMeasures
        '
        Me.griMeasures.AllowUserToAddRows = False
        Me.griMeasures.AllowUserToDeleteRows = False
        Me.griMeasures.AllowUserToResizeColumns = False
        Me.griMeasures.AllowUserToResizeRows = False
        Me.griMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.griMeasures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griMeasures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMNumber, Me.colMExecution, Me.colMfrequency, Me.colMvoltage, Me.colMCurrent, Me.colMVoltageMeas, Me.colMFiVac, Me.colMCurrentMeas, Me.colMWattLoss, Me.colMZkMeas, Me.colMZkCalc, Me.colMXk, Me.colMRkMeas, Me.colMRkCalc, Me.colMLk, Me.colMEvaluated})
        Me.griMeasures.ContextMenuStrip = Me.ctxMeasures
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griMeasures.DefaultCellStyle = DataGridViewCellStyle11
        Me.griMeasures.Location = New System.Drawing.Point(3, 3)
        Me.griMeasures.Name = "griMeasures"
        Me.griMeasures.ReadOnly = True
        Me.griMeasures.RowHeadersVisible = False
        Me.griMeasures.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.griMeasures.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.griMeasures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griMeasures.Size = New System.Drawing.Size(830, 213)
        Me.griMeasures.TabIndex = 1
        '
        'colMNumber
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMNumber.DefaultCellStyle = DataGridViewCellStyle6
        Me.colMNumber.HeaderText = "#"
        Me.colMNumber.Name = "colMNumber"
        Me.colMNumber.ReadOnly = True
        Me.colMNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMNumber.Width = 25
        '
        'colMExecution
        '
        Me.colMExecution.HeaderText = ""
        Me.colMExecution.Name = "colMExecution"
        Me.colMExecution.ReadOnly = True
        Me.colMExecution.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMExecution.Width = 25
        '
        'colMfrequency
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMfrequency.DefaultCellStyle = DataGridViewCellStyle7
        Me.colMfrequency.HeaderText = "f [Hz]"
        Me.colMfrequency.Name = "colMfrequency"
        Me.colMfrequency.ReadOnly = True
        Me.colMfrequency.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMfrequency.Width = 70
        '
        'colMvoltage
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMvoltage.DefaultCellStyle = DataGridViewCellStyle8
        Me.colMvoltage.HeaderText = "V [V]"
        Me.colMvoltage.Name = "colMvoltage"
        Me.colMvoltage.ReadOnly = True
        Me.colMvoltage.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMvoltage.Width = 70
        '
        'colMCurrent
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMCurrent.DefaultCellStyle = DataGridViewCellStyle9
        Me.colMCurrent.HeaderText = "Imax [A]"
        Me.colMCurrent.Name = "colMCurrent"
        Me.colMCurrent.ReadOnly = True
        Me.colMCurrent.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMCurrent.Width = 70
        '
        'colMVoltageMeas
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMVoltageMeas.DefaultCellStyle = DataGridViewCellStyle10
        Me.colMVoltageMeas.HeaderText = "Vmeas [V]"
        Me.colMVoltageMeas.Name = "colMVoltageMeas"
        Me.colMVoltageMeas.ReadOnly = True
        Me.colMVoltageMeas.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMVoltageMeas.Width = 70
        '
        'colMFiVac
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMFiVac.DefaultCellStyle = DataGridViewCellStyle21
        Me.colMFiVac.HeaderText = "φV [°]"
        Me.colMFiVac.Name = "colMFiVac"
        Me.colMFiVac.ReadOnly = True
        Me.colMFiVac.Width = 70
        '
        'colMCurrentMeas
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMCurrentMeas.DefaultCellStyle = DataGridViewCellStyle23
        Me.colMCurrentMeas.HeaderText = "Imeas [A]"
        Me.colMCurrentMeas.Name = "colMCurrentMeas"
        Me.colMCurrentMeas.ReadOnly = True
        Me.colMCurrentMeas.Width = 70
        '
        'colMWattLoss
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMWattLoss.DefaultCellStyle = DataGridViewCellStyle24
        Me.colMWattLoss.HeaderText = "Loss [W]"
        Me.colMWattLoss.Name = "colMWattLoss"
        Me.colMWattLoss.ReadOnly = True
        Me.colMWattLoss.Width = 70
        '
        'colMZkMeas
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMZkMeas.DefaultCellStyle = DataGridViewCellStyle25
        Me.colMZkMeas.HeaderText = "Zk [Ω] meas"
        Me.colMZkMeas.Name = "colMZkMeas"
        Me.colMZkMeas.ReadOnly = True
        Me.colMZkMeas.Width = 70
        '
        'colMZkCalc
        '
        Me.colMZkCalc.HeaderText = "Zk [Ω] calc"
        Me.colMZkCalc.Name = "colMZkCalc"
        Me.colMZkCalc.ReadOnly = True
        Me.colMZkCalc.Visible = False
        Me.colMZkCalc.Width = 70
        '
        'colMXk
        '
        Me.colMXk.HeaderText = "Xk [Ω]"
        Me.colMXk.Name = "colMXk"
        Me.colMXk.ReadOnly = True
        Me.colMXk.Width = 70
        '
        'colMRkMeas
        '
        Me.colMRkMeas.HeaderText = "Rk [Ω] meas"
        Me.colMRkMeas.Name = "colMRkMeas"
        Me.colMRkMeas.ReadOnly = True
        Me.colMRkMeas.Width = 70
        '
        'colMRkCalc
        '
        Me.colMRkCalc.HeaderText = "Rk [Ω] calc"
        Me.colMRkCalc.Name = "colMRkCalc"
        Me.colMRkCalc.ReadOnly = True
        Me.colMRkCalc.Visible = False
        Me.colMRkCalc.Width = 70
        '
        'colMLk
        '
        Me.colMLk.HeaderText = "Lk [mH]"
        Me.colMLk.Name = "colMLk"
        Me.colMLk.ReadOnly = True
        Me.colMLk.Width = 70
        '
        'colMEvaluated
        '
        Me.colMEvaluated.HeaderText = ""
        Me.colMEvaluated.Name = "colMEvaluated"
        Me.colMEvaluated.ReadOnly = True
        Me.colMEvaluated.Width = 70
        '
        'ctxMeasures
        '
        Me.ctxMeasures.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxMeasuresAdd, Me.ctxMeasuresRemove, Me.ctxMeasuresEvaluate, Me.ctxMeasuresClear})
        Me.ctxMeasures.Name = "ctxMeasures"
        Me.ctxMeasures.Size = New System.Drawing.Size(119, 92)
        '
        'ctxMeasuresAdd
        '
        Me.ctxMeasuresAdd.Name = "ctxMeasuresAdd"
        Me.ctxMeasuresAdd.Size = New System.Drawing.Size(118, 22)
        Me.ctxMeasuresAdd.Text = "Add"
        '
        'ctxMeasuresRemove
        '
        Me.ctxMeasuresRemove.Name = "ctxMeasuresRemove"
        Me.ctxMeasuresRemove.Size = New System.Drawing.Size(118, 22)
        Me.ctxMeasuresRemove.Text = "Remove"
        '
        'ctxMeasuresEvaluate
        '
        Me.ctxMeasuresEvaluate.Name = "ctxMeasuresEvaluate"
        Me.ctxMeasuresEvaluate.Size = New System.Drawing.Size(118, 22)
        Me.ctxMeasuresEvaluate.Text = "Evaluate"
        '
        'ctxMeasuresClear
        '
        Me.ctxMeasuresClear.Name = "ctxMeasuresClear"
        Me.ctxMeasuresClear.Size = New System.Drawing.Size(118, 22)
        Me.ctxMeasuresClear.Text = "Clear"
        '
        'tbpgPerphaseB
        '
        Me.tbpgPerphaseB.Location = New System.Drawing.Point(4, 23)
        Me.tbpgPerphaseB.Name = "tbpgPerphaseB"
        Me.tbpgPerphaseB.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgPerphaseB.Size = New System.Drawing.Size(836, 279)
        Me.tbpgPerphaseB.TabIndex = 1
        Me.tbpgPerphaseB.Text = "Per-phase B"
        Me.tbpgPerphaseB.UseVisualStyleBackColor = True
        '
        'tbpgPerphaseC
        '
        Me.tbpgPerphaseC.Location = New System.Drawing.Point(4, 23)
        Me.tbpgPerphaseC.Name = "tbpgPerphaseC"
        Me.tbpgPerphaseC.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgPerphaseC.Size = New System.Drawing.Size(836, 279)
        Me.tbpgPerphaseC.TabIndex = 2
        Me.tbpgPerphaseC.Text = "Per-phase C"
        Me.tbpgPerphaseC.UseVisualStyleBackColor = True
        '
        'tbpgPerphaseAB
        '
        Me.tbpgPerphaseAB.Location = New System.Drawing.Point(4, 23)
        Me.tbpgPerphaseAB.Name = "tbpgPerphaseAB"
        Me.tbpgPerphaseAB.Size = New System.Drawing.Size(836, 279)
        Me.tbpgPerphaseAB.TabIndex = 3
        Me.tbpgPerphaseAB.Text = "3-phase equivalent A-B"
        Me.tbpgPerphaseAB.UseVisualStyleBackColor = True
        '
        'tbpgPerphaseBC
        '
        Me.tbpgPerphaseBC.Location = New System.Drawing.Point(4, 23)
        Me.tbpgPerphaseBC.Name = "tbpgPerphaseBC"
        Me.tbpgPerphaseBC.Size = New System.Drawing.Size(836, 279)
        Me.tbpgPerphaseBC.TabIndex = 4
        Me.tbpgPerphaseBC.Text = "3-phase equivalent B-C"
        Me.tbpgPerphaseBC.UseVisualStyleBackColor = True
        '
        'tbpgPerphaseCA
        '
        Me.tbpgPerphaseCA.Location = New System.Drawing.Point(4, 23)
        Me.tbpgPerphaseCA.Name = "tbpgPerphaseCA"
        Me.tbpgPerphaseCA.Size = New System.Drawing.Size(836, 279)
        Me.tbpgPerphaseCA.TabIndex = 5
        Me.tbpgPerphaseCA.Text = "3-phase equivalent C-A"
        Me.tbpgPerphaseCA.UseVisualStyleBackColor = True
        '
        'tbpgMeasures_1
        '
        Me.tbpgMeasures_1.Controls.Add(Me.chartShortZ)
        Me.tbpgMeasures_1.Controls.Add(Me.pnlGraphMeasures_0)
        Me.tbpgMeasures_1.Location = New System.Drawing.Point(4, 23)
        Me.tbpgMeasures_1.Name = "tbpgMeasures_1"
        Me.tbpgMeasures_1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgMeasures_1.Size = New System.Drawing.Size(839, 302)
        Me.tbpgMeasures_1.TabIndex = 1
        Me.tbpgMeasures_1.Text = "Graphical representation"
        Me.tbpgMeasures_1.UseVisualStyleBackColor = True
        '
        'chartShortZ
        '
        Me.chartShortZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartShortZ.LegendBackColor = System.Drawing.Color.White
        Me.chartShortZ.LegendSize = 60
        Me.chartShortZ.LegendVisible = False
        Me.chartShortZ.Location = New System.Drawing.Point(130, 3)
        Me.chartShortZ.Name = "chartShortZ"
        Me.chartShortZ.SelectionMode = False
        Me.chartShortZ.Size = New System.Drawing.Size(706, 296)
        Me.chartShortZ.TabIndex = 1
        '
        'pnlGraphMeasures_0
        '
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphCA)
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphBC)
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphAB)
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphC)
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphB)
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphA)
        Me.pnlGraphMeasures_0.Controls.Add(Me.cmbGraphYAxis)
        Me.pnlGraphMeasures_0.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlGraphMeasures_0.Location = New System.Drawing.Point(3, 3)
        Me.pnlGraphMeasures_0.Name = "pnlGraphMeasures_0"
        Me.pnlGraphMeasures_0.Size = New System.Drawing.Size(127, 296)
        Me.pnlGraphMeasures_0.TabIndex = 0
        '
        'chkGraphCA
        '
        Me.chkGraphCA.AutoSize = True
        Me.chkGraphCA.Location = New System.Drawing.Point(14, 178)
        Me.chkGraphCA.Name = "chkGraphCA"
        Me.chkGraphCA.Size = New System.Drawing.Size(41, 18)
        Me.chkGraphCA.TabIndex = 21
        Me.chkGraphCA.Text = "CA"
        Me.chkGraphCA.UseVisualStyleBackColor = True
        '
        'chkGraphBC
        '
        Me.chkGraphBC.AutoSize = True
        Me.chkGraphBC.Location = New System.Drawing.Point(14, 154)
        Me.chkGraphBC.Name = "chkGraphBC"
        Me.chkGraphBC.Size = New System.Drawing.Size(40, 18)
        Me.chkGraphBC.TabIndex = 20
        Me.chkGraphBC.Text = "BC"
        Me.chkGraphBC.UseVisualStyleBackColor = True
        '
        'chkGraphAB
        '
        Me.chkGraphAB.AutoSize = True
        Me.chkGraphAB.Location = New System.Drawing.Point(14, 130)
        Me.chkGraphAB.Name = "chkGraphAB"
        Me.chkGraphAB.Size = New System.Drawing.Size(41, 18)
        Me.chkGraphAB.TabIndex = 19
        Me.chkGraphAB.Text = "AB"
        Me.chkGraphAB.UseVisualStyleBackColor = True
        '
        'chkGraphC
        '
        Me.chkGraphC.AutoSize = True
        Me.chkGraphC.Location = New System.Drawing.Point(14, 106)
        Me.chkGraphC.Name = "chkGraphC"
        Me.chkGraphC.Size = New System.Drawing.Size(33, 18)
        Me.chkGraphC.TabIndex = 18
        Me.chkGraphC.Text = "C"
        Me.chkGraphC.UseVisualStyleBackColor = True
        '
        'chkGraphB
        '
        Me.chkGraphB.AutoSize = True
        Me.chkGraphB.Location = New System.Drawing.Point(14, 82)
        Me.chkGraphB.Name = "chkGraphB"
        Me.chkGraphB.Size = New System.Drawing.Size(33, 18)
        Me.chkGraphB.TabIndex = 17
        Me.chkGraphB.Text = "B"
        Me.chkGraphB.UseVisualStyleBackColor = True
        '
        'chkGraphA
        '
        Me.chkGraphA.AutoSize = True
        Me.chkGraphA.Location = New System.Drawing.Point(14, 58)
        Me.chkGraphA.Name = "chkGraphA"
        Me.chkGraphA.Size = New System.Drawing.Size(34, 18)
        Me.chkGraphA.TabIndex = 15
        Me.chkGraphA.Text = "A"
        Me.chkGraphA.UseVisualStyleBackColor = True
        '
        'cmbGraphYAxis
        '
        Me.cmbGraphYAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGraphYAxis.FormattingEnabled = True
        Me.cmbGraphYAxis.Location = New System.Drawing.Point(9, 16)
        Me.cmbGraphYAxis.Name = "cmbGraphYAxis"
        Me.cmbGraphYAxis.Size = New System.Drawing.Size(100, 22)
        Me.cmbGraphYAxis.TabIndex = 16
        '
        'lblRatioType
        '
        Me.lblRatioType.AutoSize = True
        Me.lblRatioType.Location = New System.Drawing.Point(-214, -78)
        Me.lblRatioType.Name = "lblRatioType"
        Me.lblRatioType.Size = New System.Drawing.Size(63, 14)
        Me.lblRatioType.TabIndex = 23
        Me.lblRatioType.Text = "Ratio type"
        '
        'imgExecuted
        '
        Me.imgExecuted.ImageStream = CType(resources.GetObject("imgExecuted.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExecuted.Images.SetKeyName(0, "CheckBoxOff.png")
        Me.imgExecuted.Images.SetKeyName(1, "CheckBoxDisabled.png")
        Me.imgExecuted.Images.SetKeyName(2, "CheckBoxOn.png")
        Me.imgExecuted.Images.SetKeyName(3, "CheckBoxUndetermined.png")
        '
        'imgEvaluated
        '
        Me.imgEvaluated.ImageStream = CType(resources.GetObject("imgEvaluated.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgEvaluated.TransparentColor = System.Drawing.Color.Transparent
        Me.imgEvaluated.Images.SetKeyName(0, "Thumb_GREY.bmp")
        Me.imgEvaluated.Images.SetKeyName(1, "Thumb_GREEN.bmp")
        Me.imgEvaluated.Images.SetKeyName(2, "Thumb_YELLOW.bmp")
        Me.imgEvaluated.Images.SetKeyName(3, "Thumb_RED.bmp")
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Green
        Me.lblHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(859, 24)
        Me.lblHeader.TabIndex = 57
        Me.lblHeader.Text = "PTs - Short Circuit Impedance"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(859, 75)
        Me.Panel2.TabIndex = 58
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(773, -4)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(86, 74)
        Me.UcFlash1.TabIndex = 46
        '
        'btnStop
        '
        Me.btnStop.Image = CType(resources.GetObject("btnStop.Image"), System.Drawing.Image)
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStop.Location = New System.Drawing.Point(258, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(80, 75)
        Me.btnStop.TabIndex = 4
        Me.btnStop.Text = "Stop"
        Me.btnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStart.Location = New System.Drawing.Point(172, 0)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(80, 75)
        Me.btnStart.TabIndex = 3
        Me.btnStart.Text = "Start"
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnRemoveTap
        '
        Me.btnRemoveTap.Image = CType(resources.GetObject("btnRemoveTap.Image"), System.Drawing.Image)
        Me.btnRemoveTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRemoveTap.Location = New System.Drawing.Point(86, 0)
        Me.btnRemoveTap.Name = "btnRemoveTap"
        Me.btnRemoveTap.Size = New System.Drawing.Size(80, 75)
        Me.btnRemoveTap.TabIndex = 2
        Me.btnRemoveTap.Text = "Remove tap from test plan"
        Me.btnRemoveTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemoveTap.UseVisualStyleBackColor = True
        '
        'btnAddTap
        '
        Me.btnAddTap.Image = CType(resources.GetObject("btnAddTap.Image"), System.Drawing.Image)
        Me.btnAddTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddTap.Location = New System.Drawing.Point(0, 0)
        Me.btnAddTap.Name = "btnAddTap"
        Me.btnAddTap.Size = New System.Drawing.Size(80, 75)
        Me.btnAddTap.TabIndex = 1
        Me.btnAddTap.Text = "Add tap to test plan"
        Me.btnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddTap.UseVisualStyleBackColor = True
        '
        'cmbRatioType
        '
        Me.cmbRatioType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRatioType.FormattingEnabled = True
        Me.cmbRatioType.Location = New System.Drawing.Point(86, 111)
        Me.cmbRatioType.Name = "cmbRatioType"
        Me.cmbRatioType.Size = New System.Drawing.Size(140, 22)
        Me.cmbRatioType.TabIndex = 59
        '
        'chkMeasureInput
        '
        Me.chkMeasureInput.AutoSize = True
        Me.chkMeasureInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMeasureInput.Location = New System.Drawing.Point(258, 113)
        Me.chkMeasureInput.Name = "chkMeasureInput"
        Me.chkMeasureInput.Size = New System.Drawing.Size(56, 18)
        Me.chkMeasureInput.TabIndex = 60
        Me.chkMeasureInput.Text = "3V In"
        Me.chkMeasureInput.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 105)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 61
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucPTShortZ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.chkMeasureInput)
        Me.Controls.Add(Me.cmbRatioType)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.pnlPTShortZ)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucPTShortZ"
        Me.Size = New System.Drawing.Size(859, 793)
        Me.pnlPTShortZ.ResumeLayout(False)
        Me.pnlPTShortZ.PerformLayout()
        Me.gboSTCS.ResumeLayout(False)
        Me.gboSTCS.PerformLayout()
        Me.PnlTapChanger.ResumeLayout(False)
        Me.PnlTapChanger.PerformLayout()
        Me.gboCompensation.ResumeLayout(False)
        Me.gboCompensation.PerformLayout()
        Me.gboNominals.ResumeLayout(False)
        Me.gboNominals.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        CType(Me.griTestFrequencies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxFrequency.ResumeLayout(False)
        Me.gboMeasures.ResumeLayout(False)
        Me.tbcMeasures.ResumeLayout(False)
        Me.tbpgMeasures_0.ResumeLayout(False)
        Me.tcMeasures.ResumeLayout(False)
        Me.tbpgPerphaseA.ResumeLayout(False)
        CType(Me.griCalcmeasures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMeasures.ResumeLayout(False)
        Me.tbpgMeasures_1.ResumeLayout(False)
        Me.pnlGraphMeasures_0.ResumeLayout(False)
        Me.pnlGraphMeasures_0.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
