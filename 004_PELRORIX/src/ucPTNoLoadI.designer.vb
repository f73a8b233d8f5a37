Partial Class ucPTNoLoadI
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim dgvCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim dgvCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        dgvCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPTNoLoadI))
        Me.gboCompensation = New System.Windows.Forms.GroupBox()
        Me.txtReferenceV = New Ext_Controls.Ext_Textbox()
        Me.chkSetReference = New System.Windows.Forms.CheckBox()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.cmbTDMode = New DPFormLibraryNS.FlatComboBox()
        Me.lblTDMode = New System.Windows.Forms.Label()
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestVoltage = New Ext_Controls.Ext_Textbox()
        Me.cmbOutputRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblOutputRange = New System.Windows.Forms.Label()
        Me.lblTestVoltage = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.cmbTaps = New DPFormLibraryNS.FlatComboBox()
        Me.lblTaps = New System.Windows.Forms.Label()
        Me.txtNominalV = New Ext_Controls.Ext_Textbox()
        Me.lblNominalV = New System.Windows.Forms.Label()
        Me.cmbPTPhases = New DPFormLibraryNS.FlatComboBox()
        Me.lblPhases = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.griMeasures = New System.Windows.Forms.DataGridView()
        Me.colExecuted = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colPhase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFrequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVoutMis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIoutMis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIoutAtVRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFiIout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIExct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIExctAtVRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWattLoss = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWattLossAtVRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReactance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.gboGraph = New System.Windows.Forms.GroupBox()
        Me.chartPTNoLoadI = New CustomChart.CustomChart()
        Me.ctxMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlPTNoLoadI = New System.Windows.Forms.Panel()
        Me.gboSTCS = New System.Windows.Forms.GroupBox()
        Me.chkSTCS = New System.Windows.Forms.CheckBox()
        Me.PnlTapChanger = New System.Windows.Forms.Panel()
        Me.lblLineSep1 = New System.Windows.Forms.Label()
        Me.lblSTCSActualTap = New System.Windows.Forms.Label()
        Me.cmbSTCSActualTap = New DPFormLibraryNS.FlatComboBox()
        Me.txtSTCSPulse = New Ext_Controls.Ext_Textbox()
        Me.lblSTCSPulse = New System.Windows.Forms.Label()
        Me.lblSTCSStopTap = New System.Windows.Forms.Label()
        Me.cmbSTCSPhase = New DPFormLibraryNS.FlatComboBox()
        Me.lblSTCSStartTap = New System.Windows.Forms.Label()
        Me.lblSTCSAutoPhase = New System.Windows.Forms.Label()
        Me.lblSTCSAutoTap = New System.Windows.Forms.Label()
        Me.cmbSTCSStartTap = New DPFormLibraryNS.FlatComboBox()
        Me.cmbSTCSAutoPhase = New DPFormLibraryNS.FlatComboBox()
        Me.cmbSTCSStopTap = New DPFormLibraryNS.FlatComboBox()
        Me.cmbSTCSAutoTap = New DPFormLibraryNS.FlatComboBox()
        Me.cmbGroup = New DPFormLibraryNS.FlatComboBox()
        Me.cmbWindingSide = New DPFormLibraryNS.FlatComboBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.BtnRemoveTap = New System.Windows.Forms.Button()
        Me.BtnStop = New System.Windows.Forms.Button()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.BtnAddTap = New System.Windows.Forms.Button()
        Me.gboCompensation.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.gboResults.SuspendLayout()
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboGraph.SuspendLayout()
        Me.ctxMenuStrip1.SuspendLayout()
        Me.PnlPTNoLoadI.SuspendLayout()
        Me.gboSTCS.SuspendLayout()
        Me.PnlTapChanger.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboCompensation
        '
        Me.gboCompensation.BackColor = System.Drawing.Color.LightSkyBlue
        Me.gboCompensation.Controls.Add(Me.txtReferenceV)
        Me.gboCompensation.Controls.Add(Me.chkSetReference)
        Me.gboCompensation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboCompensation.Location = New System.Drawing.Point(3, 156)
        Me.gboCompensation.Name = "gboCompensation"
        Me.gboCompensation.Size = New System.Drawing.Size(317, 72)
        Me.gboCompensation.TabIndex = 2
        Me.gboCompensation.TabStop = False
        Me.gboCompensation.Text = "Compensation"
        '
        'txtReferenceV
        '
        Me.txtReferenceV.BackColor = System.Drawing.SystemColors.Control
        Me.txtReferenceV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceV.Location = New System.Drawing.Point(167, 25)
        Me.txtReferenceV.Name = "txtReferenceV"
        Me.txtReferenceV.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtReferenceV.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtReferenceV.PT_CtrlBlinkTime = 300
        Me.txtReferenceV.PT_CtrlEnableBlink = False
        Me.txtReferenceV.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtReferenceV.PT_CtrlHasFocus = False
        Me.txtReferenceV.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtReferenceV.PT_Multiplier = 1.0R
        Me.txtReferenceV.PT_ShowBackground = True
        Me.txtReferenceV.PT_ShowBtnCopy = False
        Me.txtReferenceV.PT_SourceValue = 0.0R
        Me.txtReferenceV.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtReferenceV.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtReferenceV.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtReferenceV.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtReferenceV.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceV.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReferenceV.PT_TxtFormatPrecision = 1
        Me.txtReferenceV.PT_TxtIncStepsBig = 1.0R
        Me.txtReferenceV.PT_TxtIncStepsLittle = 0.1R
        Me.txtReferenceV.PT_TxtMaxValue = 999999.0R
        Me.txtReferenceV.PT_TxtMinValue = 0.0R
        Me.txtReferenceV.PT_TxtPrecision = 1
        Me.txtReferenceV.PT_TxtReadOnly = False
        Me.txtReferenceV.PT_TxtUnitsText = "V"
        Me.txtReferenceV.PT_TxtValue = 0.0R
        Me.txtReferenceV.Size = New System.Drawing.Size(140, 28)
        Me.txtReferenceV.TabIndex = 0
        '
        'chkSetReference
        '
        Me.chkSetReference.AutoSize = True
        Me.chkSetReference.BackColor = System.Drawing.Color.Transparent
        Me.chkSetReference.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSetReference.Location = New System.Drawing.Point(7, 33)
        Me.chkSetReference.Name = "chkSetReference"
        Me.chkSetReference.Size = New System.Drawing.Size(91, 18)
        Me.chkSetReference.TabIndex = 2
        Me.chkSetReference.Text = "V reference"
        Me.chkSetReference.UseVisualStyleBackColor = False
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.cmbTDMode)
        Me.gboTestValues.Controls.Add(Me.lblTDMode)
        Me.gboTestValues.Controls.Add(Me.txtTestFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestVoltage)
        Me.gboTestValues.Controls.Add(Me.cmbOutputRange)
        Me.gboTestValues.Controls.Add(Me.lblOutputRange)
        Me.gboTestValues.Controls.Add(Me.lblTestVoltage)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(319, 45)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(495, 183)
        Me.gboTestValues.TabIndex = 4
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values"
        '
        'cmbTDMode
        '
        Me.cmbTDMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTDMode.FormattingEnabled = True
        Me.cmbTDMode.Location = New System.Drawing.Point(168, 60)
        Me.cmbTDMode.Name = "cmbTDMode"
        Me.cmbTDMode.Size = New System.Drawing.Size(140, 22)
        Me.cmbTDMode.TabIndex = 7
        '
        'lblTDMode
        '
        Me.lblTDMode.AutoSize = True
        Me.lblTDMode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDMode.Location = New System.Drawing.Point(9, 64)
        Me.lblTDMode.Name = "lblTDMode"
        Me.lblTDMode.Size = New System.Drawing.Size(41, 14)
        Me.lblTDMode.TabIndex = 6
        Me.lblTDMode.Text = "Input:"
        '
        'txtTestFrequency
        '
        Me.txtTestFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestFrequency.Location = New System.Drawing.Point(168, 128)
        Me.txtTestFrequency.Name = "txtTestFrequency"
        Me.txtTestFrequency.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.PT_CtrlBlinkTime = 300
        Me.txtTestFrequency.PT_CtrlEnableBlink = False
        Me.txtTestFrequency.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestFrequency.PT_CtrlHasFocus = False
        Me.txtTestFrequency.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestFrequency.PT_Multiplier = 1.0R
        Me.txtTestFrequency.PT_ShowBackground = True
        Me.txtTestFrequency.PT_ShowBtnCopy = False
        Me.txtTestFrequency.PT_SourceValue = 15.0R
        Me.txtTestFrequency.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestFrequency.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestFrequency.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestFrequency.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestFrequency.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestFrequency.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestFrequency.PT_TxtFormatPrecision = 1
        Me.txtTestFrequency.PT_TxtIncStepsBig = 0.0R
        Me.txtTestFrequency.PT_TxtIncStepsLittle = 0.0R
        Me.txtTestFrequency.PT_TxtMaxValue = 500.0R
        Me.txtTestFrequency.PT_TxtMinValue = 15.0R
        Me.txtTestFrequency.PT_TxtPrecision = 1
        Me.txtTestFrequency.PT_TxtReadOnly = False
        Me.txtTestFrequency.PT_TxtUnitsText = "Hz"
        Me.txtTestFrequency.PT_TxtValue = 50.0R
        Me.txtTestFrequency.Size = New System.Drawing.Size(140, 28)
        Me.txtTestFrequency.TabIndex = 5
        '
        'txtTestVoltage
        '
        Me.txtTestVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVoltage.Location = New System.Drawing.Point(168, 94)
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
        Me.txtTestVoltage.PT_SourceValue = 0.0R
        Me.txtTestVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestVoltage.PT_TxtFormatPrecision = 1
        Me.txtTestVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtTestVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestVoltage.PT_TxtMaxValue = 999999.0R
        Me.txtTestVoltage.PT_TxtMinValue = 0.0R
        Me.txtTestVoltage.PT_TxtPrecision = 1
        Me.txtTestVoltage.PT_TxtReadOnly = False
        Me.txtTestVoltage.PT_TxtUnitsText = "V"
        Me.txtTestVoltage.PT_TxtValue = 0.0R
        Me.txtTestVoltage.Size = New System.Drawing.Size(140, 28)
        Me.txtTestVoltage.TabIndex = 3
        '
        'cmbOutputRange
        '
        Me.cmbOutputRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputRange.FormattingEnabled = True
        Me.cmbOutputRange.Location = New System.Drawing.Point(168, 26)
        Me.cmbOutputRange.Name = "cmbOutputRange"
        Me.cmbOutputRange.Size = New System.Drawing.Size(140, 22)
        Me.cmbOutputRange.TabIndex = 1
        '
        'lblOutputRange
        '
        Me.lblOutputRange.AutoSize = True
        Me.lblOutputRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputRange.Location = New System.Drawing.Point(9, 30)
        Me.lblOutputRange.Name = "lblOutputRange"
        Me.lblOutputRange.Size = New System.Drawing.Size(86, 14)
        Me.lblOutputRange.TabIndex = 0
        Me.lblOutputRange.Text = "Output range:"
        '
        'lblTestVoltage
        '
        Me.lblTestVoltage.AutoSize = True
        Me.lblTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestVoltage.Location = New System.Drawing.Point(9, 98)
        Me.lblTestVoltage.Name = "lblTestVoltage"
        Me.lblTestVoltage.Size = New System.Drawing.Size(80, 14)
        Me.lblTestVoltage.TabIndex = 2
        Me.lblTestVoltage.Text = "Test voltage:"
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(9, 133)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(95, 14)
        Me.lblTestFrequency.TabIndex = 4
        Me.lblTestFrequency.Text = "Test frequency:"
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.LightSkyBlue
        Me.gboNominal.Controls.Add(Me.cmbTaps)
        Me.gboNominal.Controls.Add(Me.lblTaps)
        Me.gboNominal.Controls.Add(Me.txtNominalV)
        Me.gboNominal.Controls.Add(Me.lblNominalV)
        Me.gboNominal.Controls.Add(Me.cmbPTPhases)
        Me.gboNominal.Controls.Add(Me.lblPhases)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(3, 45)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(317, 112)
        Me.gboNominal.TabIndex = 0
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'cmbTaps
        '
        Me.cmbTaps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaps.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTaps.FormattingEnabled = True
        Me.cmbTaps.Location = New System.Drawing.Point(168, 45)
        Me.cmbTaps.Name = "cmbTaps"
        Me.cmbTaps.Size = New System.Drawing.Size(139, 22)
        Me.cmbTaps.TabIndex = 19
        '
        'lblTaps
        '
        Me.lblTaps.AutoSize = True
        Me.lblTaps.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaps.Location = New System.Drawing.Point(9, 49)
        Me.lblTaps.Name = "lblTaps"
        Me.lblTaps.Size = New System.Drawing.Size(28, 14)
        Me.lblTaps.TabIndex = 18
        Me.lblTaps.Text = "Tap"
        '
        'txtNominalV
        '
        Me.txtNominalV.BackColor = System.Drawing.SystemColors.Control
        Me.txtNominalV.Enabled = False
        Me.txtNominalV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNominalV.Location = New System.Drawing.Point(168, 74)
        Me.txtNominalV.Name = "txtNominalV"
        Me.txtNominalV.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNominalV.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNominalV.PT_CtrlBlinkTime = 300
        Me.txtNominalV.PT_CtrlEnableBlink = False
        Me.txtNominalV.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNominalV.PT_CtrlHasFocus = False
        Me.txtNominalV.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNominalV.PT_Multiplier = 1.0R
        Me.txtNominalV.PT_ShowBackground = True
        Me.txtNominalV.PT_ShowBtnCopy = False
        Me.txtNominalV.PT_SourceValue = 0.0R
        Me.txtNominalV.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNominalV.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNominalV.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNominalV.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNominalV.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNominalV.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNominalV.PT_TxtFormatPrecision = 1
        Me.txtNominalV.PT_TxtIncStepsBig = 1.0R
        Me.txtNominalV.PT_TxtIncStepsLittle = 0.1R
        Me.txtNominalV.PT_TxtMaxValue = 999999.0R
        Me.txtNominalV.PT_TxtMinValue = 0.0R
        Me.txtNominalV.PT_TxtPrecision = 1
        Me.txtNominalV.PT_TxtReadOnly = False
        Me.txtNominalV.PT_TxtUnitsText = "V"
        Me.txtNominalV.PT_TxtValue = 0.0R
        Me.txtNominalV.Size = New System.Drawing.Size(140, 28)
        Me.txtNominalV.TabIndex = 2
        '
        'lblNominalV
        '
        Me.lblNominalV.AutoSize = True
        Me.lblNominalV.Enabled = False
        Me.lblNominalV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNominalV.Location = New System.Drawing.Point(9, 80)
        Me.lblNominalV.Name = "lblNominalV"
        Me.lblNominalV.Size = New System.Drawing.Size(97, 14)
        Me.lblNominalV.TabIndex = 15
        Me.lblNominalV.Text = "Nominal voltage:"
        '
        'cmbPTPhases
        '
        Me.cmbPTPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPTPhases.Enabled = False
        Me.cmbPTPhases.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPTPhases.FormattingEnabled = True
        Me.cmbPTPhases.Location = New System.Drawing.Point(168, 17)
        Me.cmbPTPhases.Name = "cmbPTPhases"
        Me.cmbPTPhases.Size = New System.Drawing.Size(140, 22)
        Me.cmbPTPhases.TabIndex = 0
        '
        'lblPhases
        '
        Me.lblPhases.AutoSize = True
        Me.lblPhases.Enabled = False
        Me.lblPhases.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhases.Location = New System.Drawing.Point(9, 22)
        Me.lblPhases.Name = "lblPhases"
        Me.lblPhases.Size = New System.Drawing.Size(48, 14)
        Me.lblPhases.TabIndex = 6
        Me.lblPhases.Text = "Phases:"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.PaleGreen
        Me.gboResults.Controls.Add(Me.griMeasures)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(3, 382)
        Me.gboResults.MinimumSize = New System.Drawing.Size(0, 150)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(814, 150)
        Me.gboResults.TabIndex = 5
        Me.gboResults.TabStop = False
        Me.gboResults.Text = "Results"
        '
        'griMeasures
        '
        Me.griMeasures.AllowUserToAddRows = False
        Me.griMeasures.AllowUserToDeleteRows = False
        Me.griMeasures.AllowUserToResizeColumns = False
        Me.griMeasures.AllowUserToResizeRows = False
        dgvCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dgvCellStyle1.BackColor = System.Drawing.SystemColors.Control
        dgvCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgvCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        dgvCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dgvCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dgvCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.ColumnHeadersDefaultCellStyle = dgvCellStyle1
        Me.griMeasures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griMeasures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colExecuted, Me.colPhase, Me.colVout, Me.colFrequency, Me.colVoutMis, Me.colIoutMis, Me.colIoutAtVRef, Me.colFiIout, Me.colIExct, Me.colIExctAtVRef, Me.colWattLoss, Me.colWattLossAtVRef, Me.colReactance, Me.colEvaluated})
        dgvCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dgvCellStyle3.BackColor = System.Drawing.SystemColors.Window
        dgvCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgvCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        dgvCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dgvCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dgvCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griMeasures.DefaultCellStyle = dgvCellStyle3
        Me.griMeasures.Dock = System.Windows.Forms.DockStyle.Top
        Me.griMeasures.Location = New System.Drawing.Point(3, 18)
        Me.griMeasures.MinimumSize = New System.Drawing.Size(0, 120)
        Me.griMeasures.Name = "griMeasures"
        Me.griMeasures.ReadOnly = True
        dgvCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dgvCellStyle4.BackColor = System.Drawing.SystemColors.Control
        dgvCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgvCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        dgvCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dgvCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dgvCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.RowHeadersDefaultCellStyle = dgvCellStyle4
        Me.griMeasures.RowHeadersVisible = False
        Me.griMeasures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griMeasures.Size = New System.Drawing.Size(808, 120)
        Me.griMeasures.TabIndex = 0
        '
        'colExecuted
        '
        Me.colExecuted.DataPropertyName = "colExecuted"
        Me.colExecuted.HeaderText = ""
        Me.colExecuted.Name = "colExecuted"
        Me.colExecuted.ReadOnly = True
        Me.colExecuted.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colExecuted.Width = 25
        '
        'colPhase
        '
        Me.colPhase.DataPropertyName = "colPhase"
        dgvCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colPhase.DefaultCellStyle = dgvCellStyle2
        Me.colPhase.HeaderText = ""
        Me.colPhase.Name = "colPhase"
        Me.colPhase.ReadOnly = True
        Me.colPhase.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colPhase.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPhase.Width = 25
        '
        'colVout
        '
        Me.colVout.DataPropertyName = "colVout"
        Me.colVout.HeaderText = "V Out (V)"
        Me.colVout.Name = "colVout"
        Me.colVout.ReadOnly = True
        Me.colVout.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colVout.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colVout.Width = 90
        '
        'colFrequency
        '
        Me.colFrequency.DataPropertyName = "colFrequency"
        Me.colFrequency.HeaderText = "Freq. (Hz)"
        Me.colFrequency.Name = "colFrequency"
        Me.colFrequency.ReadOnly = True
        Me.colFrequency.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colFrequency.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFrequency.Visible = False
        Me.colFrequency.Width = 90
        '
        'colVoutMis
        '
        Me.colVoutMis.DataPropertyName = "colVoutMis"
        Me.colVoutMis.HeaderText = "V Meas (V)"
        Me.colVoutMis.Name = "colVoutMis"
        Me.colVoutMis.ReadOnly = True
        Me.colVoutMis.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colVoutMis.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colVoutMis.Width = 90
        '
        'colIoutMis
        '
        Me.colIoutMis.DataPropertyName = "colIoutMis"
        Me.colIoutMis.HeaderText = "I Out (A)"
        Me.colIoutMis.Name = "colIoutMis"
        Me.colIoutMis.ReadOnly = True
        Me.colIoutMis.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colIoutMis.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colIoutMis.Width = 90
        '
        'colIoutAtVRef
        '
        Me.colIoutAtVRef.DataPropertyName = "colIoutAtVRef"
        Me.colIoutAtVRef.HeaderText = "I (A) @Vr"
        Me.colIoutAtVRef.Name = "colIoutAtVRef"
        Me.colIoutAtVRef.ReadOnly = True
        Me.colIoutAtVRef.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colIoutAtVRef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colIoutAtVRef.Visible = False
        Me.colIoutAtVRef.Width = 90
        '
        'colFiIout
        '
        Me.colFiIout.DataPropertyName = "colFiIout"
        Me.colFiIout.HeaderText = "φ I Out (°)"
        Me.colFiIout.Name = "colFiIout"
        Me.colFiIout.ReadOnly = True
        Me.colFiIout.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colFiIout.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFiIout.Width = 90
        '
        'colIExct
        '
        Me.colIExct.DataPropertyName = "colIExct"
        Me.colIExct.HeaderText = "I exct (A)"
        Me.colIExct.Name = "colIExct"
        Me.colIExct.ReadOnly = True
        Me.colIExct.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colIExct.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colIExct.Width = 90
        '
        'colIExctAtVRef
        '
        Me.colIExctAtVRef.DataPropertyName = "colIExctAtVRef"
        Me.colIExctAtVRef.HeaderText = "I exct @Vref (A)"
        Me.colIExctAtVRef.Name = "colIExctAtVRef"
        Me.colIExctAtVRef.ReadOnly = True
        Me.colIExctAtVRef.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colIExctAtVRef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colIExctAtVRef.Width = 90
        '
        'colWattLoss
        '
        Me.colWattLoss.DataPropertyName = "colWattLoss"
        Me.colWattLoss.HeaderText = "Loss (W)"
        Me.colWattLoss.Name = "colWattLoss"
        Me.colWattLoss.ReadOnly = True
        Me.colWattLoss.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colWattLoss.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colWattLoss.Width = 90
        '
        'colWattLossAtVRef
        '
        Me.colWattLossAtVRef.DataPropertyName = "colWattLossAtVRef"
        Me.colWattLossAtVRef.HeaderText = "(W) @Vref"
        Me.colWattLossAtVRef.Name = "colWattLossAtVRef"
        Me.colWattLossAtVRef.ReadOnly = True
        Me.colWattLossAtVRef.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colWattLossAtVRef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colWattLossAtVRef.Visible = False
        Me.colWattLossAtVRef.Width = 90
        '
        'colReactance
        '
        Me.colReactance.DataPropertyName = "colReactance"
        Me.colReactance.HeaderText = "X (Ω)"
        Me.colReactance.Name = "colReactance"
        Me.colReactance.ReadOnly = True
        Me.colReactance.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colReactance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colReactance.Width = 90
        '
        'colEvaluated
        '
        Me.colEvaluated.DataPropertyName = "colEvaluated"
        Me.colEvaluated.HeaderText = ""
        Me.colEvaluated.Name = "colEvaluated"
        Me.colEvaluated.ReadOnly = True
        Me.colEvaluated.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colEvaluated.Width = 25
        '
        'gboGraph
        '
        Me.gboGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboGraph.Controls.Add(Me.chartPTNoLoadI)
        Me.gboGraph.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboGraph.Location = New System.Drawing.Point(0, 525)
        Me.gboGraph.MinimumSize = New System.Drawing.Size(0, 310)
        Me.gboGraph.Name = "gboGraph"
        Me.gboGraph.Size = New System.Drawing.Size(817, 310)
        Me.gboGraph.TabIndex = 1
        Me.gboGraph.TabStop = False
        Me.gboGraph.Text = " Graph No-Load"
        '
        'chartPTNoLoadI
        '
        Me.chartPTNoLoadI.ContextMenuStrip = Me.ctxMenuStrip1
        Me.chartPTNoLoadI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartPTNoLoadI.LegendBackColor = System.Drawing.Color.White
        Me.chartPTNoLoadI.LegendSize = 60
        Me.chartPTNoLoadI.LegendVisible = False
        Me.chartPTNoLoadI.Location = New System.Drawing.Point(3, 18)
        Me.chartPTNoLoadI.Margin = New System.Windows.Forms.Padding(6)
        Me.chartPTNoLoadI.Name = "chartPTNoLoadI"
        Me.chartPTNoLoadI.SelectionMode = False
        Me.chartPTNoLoadI.Size = New System.Drawing.Size(811, 289)
        Me.chartPTNoLoadI.TabIndex = 2
        '
        'ctxMenuStrip1
        '
        Me.ctxMenuStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ctxMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportGraphToolStripMenuItem})
        Me.ctxMenuStrip1.Name = "ctxMenuStrip1"
        Me.ctxMenuStrip1.Size = New System.Drawing.Size(142, 26)
        '
        'ExportGraphToolStripMenuItem
        '
        Me.ExportGraphToolStripMenuItem.Name = "ExportGraphToolStripMenuItem"
        Me.ExportGraphToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ExportGraphToolStripMenuItem.Text = "Export graph"
        '
        'PnlPTNoLoadI
        '
        Me.PnlPTNoLoadI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlPTNoLoadI.AutoScroll = True
        Me.PnlPTNoLoadI.Controls.Add(Me.gboSTCS)
        Me.PnlPTNoLoadI.Controls.Add(Me.cmbGroup)
        Me.PnlPTNoLoadI.Controls.Add(Me.cmbWindingSide)
        Me.PnlPTNoLoadI.Controls.Add(Me.btnHelp)
        Me.PnlPTNoLoadI.Controls.Add(Me.gboNominal)
        Me.PnlPTNoLoadI.Controls.Add(Me.gboGraph)
        Me.PnlPTNoLoadI.Controls.Add(Me.gboCompensation)
        Me.PnlPTNoLoadI.Controls.Add(Me.gboTestValues)
        Me.PnlPTNoLoadI.Controls.Add(Me.gboResults)
        Me.PnlPTNoLoadI.Location = New System.Drawing.Point(0, 100)
        Me.PnlPTNoLoadI.Name = "PnlPTNoLoadI"
        Me.PnlPTNoLoadI.Size = New System.Drawing.Size(820, 850)
        Me.PnlPTNoLoadI.TabIndex = 18
        '
        'gboSTCS
        '
        Me.gboSTCS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboSTCS.Controls.Add(Me.chkSTCS)
        Me.gboSTCS.Controls.Add(Me.PnlTapChanger)
        Me.gboSTCS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboSTCS.Location = New System.Drawing.Point(3, 231)
        Me.gboSTCS.Name = "gboSTCS"
        Me.gboSTCS.Size = New System.Drawing.Size(814, 149)
        Me.gboSTCS.TabIndex = 48
        Me.gboSTCS.TabStop = False
        '
        'chkSTCS
        '
        Me.chkSTCS.AutoSize = True
        Me.chkSTCS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSTCS.Location = New System.Drawing.Point(9, -1)
        Me.chkSTCS.Name = "chkSTCS"
        Me.chkSTCS.Size = New System.Drawing.Size(108, 18)
        Me.chkSTCS.TabIndex = 0
        Me.chkSTCS.Text = "STCS present"
        Me.chkSTCS.UseVisualStyleBackColor = True
        '
        'PnlTapChanger
        '
        Me.PnlTapChanger.Controls.Add(Me.lblLineSep1)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSActualTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSActualTap)
        Me.PnlTapChanger.Controls.Add(Me.txtSTCSPulse)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSPulse)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSStopTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSPhase)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSStartTap)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSAutoPhase)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSAutoTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSStartTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSAutoPhase)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSStopTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSAutoTap)
        Me.PnlTapChanger.Location = New System.Drawing.Point(5, 12)
        Me.PnlTapChanger.Name = "PnlTapChanger"
        Me.PnlTapChanger.Size = New System.Drawing.Size(787, 136)
        Me.PnlTapChanger.TabIndex = 23
        '
        'lblLineSep1
        '
        Me.lblLineSep1.BackColor = System.Drawing.Color.Gray
        Me.lblLineSep1.ForeColor = System.Drawing.Color.White
        Me.lblLineSep1.Location = New System.Drawing.Point(24, 100)
        Me.lblLineSep1.Name = "lblLineSep1"
        Me.lblLineSep1.Size = New System.Drawing.Size(388, 1)
        Me.lblLineSep1.TabIndex = 29
        Me.lblLineSep1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSTCSActualTap
        '
        Me.lblSTCSActualTap.AutoSize = True
        Me.lblSTCSActualTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSActualTap.Location = New System.Drawing.Point(239, 13)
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
        Me.cmbSTCSActualTap.Location = New System.Drawing.Point(322, 9)
        Me.cmbSTCSActualTap.Name = "cmbSTCSActualTap"
        Me.cmbSTCSActualTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSActualTap.TabIndex = 2
        '
        'txtSTCSPulse
        '
        Me.txtSTCSPulse.BackColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTCSPulse.Location = New System.Drawing.Point(97, 38)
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
        Me.txtSTCSPulse.PT_TxtFormatPrecision = 1
        Me.txtSTCSPulse.PT_TxtIncStepsBig = 1.0R
        Me.txtSTCSPulse.PT_TxtIncStepsLittle = 0.1R
        Me.txtSTCSPulse.PT_TxtMaxValue = 999999.0R
        Me.txtSTCSPulse.PT_TxtMinValue = 0.0R
        Me.txtSTCSPulse.PT_TxtPrecision = 1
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
        Me.lblSTCSPulse.Location = New System.Drawing.Point(4, 42)
        Me.lblSTCSPulse.Name = "lblSTCSPulse"
        Me.lblSTCSPulse.Size = New System.Drawing.Size(63, 14)
        Me.lblSTCSPulse.TabIndex = 23
        Me.lblSTCSPulse.Text = "Pulse time"
        '
        'lblSTCSStopTap
        '
        Me.lblSTCSStopTap.AutoSize = True
        Me.lblSTCSStopTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSStopTap.Location = New System.Drawing.Point(239, 71)
        Me.lblSTCSStopTap.Name = "lblSTCSStopTap"
        Me.lblSTCSStopTap.Size = New System.Drawing.Size(19, 14)
        Me.lblSTCSStopTap.TabIndex = 22
        Me.lblSTCSStopTap.Text = "to"
        Me.lblSTCSStopTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSTCSPhase
        '
        Me.cmbSTCSPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSPhase.FormattingEnabled = True
        Me.cmbSTCSPhase.Location = New System.Drawing.Point(322, 105)
        Me.cmbSTCSPhase.Name = "cmbSTCSPhase"
        Me.cmbSTCSPhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSPhase.TabIndex = 6
        '
        'lblSTCSStartTap
        '
        Me.lblSTCSStartTap.AutoSize = True
        Me.lblSTCSStartTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSStartTap.Location = New System.Drawing.Point(239, 41)
        Me.lblSTCSStartTap.Name = "lblSTCSStartTap"
        Me.lblSTCSStartTap.Size = New System.Drawing.Size(32, 14)
        Me.lblSTCSStartTap.TabIndex = 21
        Me.lblSTCSStartTap.Text = "from"
        Me.lblSTCSStartTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSTCSAutoPhase
        '
        Me.lblSTCSAutoPhase.AutoSize = True
        Me.lblSTCSAutoPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSAutoPhase.Location = New System.Drawing.Point(4, 111)
        Me.lblSTCSAutoPhase.Name = "lblSTCSAutoPhase"
        Me.lblSTCSAutoPhase.Size = New System.Drawing.Size(70, 14)
        Me.lblSTCSAutoPhase.TabIndex = 14
        Me.lblSTCSAutoPhase.Text = "Auto-phase"
        '
        'lblSTCSAutoTap
        '
        Me.lblSTCSAutoTap.AutoSize = True
        Me.lblSTCSAutoTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSAutoTap.Location = New System.Drawing.Point(4, 14)
        Me.lblSTCSAutoTap.Name = "lblSTCSAutoTap"
        Me.lblSTCSAutoTap.Size = New System.Drawing.Size(56, 14)
        Me.lblSTCSAutoTap.TabIndex = 16
        Me.lblSTCSAutoTap.Text = "Auto-tap"
        '
        'cmbSTCSStartTap
        '
        Me.cmbSTCSStartTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSStartTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSStartTap.FormattingEnabled = True
        Me.cmbSTCSStartTap.Location = New System.Drawing.Point(322, 37)
        Me.cmbSTCSStartTap.Name = "cmbSTCSStartTap"
        Me.cmbSTCSStartTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSStartTap.TabIndex = 3
        '
        'cmbSTCSAutoPhase
        '
        Me.cmbSTCSAutoPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSAutoPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSAutoPhase.FormattingEnabled = True
        Me.cmbSTCSAutoPhase.Location = New System.Drawing.Point(97, 105)
        Me.cmbSTCSAutoPhase.Name = "cmbSTCSAutoPhase"
        Me.cmbSTCSAutoPhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSAutoPhase.TabIndex = 5
        '
        'cmbSTCSStopTap
        '
        Me.cmbSTCSStopTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSStopTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSStopTap.FormattingEnabled = True
        Me.cmbSTCSStopTap.Location = New System.Drawing.Point(322, 67)
        Me.cmbSTCSStopTap.Name = "cmbSTCSStopTap"
        Me.cmbSTCSStopTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSStopTap.TabIndex = 4
        '
        'cmbSTCSAutoTap
        '
        Me.cmbSTCSAutoTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSAutoTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSAutoTap.FormattingEnabled = True
        Me.cmbSTCSAutoTap.Location = New System.Drawing.Point(97, 10)
        Me.cmbSTCSAutoTap.Name = "cmbSTCSAutoTap"
        Me.cmbSTCSAutoTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSAutoTap.TabIndex = 0
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.Enabled = False
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(249, 14)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(72, 22)
        Me.cmbGroup.TabIndex = 47
        '
        'cmbWindingSide
        '
        Me.cmbWindingSide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWindingSide.FormattingEnabled = True
        Me.cmbWindingSide.Location = New System.Drawing.Point(83, 14)
        Me.cmbWindingSide.Name = "cmbWindingSide"
        Me.cmbWindingSide.Size = New System.Drawing.Size(140, 22)
        Me.cmbWindingSide.TabIndex = 46
        '
        'btnHelp
        '
        Me.btnHelp.Image = Global.PELRORIX.My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 8)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 45
        Me.btnHelp.UseVisualStyleBackColor = True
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
        Me.lblHeader.Size = New System.Drawing.Size(820, 24)
        Me.lblHeader.TabIndex = 38
        Me.lblHeader.Text = "PTs - No-Load Current"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.BtnRemoveTap)
        Me.Panel2.Controls.Add(Me.BtnStop)
        Me.Panel2.Controls.Add(Me.BtnStart)
        Me.Panel2.Controls.Add(Me.BtnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(820, 78)
        Me.Panel2.TabIndex = 39
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(420, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 45
        Me.btnClear.Text = "Clear result"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        Me.btnClear.Visible = False
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"), System.Drawing.Image)
        Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEvaluate.Location = New System.Drawing.Point(333, 0)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
        Me.btnEvaluate.TabIndex = 44
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        Me.btnEvaluate.Visible = False
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(735, 0)
        Me.UcFlash1.Margin = New System.Windows.Forms.Padding(6)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(85, 78)
        Me.UcFlash1.TabIndex = 38
        '
        'BtnRemoveTap
        '
        Me.BtnRemoveTap.Image = CType(resources.GetObject("BtnRemoveTap.Image"), System.Drawing.Image)
        Me.BtnRemoveTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRemoveTap.Location = New System.Drawing.Point(83, 0)
        Me.BtnRemoveTap.Name = "BtnRemoveTap"
        Me.BtnRemoveTap.Size = New System.Drawing.Size(77, 75)
        Me.BtnRemoveTap.TabIndex = 4
        Me.BtnRemoveTap.Text = "Remove tap from test plan"
        Me.BtnRemoveTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRemoveTap.UseVisualStyleBackColor = True
        '
        'BtnStop
        '
        Me.BtnStop.Image = CType(resources.GetObject("BtnStop.Image"), System.Drawing.Image)
        Me.BtnStop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnStop.Location = New System.Drawing.Point(249, 0)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(77, 75)
        Me.BtnStop.TabIndex = 3
        Me.BtnStop.Text = "Stop"
        Me.BtnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnStop.UseVisualStyleBackColor = True
        '
        'BtnStart
        '
        Me.BtnStart.Image = CType(resources.GetObject("BtnStart.Image"), System.Drawing.Image)
        Me.BtnStart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnStart.Location = New System.Drawing.Point(166, 0)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(77, 75)
        Me.BtnStart.TabIndex = 2
        Me.BtnStart.Text = "Start"
        Me.BtnStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnStart.UseVisualStyleBackColor = True
        '
        'BtnAddTap
        '
        Me.BtnAddTap.Image = CType(resources.GetObject("BtnAddTap.Image"), System.Drawing.Image)
        Me.BtnAddTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAddTap.Location = New System.Drawing.Point(0, 0)
        Me.BtnAddTap.Name = "BtnAddTap"
        Me.BtnAddTap.Size = New System.Drawing.Size(77, 75)
        Me.BtnAddTap.TabIndex = 1
        Me.BtnAddTap.Text = "Add tap to test plan"
        Me.BtnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAddTap.UseVisualStyleBackColor = True
        '
        'ucPTNoLoadI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.PnlPTNoLoadI)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucPTNoLoadI"
        Me.Size = New System.Drawing.Size(820, 950)
        Me.gboCompensation.ResumeLayout(False)
        Me.gboCompensation.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboGraph.ResumeLayout(False)
        Me.ctxMenuStrip1.ResumeLayout(False)
        Me.PnlPTNoLoadI.ResumeLayout(False)
        Me.gboSTCS.ResumeLayout(False)
        Me.gboSTCS.PerformLayout()
        Me.PnlTapChanger.ResumeLayout(False)
        Me.PnlTapChanger.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
