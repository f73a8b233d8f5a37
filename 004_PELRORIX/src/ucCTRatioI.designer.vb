Partial Class ucCTRatioI
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTRatioI))
        Me.cmbTaps = New DPFormLibraryNS.FlatComboBox()
        Me.lblTaps = New System.Windows.Forms.Label()
        Me.PnlCTRatioI = New System.Windows.Forms.Panel()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomIRatio = New Ext_Controls.Ext_Textbox()
        Me.txtNomISecondary = New Ext_Controls.Ext_Textbox()
        Me.txtNomIPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblNomIPrimary = New System.Windows.Forms.Label()
        Me.lblNomISecondary = New System.Windows.Forms.Label()
        Me.lblNomIRatio = New System.Windows.Forms.Label()
        Me.gboBurden = New System.Windows.Forms.GroupBox()
        Me.chkResMeasVManualInput = New System.Windows.Forms.CheckBox()
        Me.txtResPowerFactor = New Ext_Controls.Ext_Textbox()
        Me.txtResBurden = New Ext_Controls.Ext_Textbox()
        Me.txtResMeasVSecondaryAngle = New Ext_Controls.Ext_Textbox()
        Me.txtResMeasVSecondary = New Ext_Controls.Ext_Textbox()
        Me.lblResPowerFactor = New System.Windows.Forms.Label()
        Me.lblResBurden = New System.Windows.Forms.Label()
        Me.chkResMeasureBurden = New System.Windows.Forms.CheckBox()
        Me.lblResMeasVSecondary = New System.Windows.Forms.Label()
        Me.lblResMeasVSecondaryAngle = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResCurrentErrorPer100 = New Ext_Controls.Ext_Textbox()
        Me.lblResCurrentErrorPer100 = New System.Windows.Forms.Label()
        Me.txtResPolarity = New System.Windows.Forms.TextBox()
        Me.txtResErrorPer100 = New Ext_Controls.Ext_Textbox()
        Me.txtResRatio = New Ext_Controls.Ext_Textbox()
        Me.txtResCorrectedISec = New Ext_Controls.Ext_Textbox()
        Me.lblResRatio = New System.Windows.Forms.Label()
        Me.lblResErrorPer100 = New System.Windows.Forms.Label()
        Me.lblResCorrectedISec = New System.Windows.Forms.Label()
        Me.lblResPolarity = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.lblMeasVPrimaryAngle = New System.Windows.Forms.Label()
        Me.txtMeasCurrentClampSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasCurrentClampPrimary = New Ext_Controls.Ext_Textbox()
        Me.chkMeasIManualInput = New System.Windows.Forms.CheckBox()
        Me.txtMeasISecondaryAngle = New Ext_Controls.Ext_Textbox()
        Me.txtMeasISecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasIPrimary = New Ext_Controls.Ext_Textbox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkMeasCurrentClampEnabled = New System.Windows.Forms.CheckBox()
        Me.cmbMeasCurrentClampInput = New DPFormLibraryNS.FlatComboBox()
        Me.lblMeasCurrentClampInput = New System.Windows.Forms.Label()
        Me.lblMeasIPrimary = New System.Windows.Forms.Label()
        Me.lblMeasISecondary = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.lblBUXVoltageSelector = New System.Windows.Forms.Label()
        Me.imgBothDirections = New System.Windows.Forms.ImageList(Me.components)
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestI = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestI = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.PnlCTRatioI.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.gboBurden.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTaps
        '
        Me.cmbTaps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaps.FormattingEnabled = True
        Me.cmbTaps.Location = New System.Drawing.Point(120, 109)
        Me.cmbTaps.Name = "cmbTaps"
        Me.cmbTaps.Size = New System.Drawing.Size(120, 22)
        Me.cmbTaps.TabIndex = 1
        '
        'lblTaps
        '
        Me.lblTaps.AutoSize = True
        Me.lblTaps.Location = New System.Drawing.Point(86, 114)
        Me.lblTaps.Name = "lblTaps"
        Me.lblTaps.Size = New System.Drawing.Size(28, 14)
        Me.lblTaps.TabIndex = 0
        Me.lblTaps.Text = "Tap"
        '
        'PnlCTRatioI
        '
        Me.PnlCTRatioI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCTRatioI.Controls.Add(Me.gboNominal)
        Me.PnlCTRatioI.Controls.Add(Me.gboBurden)
        Me.PnlCTRatioI.Controls.Add(Me.gboResults)
        Me.PnlCTRatioI.Controls.Add(Me.gboMeasures)
        Me.PnlCTRatioI.Controls.Add(Me.gboTestValues)
        Me.PnlCTRatioI.Location = New System.Drawing.Point(0, 144)
        Me.PnlCTRatioI.Name = "PnlCTRatioI"
        Me.PnlCTRatioI.Size = New System.Drawing.Size(687, 455)
        Me.PnlCTRatioI.TabIndex = 2
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtNomIRatio)
        Me.gboNominal.Controls.Add(Me.txtNomISecondary)
        Me.gboNominal.Controls.Add(Me.txtNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblNomISecondary)
        Me.gboNominal.Controls.Add(Me.lblNomIRatio)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(317, 121)
        Me.gboNominal.TabIndex = 5
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomIRatio
        '
        Me.txtNomIRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomIRatio.Enabled = False
        Me.txtNomIRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIRatio.Location = New System.Drawing.Point(168, 89)
        Me.txtNomIRatio.Name = "txtNomIRatio"
        Me.txtNomIRatio.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomIRatio.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomIRatio.PT_CtrlBlinkTime = 300
        Me.txtNomIRatio.PT_CtrlEnableBlink = False
        Me.txtNomIRatio.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomIRatio.PT_CtrlHasFocus = False
        Me.txtNomIRatio.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomIRatio.PT_Multiplier = 1.0R
        Me.txtNomIRatio.PT_ShowBackground = True
        Me.txtNomIRatio.PT_ShowBtnCopy = False
        Me.txtNomIRatio.PT_SourceValue = 0.0R
        Me.txtNomIRatio.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomIRatio.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomIRatio.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomIRatio.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomIRatio.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIRatio.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomIRatio.PT_TxtFormatPrecision = 4
        Me.txtNomIRatio.PT_TxtIncStepsBig = 1.0R
        Me.txtNomIRatio.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomIRatio.PT_TxtMaxValue = 999999.0R
        Me.txtNomIRatio.PT_TxtMinValue = 0.0R
        Me.txtNomIRatio.PT_TxtPrecision = 4
        Me.txtNomIRatio.PT_TxtReadOnly = False
        Me.txtNomIRatio.PT_TxtUnitsText = ""
        Me.txtNomIRatio.PT_TxtValue = 5.0R
        Me.txtNomIRatio.Size = New System.Drawing.Size(139, 28)
        Me.txtNomIRatio.TabIndex = 5
        '
        'txtNomISecondary
        '
        Me.txtNomISecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomISecondary.Location = New System.Drawing.Point(168, 55)
        Me.txtNomISecondary.Name = "txtNomISecondary"
        Me.txtNomISecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomISecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomISecondary.PT_CtrlBlinkTime = 300
        Me.txtNomISecondary.PT_CtrlEnableBlink = False
        Me.txtNomISecondary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomISecondary.PT_CtrlHasFocus = False
        Me.txtNomISecondary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomISecondary.PT_Multiplier = 1.0R
        Me.txtNomISecondary.PT_ShowBackground = True
        Me.txtNomISecondary.PT_ShowBtnCopy = False
        Me.txtNomISecondary.PT_SourceValue = 0.1R
        Me.txtNomISecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomISecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomISecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomISecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomISecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomISecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomISecondary.PT_TxtFormatPrecision = 1
        Me.txtNomISecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtNomISecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomISecondary.PT_TxtMaxValue = 800.0R
        Me.txtNomISecondary.PT_TxtMinValue = 0.1R
        Me.txtNomISecondary.PT_TxtPrecision = 1
        Me.txtNomISecondary.PT_TxtReadOnly = False
        Me.txtNomISecondary.PT_TxtUnitsText = "A"
        Me.txtNomISecondary.PT_TxtValue = 5.0R
        Me.txtNomISecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomISecondary.TabIndex = 3
        '
        'txtNomIPrimary
        '
        Me.txtNomIPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIPrimary.Location = New System.Drawing.Point(168, 21)
        Me.txtNomIPrimary.Name = "txtNomIPrimary"
        Me.txtNomIPrimary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomIPrimary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomIPrimary.PT_CtrlBlinkTime = 300
        Me.txtNomIPrimary.PT_CtrlEnableBlink = False
        Me.txtNomIPrimary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomIPrimary.PT_CtrlHasFocus = False
        Me.txtNomIPrimary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomIPrimary.PT_Multiplier = 1.0R
        Me.txtNomIPrimary.PT_ShowBackground = True
        Me.txtNomIPrimary.PT_ShowBtnCopy = False
        Me.txtNomIPrimary.PT_SourceValue = 1.0R
        Me.txtNomIPrimary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomIPrimary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomIPrimary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomIPrimary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomIPrimary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIPrimary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomIPrimary.PT_TxtFormatPrecision = 1
        Me.txtNomIPrimary.PT_TxtIncStepsBig = 1.0R
        Me.txtNomIPrimary.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomIPrimary.PT_TxtMaxValue = 50000.0R
        Me.txtNomIPrimary.PT_TxtMinValue = 1.0R
        Me.txtNomIPrimary.PT_TxtPrecision = 1
        Me.txtNomIPrimary.PT_TxtReadOnly = False
        Me.txtNomIPrimary.PT_TxtUnitsText = "A"
        Me.txtNomIPrimary.PT_TxtValue = 25.0R
        Me.txtNomIPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomIPrimary.TabIndex = 1
        '
        'lblNomIPrimary
        '
        Me.lblNomIPrimary.AutoSize = True
        Me.lblNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIPrimary.Location = New System.Drawing.Point(9, 25)
        Me.lblNomIPrimary.Name = "lblNomIPrimary"
        Me.lblNomIPrimary.Size = New System.Drawing.Size(95, 14)
        Me.lblNomIPrimary.TabIndex = 0
        Me.lblNomIPrimary.Text = "Primary Current:"
        '
        'lblNomISecondary
        '
        Me.lblNomISecondary.AutoSize = True
        Me.lblNomISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomISecondary.Location = New System.Drawing.Point(9, 59)
        Me.lblNomISecondary.Name = "lblNomISecondary"
        Me.lblNomISecondary.Size = New System.Drawing.Size(113, 14)
        Me.lblNomISecondary.TabIndex = 2
        Me.lblNomISecondary.Text = "Secondary Current:"
        '
        'lblNomIRatio
        '
        Me.lblNomIRatio.AutoSize = True
        Me.lblNomIRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIRatio.Location = New System.Drawing.Point(9, 93)
        Me.lblNomIRatio.Name = "lblNomIRatio"
        Me.lblNomIRatio.Size = New System.Drawing.Size(38, 14)
        Me.lblNomIRatio.TabIndex = 4
        Me.lblNomIRatio.Text = "Ratio:"
        '
        'gboBurden
        '
        Me.gboBurden.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboBurden.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboBurden.Controls.Add(Me.chkResMeasVManualInput)
        Me.gboBurden.Controls.Add(Me.txtResPowerFactor)
        Me.gboBurden.Controls.Add(Me.txtResBurden)
        Me.gboBurden.Controls.Add(Me.txtResMeasVSecondaryAngle)
        Me.gboBurden.Controls.Add(Me.txtResMeasVSecondary)
        Me.gboBurden.Controls.Add(Me.lblResPowerFactor)
        Me.gboBurden.Controls.Add(Me.lblResBurden)
        Me.gboBurden.Controls.Add(Me.chkResMeasureBurden)
        Me.gboBurden.Controls.Add(Me.lblResMeasVSecondary)
        Me.gboBurden.Controls.Add(Me.lblResMeasVSecondaryAngle)
        Me.gboBurden.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboBurden.Location = New System.Drawing.Point(0, 366)
        Me.gboBurden.Name = "gboBurden"
        Me.gboBurden.Size = New System.Drawing.Size(687, 88)
        Me.gboBurden.TabIndex = 4
        Me.gboBurden.TabStop = False
        '
        'chkResMeasVManualInput
        '
        Me.chkResMeasVManualInput.AccessibleDescription = ""
        Me.chkResMeasVManualInput.AutoSize = True
        Me.chkResMeasVManualInput.Enabled = False
        Me.chkResMeasVManualInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkResMeasVManualInput.Location = New System.Drawing.Point(343, 22)
        Me.chkResMeasVManualInput.Name = "chkResMeasVManualInput"
        Me.chkResMeasVManualInput.Size = New System.Drawing.Size(107, 18)
        Me.chkResMeasVManualInput.TabIndex = 9
        Me.chkResMeasVManualInput.Text = "Manual reading"
        Me.chkResMeasVManualInput.UseVisualStyleBackColor = True
        '
        'txtResPowerFactor
        '
        Me.txtResPowerFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.Enabled = False
        Me.txtResPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResPowerFactor.Location = New System.Drawing.Point(485, 53)
        Me.txtResPowerFactor.Name = "txtResPowerFactor"
        Me.txtResPowerFactor.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.PT_CtrlBlinkTime = 300
        Me.txtResPowerFactor.PT_CtrlEnableBlink = False
        Me.txtResPowerFactor.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResPowerFactor.PT_CtrlHasFocus = False
        Me.txtResPowerFactor.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResPowerFactor.PT_Multiplier = 1.0R
        Me.txtResPowerFactor.PT_ShowBackground = True
        Me.txtResPowerFactor.PT_ShowBtnCopy = False
        Me.txtResPowerFactor.PT_SourceValue = 0.0R
        Me.txtResPowerFactor.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResPowerFactor.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResPowerFactor.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResPowerFactor.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResPowerFactor.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResPowerFactor.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResPowerFactor.PT_TxtFormatPrecision = 3
        Me.txtResPowerFactor.PT_TxtIncStepsBig = 1.0R
        Me.txtResPowerFactor.PT_TxtIncStepsLittle = 0.1R
        Me.txtResPowerFactor.PT_TxtMaxValue = 999999.0R
        Me.txtResPowerFactor.PT_TxtMinValue = -999999.0R
        Me.txtResPowerFactor.PT_TxtPrecision = 3
        Me.txtResPowerFactor.PT_TxtReadOnly = False
        Me.txtResPowerFactor.PT_TxtUnitsText = ""
        Me.txtResPowerFactor.PT_TxtValue = 1.0R
        Me.txtResPowerFactor.Size = New System.Drawing.Size(142, 28)
        Me.txtResPowerFactor.TabIndex = 8
        '
        'txtResBurden
        '
        Me.txtResBurden.BackColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.Enabled = False
        Me.txtResBurden.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResBurden.Location = New System.Drawing.Point(168, 53)
        Me.txtResBurden.Name = "txtResBurden"
        Me.txtResBurden.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.PT_CtrlBlinkTime = 300
        Me.txtResBurden.PT_CtrlEnableBlink = False
        Me.txtResBurden.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResBurden.PT_CtrlHasFocus = False
        Me.txtResBurden.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResBurden.PT_Multiplier = 1.0R
        Me.txtResBurden.PT_ShowBackground = True
        Me.txtResBurden.PT_ShowBtnCopy = False
        Me.txtResBurden.PT_SourceValue = 0.0R
        Me.txtResBurden.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResBurden.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResBurden.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResBurden.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResBurden.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResBurden.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResBurden.PT_TxtFormatPrecision = 3
        Me.txtResBurden.PT_TxtIncStepsBig = 1.0R
        Me.txtResBurden.PT_TxtIncStepsLittle = 0.1R
        Me.txtResBurden.PT_TxtMaxValue = 999999.0R
        Me.txtResBurden.PT_TxtMinValue = -999999.0R
        Me.txtResBurden.PT_TxtPrecision = 3
        Me.txtResBurden.PT_TxtReadOnly = False
        Me.txtResBurden.PT_TxtUnitsText = "VA"
        Me.txtResBurden.PT_TxtValue = 800.0R
        Me.txtResBurden.Size = New System.Drawing.Size(139, 28)
        Me.txtResBurden.TabIndex = 4
        '
        'txtResMeasVSecondaryAngle
        '
        Me.txtResMeasVSecondaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasVSecondaryAngle.Enabled = False
        Me.txtResMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasVSecondaryAngle.Location = New System.Drawing.Point(485, 18)
        Me.txtResMeasVSecondaryAngle.Name = "txtResMeasVSecondaryAngle"
        Me.txtResMeasVSecondaryAngle.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasVSecondaryAngle.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResMeasVSecondaryAngle.PT_CtrlBlinkTime = 300
        Me.txtResMeasVSecondaryAngle.PT_CtrlEnableBlink = False
        Me.txtResMeasVSecondaryAngle.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasVSecondaryAngle.PT_CtrlHasFocus = False
        Me.txtResMeasVSecondaryAngle.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasVSecondaryAngle.PT_Multiplier = 1.0R
        Me.txtResMeasVSecondaryAngle.PT_ShowBackground = True
        Me.txtResMeasVSecondaryAngle.PT_ShowBtnCopy = False
        Me.txtResMeasVSecondaryAngle.PT_SourceValue = 0.0R
        Me.txtResMeasVSecondaryAngle.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResMeasVSecondaryAngle.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResMeasVSecondaryAngle.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResMeasVSecondaryAngle.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResMeasVSecondaryAngle.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasVSecondaryAngle.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResMeasVSecondaryAngle.PT_TxtFormatPrecision = 1
        Me.txtResMeasVSecondaryAngle.PT_TxtIncStepsBig = 1.0R
        Me.txtResMeasVSecondaryAngle.PT_TxtIncStepsLittle = 0.1R
        Me.txtResMeasVSecondaryAngle.PT_TxtMaxValue = 999999.0R
        Me.txtResMeasVSecondaryAngle.PT_TxtMinValue = -999999.0R
        Me.txtResMeasVSecondaryAngle.PT_TxtPrecision = 1
        Me.txtResMeasVSecondaryAngle.PT_TxtReadOnly = False
        Me.txtResMeasVSecondaryAngle.PT_TxtUnitsText = "°"
        Me.txtResMeasVSecondaryAngle.PT_TxtValue = 800.0R
        Me.txtResMeasVSecondaryAngle.Size = New System.Drawing.Size(142, 28)
        Me.txtResMeasVSecondaryAngle.TabIndex = 6
        '
        'txtResMeasVSecondary
        '
        Me.txtResMeasVSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasVSecondary.Enabled = False
        Me.txtResMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasVSecondary.Location = New System.Drawing.Point(168, 19)
        Me.txtResMeasVSecondary.Name = "txtResMeasVSecondary"
        Me.txtResMeasVSecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasVSecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResMeasVSecondary.PT_CtrlBlinkTime = 300
        Me.txtResMeasVSecondary.PT_CtrlEnableBlink = False
        Me.txtResMeasVSecondary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasVSecondary.PT_CtrlHasFocus = False
        Me.txtResMeasVSecondary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasVSecondary.PT_Multiplier = 1.0R
        Me.txtResMeasVSecondary.PT_ShowBackground = True
        Me.txtResMeasVSecondary.PT_ShowBtnCopy = False
        Me.txtResMeasVSecondary.PT_SourceValue = 0.0R
        Me.txtResMeasVSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResMeasVSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResMeasVSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResMeasVSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResMeasVSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasVSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResMeasVSecondary.PT_TxtFormatPrecision = 3
        Me.txtResMeasVSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtResMeasVSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtResMeasVSecondary.PT_TxtMaxValue = 999999.0R
        Me.txtResMeasVSecondary.PT_TxtMinValue = 0.0R
        Me.txtResMeasVSecondary.PT_TxtPrecision = 3
        Me.txtResMeasVSecondary.PT_TxtReadOnly = False
        Me.txtResMeasVSecondary.PT_TxtUnitsText = "V"
        Me.txtResMeasVSecondary.PT_TxtValue = 800.0R
        Me.txtResMeasVSecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtResMeasVSecondary.TabIndex = 2
        '
        'lblResPowerFactor
        '
        Me.lblResPowerFactor.AutoSize = True
        Me.lblResPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResPowerFactor.Location = New System.Drawing.Point(340, 57)
        Me.lblResPowerFactor.Name = "lblResPowerFactor"
        Me.lblResPowerFactor.Size = New System.Drawing.Size(82, 14)
        Me.lblResPowerFactor.TabIndex = 7
        Me.lblResPowerFactor.Text = "Power factor:"
        '
        'lblResBurden
        '
        Me.lblResBurden.AutoSize = True
        Me.lblResBurden.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResBurden.Location = New System.Drawing.Point(13, 57)
        Me.lblResBurden.Name = "lblResBurden"
        Me.lblResBurden.Size = New System.Drawing.Size(50, 14)
        Me.lblResBurden.TabIndex = 3
        Me.lblResBurden.Text = "Burden:"
        '
        'chkResMeasureBurden
        '
        Me.chkResMeasureBurden.AutoSize = True
        Me.chkResMeasureBurden.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkResMeasureBurden.Location = New System.Drawing.Point(8, 1)
        Me.chkResMeasureBurden.Name = "chkResMeasureBurden"
        Me.chkResMeasureBurden.Size = New System.Drawing.Size(125, 18)
        Me.chkResMeasureBurden.TabIndex = 0
        Me.chkResMeasureBurden.Text = "Measure burden"
        Me.chkResMeasureBurden.UseVisualStyleBackColor = True
        '
        'lblResMeasVSecondary
        '
        Me.lblResMeasVSecondary.AutoSize = True
        Me.lblResMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResMeasVSecondary.Location = New System.Drawing.Point(13, 23)
        Me.lblResMeasVSecondary.Name = "lblResMeasVSecondary"
        Me.lblResMeasVSecondary.Size = New System.Drawing.Size(114, 14)
        Me.lblResMeasVSecondary.TabIndex = 1
        Me.lblResMeasVSecondary.Text = "Secondary Voltage:"
        '
        'lblResMeasVSecondaryAngle
        '
        Me.lblResMeasVSecondaryAngle.AutoSize = True
        Me.lblResMeasVSecondaryAngle.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblResMeasVSecondaryAngle.Location = New System.Drawing.Point(460, 23)
        Me.lblResMeasVSecondaryAngle.Name = "lblResMeasVSecondaryAngle"
        Me.lblResMeasVSecondaryAngle.Size = New System.Drawing.Size(15, 13)
        Me.lblResMeasVSecondaryAngle.TabIndex = 5
        Me.lblResMeasVSecondaryAngle.Text = "f:"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResCurrentErrorPer100)
        Me.gboResults.Controls.Add(Me.lblResCurrentErrorPer100)
        Me.gboResults.Controls.Add(Me.txtResPolarity)
        Me.gboResults.Controls.Add(Me.txtResErrorPer100)
        Me.gboResults.Controls.Add(Me.txtResRatio)
        Me.gboResults.Controls.Add(Me.txtResCorrectedISec)
        Me.gboResults.Controls.Add(Me.lblResRatio)
        Me.gboResults.Controls.Add(Me.lblResErrorPer100)
        Me.gboResults.Controls.Add(Me.lblResCorrectedISec)
        Me.gboResults.Controls.Add(Me.lblResPolarity)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 242)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(687, 122)
        Me.gboResults.TabIndex = 3
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results "
        '
        'txtResCurrentErrorPer100
        '
        Me.txtResCurrentErrorPer100.BackColor = System.Drawing.SystemColors.Control
        Me.txtResCurrentErrorPer100.Enabled = False
        Me.txtResCurrentErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCurrentErrorPer100.Location = New System.Drawing.Point(486, 88)
        Me.txtResCurrentErrorPer100.Name = "txtResCurrentErrorPer100"
        Me.txtResCurrentErrorPer100.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResCurrentErrorPer100.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResCurrentErrorPer100.PT_CtrlBlinkTime = 300
        Me.txtResCurrentErrorPer100.PT_CtrlEnableBlink = False
        Me.txtResCurrentErrorPer100.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCurrentErrorPer100.PT_CtrlHasFocus = False
        Me.txtResCurrentErrorPer100.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCurrentErrorPer100.PT_Multiplier = 1.0R
        Me.txtResCurrentErrorPer100.PT_ShowBackground = True
        Me.txtResCurrentErrorPer100.PT_ShowBtnCopy = False
        Me.txtResCurrentErrorPer100.PT_SourceValue = 0.0R
        Me.txtResCurrentErrorPer100.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResCurrentErrorPer100.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResCurrentErrorPer100.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResCurrentErrorPer100.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResCurrentErrorPer100.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCurrentErrorPer100.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResCurrentErrorPer100.PT_TxtFormatPrecision = 3
        Me.txtResCurrentErrorPer100.PT_TxtIncStepsBig = 1.0R
        Me.txtResCurrentErrorPer100.PT_TxtIncStepsLittle = 0.1R
        Me.txtResCurrentErrorPer100.PT_TxtMaxValue = 999999.0R
        Me.txtResCurrentErrorPer100.PT_TxtMinValue = -999999.0R
        Me.txtResCurrentErrorPer100.PT_TxtPrecision = 3
        Me.txtResCurrentErrorPer100.PT_TxtReadOnly = False
        Me.txtResCurrentErrorPer100.PT_TxtUnitsText = "%"
        Me.txtResCurrentErrorPer100.PT_TxtValue = 800.0R
        Me.txtResCurrentErrorPer100.Size = New System.Drawing.Size(140, 28)
        Me.txtResCurrentErrorPer100.TabIndex = 9
        '
        'lblResCurrentErrorPer100
        '
        Me.lblResCurrentErrorPer100.AutoSize = True
        Me.lblResCurrentErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResCurrentErrorPer100.Location = New System.Drawing.Point(334, 92)
        Me.lblResCurrentErrorPer100.Name = "lblResCurrentErrorPer100"
        Me.lblResCurrentErrorPer100.Size = New System.Drawing.Size(98, 14)
        Me.lblResCurrentErrorPer100.TabIndex = 8
        Me.lblResCurrentErrorPer100.Text = "Current % Error:"
        '
        'txtResPolarity
        '
        Me.txtResPolarity.Enabled = False
        Me.txtResPolarity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResPolarity.Location = New System.Drawing.Point(168, 54)
        Me.txtResPolarity.Name = "txtResPolarity"
        Me.txtResPolarity.Size = New System.Drawing.Size(139, 22)
        Me.txtResPolarity.TabIndex = 3
        '
        'txtResErrorPer100
        '
        Me.txtResErrorPer100.BackColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.Enabled = False
        Me.txtResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResErrorPer100.Location = New System.Drawing.Point(486, 54)
        Me.txtResErrorPer100.Name = "txtResErrorPer100"
        Me.txtResErrorPer100.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.PT_CtrlBlinkTime = 300
        Me.txtResErrorPer100.PT_CtrlEnableBlink = False
        Me.txtResErrorPer100.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResErrorPer100.PT_CtrlHasFocus = False
        Me.txtResErrorPer100.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResErrorPer100.PT_Multiplier = 1.0R
        Me.txtResErrorPer100.PT_ShowBackground = True
        Me.txtResErrorPer100.PT_ShowBtnCopy = False
        Me.txtResErrorPer100.PT_SourceValue = 0.0R
        Me.txtResErrorPer100.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResErrorPer100.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResErrorPer100.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResErrorPer100.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResErrorPer100.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResErrorPer100.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResErrorPer100.PT_TxtFormatPrecision = 3
        Me.txtResErrorPer100.PT_TxtIncStepsBig = 1.0R
        Me.txtResErrorPer100.PT_TxtIncStepsLittle = 0.1R
        Me.txtResErrorPer100.PT_TxtMaxValue = 999999.0R
        Me.txtResErrorPer100.PT_TxtMinValue = -999999.0R
        Me.txtResErrorPer100.PT_TxtPrecision = 3
        Me.txtResErrorPer100.PT_TxtReadOnly = False
        Me.txtResErrorPer100.PT_TxtUnitsText = "%"
        Me.txtResErrorPer100.PT_TxtValue = 800.0R
        Me.txtResErrorPer100.Size = New System.Drawing.Size(140, 28)
        Me.txtResErrorPer100.TabIndex = 7
        '
        'txtResRatio
        '
        Me.txtResRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.Enabled = False
        Me.txtResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResRatio.Location = New System.Drawing.Point(486, 20)
        Me.txtResRatio.Name = "txtResRatio"
        Me.txtResRatio.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.PT_CtrlBlinkTime = 300
        Me.txtResRatio.PT_CtrlEnableBlink = False
        Me.txtResRatio.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResRatio.PT_CtrlHasFocus = False
        Me.txtResRatio.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResRatio.PT_Multiplier = 1.0R
        Me.txtResRatio.PT_ShowBackground = True
        Me.txtResRatio.PT_ShowBtnCopy = False
        Me.txtResRatio.PT_SourceValue = 0.0R
        Me.txtResRatio.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResRatio.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResRatio.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResRatio.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResRatio.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResRatio.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResRatio.PT_TxtFormatPrecision = 4
        Me.txtResRatio.PT_TxtIncStepsBig = 1.0R
        Me.txtResRatio.PT_TxtIncStepsLittle = 0.1R
        Me.txtResRatio.PT_TxtMaxValue = 999999.0R
        Me.txtResRatio.PT_TxtMinValue = 0.0R
        Me.txtResRatio.PT_TxtPrecision = 4
        Me.txtResRatio.PT_TxtReadOnly = False
        Me.txtResRatio.PT_TxtUnitsText = ""
        Me.txtResRatio.PT_TxtValue = 800.0R
        Me.txtResRatio.Size = New System.Drawing.Size(140, 28)
        Me.txtResRatio.TabIndex = 5
        '
        'txtResCorrectedISec
        '
        Me.txtResCorrectedISec.BackColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedISec.Enabled = False
        Me.txtResCorrectedISec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCorrectedISec.Location = New System.Drawing.Point(168, 20)
        Me.txtResCorrectedISec.Name = "txtResCorrectedISec"
        Me.txtResCorrectedISec.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedISec.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedISec.PT_CtrlBlinkTime = 300
        Me.txtResCorrectedISec.PT_CtrlEnableBlink = False
        Me.txtResCorrectedISec.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCorrectedISec.PT_CtrlHasFocus = False
        Me.txtResCorrectedISec.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCorrectedISec.PT_Multiplier = 1.0R
        Me.txtResCorrectedISec.PT_ShowBackground = True
        Me.txtResCorrectedISec.PT_ShowBtnCopy = False
        Me.txtResCorrectedISec.PT_SourceValue = 0.0R
        Me.txtResCorrectedISec.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResCorrectedISec.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResCorrectedISec.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResCorrectedISec.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResCorrectedISec.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCorrectedISec.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResCorrectedISec.PT_TxtFormatPrecision = 3
        Me.txtResCorrectedISec.PT_TxtIncStepsBig = 1.0R
        Me.txtResCorrectedISec.PT_TxtIncStepsLittle = 0.1R
        Me.txtResCorrectedISec.PT_TxtMaxValue = 999999.0R
        Me.txtResCorrectedISec.PT_TxtMinValue = 0.0R
        Me.txtResCorrectedISec.PT_TxtPrecision = 3
        Me.txtResCorrectedISec.PT_TxtReadOnly = False
        Me.txtResCorrectedISec.PT_TxtUnitsText = "A"
        Me.txtResCorrectedISec.PT_TxtValue = 800.0R
        Me.txtResCorrectedISec.Size = New System.Drawing.Size(139, 28)
        Me.txtResCorrectedISec.TabIndex = 1
        '
        'lblResRatio
        '
        Me.lblResRatio.AutoSize = True
        Me.lblResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResRatio.Location = New System.Drawing.Point(334, 24)
        Me.lblResRatio.Name = "lblResRatio"
        Me.lblResRatio.Size = New System.Drawing.Size(38, 14)
        Me.lblResRatio.TabIndex = 4
        Me.lblResRatio.Text = "Ratio:"
        '
        'lblResErrorPer100
        '
        Me.lblResErrorPer100.AutoSize = True
        Me.lblResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResErrorPer100.Location = New System.Drawing.Point(334, 58)
        Me.lblResErrorPer100.Name = "lblResErrorPer100"
        Me.lblResErrorPer100.Size = New System.Drawing.Size(84, 14)
        Me.lblResErrorPer100.TabIndex = 6
        Me.lblResErrorPer100.Text = "Ratio % Error:"
        '
        'lblResCorrectedISec
        '
        Me.lblResCorrectedISec.AutoSize = True
        Me.lblResCorrectedISec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResCorrectedISec.Location = New System.Drawing.Point(9, 24)
        Me.lblResCorrectedISec.Name = "lblResCorrectedISec"
        Me.lblResCorrectedISec.Size = New System.Drawing.Size(97, 14)
        Me.lblResCorrectedISec.TabIndex = 0
        Me.lblResCorrectedISec.Text = "Corrected I Sec:"
        '
        'lblResPolarity
        '
        Me.lblResPolarity.AutoSize = True
        Me.lblResPolarity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResPolarity.Location = New System.Drawing.Point(9, 58)
        Me.lblResPolarity.Name = "lblResPolarity"
        Me.lblResPolarity.Size = New System.Drawing.Size(50, 14)
        Me.lblResPolarity.TabIndex = 2
        Me.lblResPolarity.Text = "Polarity:"
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.lblMeasVPrimaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtMeasCurrentClampSecondary)
        Me.gboMeasures.Controls.Add(Me.txtMeasCurrentClampPrimary)
        Me.gboMeasures.Controls.Add(Me.chkMeasIManualInput)
        Me.gboMeasures.Controls.Add(Me.txtMeasISecondaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtMeasISecondary)
        Me.gboMeasures.Controls.Add(Me.txtMeasIPrimary)
        Me.gboMeasures.Controls.Add(Me.Label13)
        Me.gboMeasures.Controls.Add(Me.chkMeasCurrentClampEnabled)
        Me.gboMeasures.Controls.Add(Me.cmbMeasCurrentClampInput)
        Me.gboMeasures.Controls.Add(Me.lblMeasCurrentClampInput)
        Me.gboMeasures.Controls.Add(Me.lblMeasIPrimary)
        Me.gboMeasures.Controls.Add(Me.lblMeasISecondary)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 122)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(687, 120)
        Me.gboMeasures.TabIndex = 2
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures "
        '
        'lblMeasVPrimaryAngle
        '
        Me.lblMeasVPrimaryAngle.AutoSize = True
        Me.lblMeasVPrimaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVPrimaryAngle.Location = New System.Drawing.Point(458, 62)
        Me.lblMeasVPrimaryAngle.Name = "lblMeasVPrimaryAngle"
        Me.lblMeasVPrimaryAngle.Size = New System.Drawing.Size(21, 14)
        Me.lblMeasVPrimaryAngle.TabIndex = 20
        Me.lblMeasVPrimaryAngle.Text = "Φ:"
        '
        'txtMeasCurrentClampSecondary
        '
        Me.txtMeasCurrentClampSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentClampSecondary.Enabled = False
        Me.txtMeasCurrentClampSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentClampSecondary.Location = New System.Drawing.Point(327, 89)
        Me.txtMeasCurrentClampSecondary.Name = "txtMeasCurrentClampSecondary"
        Me.txtMeasCurrentClampSecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentClampSecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentClampSecondary.PT_CtrlBlinkTime = 300
        Me.txtMeasCurrentClampSecondary.PT_CtrlEnableBlink = False
        Me.txtMeasCurrentClampSecondary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentClampSecondary.PT_CtrlHasFocus = False
        Me.txtMeasCurrentClampSecondary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentClampSecondary.PT_Multiplier = 1.0R
        Me.txtMeasCurrentClampSecondary.PT_ShowBackground = True
        Me.txtMeasCurrentClampSecondary.PT_ShowBtnCopy = False
        Me.txtMeasCurrentClampSecondary.PT_SourceValue = 0.0R
        Me.txtMeasCurrentClampSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasCurrentClampSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCurrentClampSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentClampSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentClampSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentClampSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCurrentClampSecondary.PT_TxtFormatPrecision = 1
        Me.txtMeasCurrentClampSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasCurrentClampSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasCurrentClampSecondary.PT_TxtMaxValue = 99999.0R
        Me.txtMeasCurrentClampSecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasCurrentClampSecondary.PT_TxtPrecision = 1
        Me.txtMeasCurrentClampSecondary.PT_TxtReadOnly = False
        Me.txtMeasCurrentClampSecondary.PT_TxtUnitsText = "A"
        Me.txtMeasCurrentClampSecondary.PT_TxtValue = 1.0R
        Me.txtMeasCurrentClampSecondary.Size = New System.Drawing.Size(141, 28)
        Me.txtMeasCurrentClampSecondary.TabIndex = 9
        '
        'txtMeasCurrentClampPrimary
        '
        Me.txtMeasCurrentClampPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentClampPrimary.Enabled = False
        Me.txtMeasCurrentClampPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentClampPrimary.Location = New System.Drawing.Point(168, 89)
        Me.txtMeasCurrentClampPrimary.Name = "txtMeasCurrentClampPrimary"
        Me.txtMeasCurrentClampPrimary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentClampPrimary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentClampPrimary.PT_CtrlBlinkTime = 300
        Me.txtMeasCurrentClampPrimary.PT_CtrlEnableBlink = False
        Me.txtMeasCurrentClampPrimary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentClampPrimary.PT_CtrlHasFocus = False
        Me.txtMeasCurrentClampPrimary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentClampPrimary.PT_Multiplier = 1.0R
        Me.txtMeasCurrentClampPrimary.PT_ShowBackground = True
        Me.txtMeasCurrentClampPrimary.PT_ShowBtnCopy = False
        Me.txtMeasCurrentClampPrimary.PT_SourceValue = 0.0R
        Me.txtMeasCurrentClampPrimary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasCurrentClampPrimary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCurrentClampPrimary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentClampPrimary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentClampPrimary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentClampPrimary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCurrentClampPrimary.PT_TxtFormatPrecision = 1
        Me.txtMeasCurrentClampPrimary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasCurrentClampPrimary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasCurrentClampPrimary.PT_TxtMaxValue = 99999.0R
        Me.txtMeasCurrentClampPrimary.PT_TxtMinValue = 0.0R
        Me.txtMeasCurrentClampPrimary.PT_TxtPrecision = 1
        Me.txtMeasCurrentClampPrimary.PT_TxtReadOnly = False
        Me.txtMeasCurrentClampPrimary.PT_TxtUnitsText = "A"
        Me.txtMeasCurrentClampPrimary.PT_TxtValue = 10.0R
        Me.txtMeasCurrentClampPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasCurrentClampPrimary.TabIndex = 5
        '
        'chkMeasIManualInput
        '
        Me.chkMeasIManualInput.AutoSize = True
        Me.chkMeasIManualInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMeasIManualInput.Location = New System.Drawing.Point(334, 60)
        Me.chkMeasIManualInput.Name = "chkMeasIManualInput"
        Me.chkMeasIManualInput.Size = New System.Drawing.Size(107, 18)
        Me.chkMeasIManualInput.TabIndex = 6
        Me.chkMeasIManualInput.Text = "Manual reading"
        Me.chkMeasIManualInput.UseVisualStyleBackColor = True
        '
        'txtMeasISecondaryAngle
        '
        Me.txtMeasISecondaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.Enabled = False
        Me.txtMeasISecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasISecondaryAngle.Location = New System.Drawing.Point(484, 55)
        Me.txtMeasISecondaryAngle.Name = "txtMeasISecondaryAngle"
        Me.txtMeasISecondaryAngle.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.PT_CtrlBlinkTime = 300
        Me.txtMeasISecondaryAngle.PT_CtrlEnableBlink = False
        Me.txtMeasISecondaryAngle.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasISecondaryAngle.PT_CtrlHasFocus = False
        Me.txtMeasISecondaryAngle.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasISecondaryAngle.PT_Multiplier = 1.0R
        Me.txtMeasISecondaryAngle.PT_ShowBackground = True
        Me.txtMeasISecondaryAngle.PT_ShowBtnCopy = False
        Me.txtMeasISecondaryAngle.PT_SourceValue = 0.0R
        Me.txtMeasISecondaryAngle.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasISecondaryAngle.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasISecondaryAngle.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasISecondaryAngle.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasISecondaryAngle.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasISecondaryAngle.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasISecondaryAngle.PT_TxtFormatPrecision = 1
        Me.txtMeasISecondaryAngle.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasISecondaryAngle.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasISecondaryAngle.PT_TxtMaxValue = 999999.0R
        Me.txtMeasISecondaryAngle.PT_TxtMinValue = -999999.0R
        Me.txtMeasISecondaryAngle.PT_TxtPrecision = 1
        Me.txtMeasISecondaryAngle.PT_TxtReadOnly = False
        Me.txtMeasISecondaryAngle.PT_TxtUnitsText = "°"
        Me.txtMeasISecondaryAngle.PT_TxtValue = 0.0R
        Me.txtMeasISecondaryAngle.Size = New System.Drawing.Size(142, 28)
        Me.txtMeasISecondaryAngle.TabIndex = 8
        '
        'txtMeasISecondary
        '
        Me.txtMeasISecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.Enabled = False
        Me.txtMeasISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasISecondary.Location = New System.Drawing.Point(168, 55)
        Me.txtMeasISecondary.Name = "txtMeasISecondary"
        Me.txtMeasISecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.PT_CtrlBlinkTime = 300
        Me.txtMeasISecondary.PT_CtrlEnableBlink = False
        Me.txtMeasISecondary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasISecondary.PT_CtrlHasFocus = False
        Me.txtMeasISecondary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasISecondary.PT_Multiplier = 1.0R
        Me.txtMeasISecondary.PT_ShowBackground = True
        Me.txtMeasISecondary.PT_ShowBtnCopy = False
        Me.txtMeasISecondary.PT_SourceValue = 0.0R
        Me.txtMeasISecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasISecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasISecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasISecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasISecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasISecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasISecondary.PT_TxtFormatPrecision = 3
        Me.txtMeasISecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasISecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasISecondary.PT_TxtMaxValue = 999999.0R
        Me.txtMeasISecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasISecondary.PT_TxtPrecision = 3
        Me.txtMeasISecondary.PT_TxtReadOnly = False
        Me.txtMeasISecondary.PT_TxtUnitsText = "A"
        Me.txtMeasISecondary.PT_TxtValue = 16.0R
        Me.txtMeasISecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasISecondary.TabIndex = 3
        '
        'txtMeasIPrimary
        '
        Me.txtMeasIPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasIPrimary.Enabled = False
        Me.txtMeasIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasIPrimary.Location = New System.Drawing.Point(168, 21)
        Me.txtMeasIPrimary.Name = "txtMeasIPrimary"
        Me.txtMeasIPrimary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasIPrimary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasIPrimary.PT_CtrlBlinkTime = 300
        Me.txtMeasIPrimary.PT_CtrlEnableBlink = False
        Me.txtMeasIPrimary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasIPrimary.PT_CtrlHasFocus = False
        Me.txtMeasIPrimary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasIPrimary.PT_Multiplier = 1.0R
        Me.txtMeasIPrimary.PT_ShowBackground = True
        Me.txtMeasIPrimary.PT_ShowBtnCopy = False
        Me.txtMeasIPrimary.PT_SourceValue = 0.0R
        Me.txtMeasIPrimary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasIPrimary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasIPrimary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasIPrimary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasIPrimary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasIPrimary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasIPrimary.PT_TxtFormatPrecision = 1
        Me.txtMeasIPrimary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasIPrimary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasIPrimary.PT_TxtMaxValue = 999999.0R
        Me.txtMeasIPrimary.PT_TxtMinValue = 0.0R
        Me.txtMeasIPrimary.PT_TxtPrecision = 1
        Me.txtMeasIPrimary.PT_TxtReadOnly = False
        Me.txtMeasIPrimary.PT_TxtUnitsText = "A"
        Me.txtMeasIPrimary.PT_TxtValue = 500.0R
        Me.txtMeasIPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasIPrimary.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label13.Location = New System.Drawing.Point(310, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "/"
        '
        'chkMeasCurrentClampEnabled
        '
        Me.chkMeasCurrentClampEnabled.AutoSize = True
        Me.chkMeasCurrentClampEnabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMeasCurrentClampEnabled.Location = New System.Drawing.Point(9, 94)
        Me.chkMeasCurrentClampEnabled.Name = "chkMeasCurrentClampEnabled"
        Me.chkMeasCurrentClampEnabled.Size = New System.Drawing.Size(103, 18)
        Me.chkMeasCurrentClampEnabled.TabIndex = 4
        Me.chkMeasCurrentClampEnabled.Text = "Current Clamp"
        Me.chkMeasCurrentClampEnabled.UseVisualStyleBackColor = True
        '
        'cmbMeasCurrentClampInput
        '
        Me.cmbMeasCurrentClampInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeasCurrentClampInput.Enabled = False
        Me.cmbMeasCurrentClampInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMeasCurrentClampInput.FormattingEnabled = True
        Me.cmbMeasCurrentClampInput.Location = New System.Drawing.Point(521, 92)
        Me.cmbMeasCurrentClampInput.Name = "cmbMeasCurrentClampInput"
        Me.cmbMeasCurrentClampInput.Size = New System.Drawing.Size(103, 22)
        Me.cmbMeasCurrentClampInput.TabIndex = 12
        '
        'lblMeasCurrentClampInput
        '
        Me.lblMeasCurrentClampInput.AutoSize = True
        Me.lblMeasCurrentClampInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasCurrentClampInput.Location = New System.Drawing.Point(474, 98)
        Me.lblMeasCurrentClampInput.Name = "lblMeasCurrentClampInput"
        Me.lblMeasCurrentClampInput.Size = New System.Drawing.Size(41, 14)
        Me.lblMeasCurrentClampInput.TabIndex = 11
        Me.lblMeasCurrentClampInput.Text = "Input:"
        '
        'lblMeasIPrimary
        '
        Me.lblMeasIPrimary.AutoSize = True
        Me.lblMeasIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasIPrimary.Location = New System.Drawing.Point(9, 21)
        Me.lblMeasIPrimary.Name = "lblMeasIPrimary"
        Me.lblMeasIPrimary.Size = New System.Drawing.Size(95, 14)
        Me.lblMeasIPrimary.TabIndex = 0
        Me.lblMeasIPrimary.Text = "Primary Current:"
        '
        'lblMeasISecondary
        '
        Me.lblMeasISecondary.AutoSize = True
        Me.lblMeasISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasISecondary.Location = New System.Drawing.Point(9, 55)
        Me.lblMeasISecondary.Name = "lblMeasISecondary"
        Me.lblMeasISecondary.Size = New System.Drawing.Size(113, 14)
        Me.lblMeasISecondary.TabIndex = 2
        Me.lblMeasISecondary.Text = "Secondary Current:"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.lblBUXVoltageSelector)
        Me.gboTestValues.Controls.Add(Me.txtTestFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestI)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestI)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(317, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(370, 121)
        Me.gboTestValues.TabIndex = 1
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values"
        '
        'lblBUXVoltageSelector
        '
        Me.lblBUXVoltageSelector.ImageIndex = 0
        Me.lblBUXVoltageSelector.ImageList = Me.imgBothDirections
        Me.lblBUXVoltageSelector.Location = New System.Drawing.Point(327, 21)
        Me.lblBUXVoltageSelector.Name = "lblBUXVoltageSelector"
        Me.lblBUXVoltageSelector.Size = New System.Drawing.Size(26, 26)
        Me.lblBUXVoltageSelector.TabIndex = 31
        Me.lblBUXVoltageSelector.Visible = False
        '
        'imgBothDirections
        '
        Me.imgBothDirections.ImageStream = CType(resources.GetObject("imgBothDirections.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgBothDirections.TransparentColor = System.Drawing.Color.Transparent
        Me.imgBothDirections.Images.SetKeyName(0, "bux_3V.bmp")
        Me.imgBothDirections.Images.SetKeyName(1, "bux_10V.bmp")
        '
        'txtTestFrequency
        '
        Me.txtTestFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestFrequency.Location = New System.Drawing.Point(168, 89)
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
        Me.txtTestFrequency.PT_TxtIncStepsBig = 1.0R
        Me.txtTestFrequency.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestFrequency.PT_TxtMaxValue = 500.0R
        Me.txtTestFrequency.PT_TxtMinValue = 15.0R
        Me.txtTestFrequency.PT_TxtPrecision = 1
        Me.txtTestFrequency.PT_TxtReadOnly = False
        Me.txtTestFrequency.PT_TxtUnitsText = "Hz"
        Me.txtTestFrequency.PT_TxtValue = 50.0R
        Me.txtTestFrequency.Size = New System.Drawing.Size(142, 28)
        Me.txtTestFrequency.TabIndex = 5
        '
        'txtTestI
        '
        Me.txtTestI.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestI.Location = New System.Drawing.Point(168, 55)
        Me.txtTestI.Name = "txtTestI"
        Me.txtTestI.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestI.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestI.PT_CtrlBlinkTime = 300
        Me.txtTestI.PT_CtrlEnableBlink = False
        Me.txtTestI.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestI.PT_CtrlHasFocus = False
        Me.txtTestI.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestI.PT_Multiplier = 1.0R
        Me.txtTestI.PT_ShowBackground = True
        Me.txtTestI.PT_ShowBtnCopy = False
        Me.txtTestI.PT_SourceValue = 0.0R
        Me.txtTestI.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestI.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestI.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestI.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestI.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestI.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestI.PT_TxtFormatPrecision = 1
        Me.txtTestI.PT_TxtIncStepsBig = 1.0R
        Me.txtTestI.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestI.PT_TxtMaxValue = 9.9999999E+07R
        Me.txtTestI.PT_TxtMinValue = 0.0R
        Me.txtTestI.PT_TxtPrecision = 1
        Me.txtTestI.PT_TxtReadOnly = False
        Me.txtTestI.PT_TxtUnitsText = "A"
        Me.txtTestI.PT_TxtValue = 5.0R
        Me.txtTestI.Size = New System.Drawing.Size(142, 28)
        Me.txtTestI.TabIndex = 3
        '
        'cmbTestRange
        '
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(168, 21)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(142, 22)
        Me.cmbTestRange.TabIndex = 1
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(9, 25)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(89, 14)
        Me.lblTestRange.TabIndex = 0
        Me.lblTestRange.Text = "Output Range:"
        '
        'lblTestI
        '
        Me.lblTestI.AutoSize = True
        Me.lblTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestI.Location = New System.Drawing.Point(9, 59)
        Me.lblTestI.Name = "lblTestI"
        Me.lblTestI.Size = New System.Drawing.Size(81, 14)
        Me.lblTestI.TabIndex = 2
        Me.lblTestI.Text = "Test Current:"
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(9, 93)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(97, 14)
        Me.lblTestFrequency.TabIndex = 4
        Me.lblTestFrequency.Text = "Test Frequency:"
        '
        'imgExecuted
        '
        Me.imgExecuted.ImageStream = CType(resources.GetObject("imgExecuted.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExecuted.Images.SetKeyName(0, "Unchecked 32x32.png")
        Me.imgExecuted.Images.SetKeyName(1, "CheckedUndetermined 32x32.png")
        Me.imgExecuted.Images.SetKeyName(2, "Checked 32x32.png")
        Me.imgExecuted.Images.SetKeyName(3, "CheckedUndetermined 32x32.png")
        '
        'imgEvaluated
        '
        Me.imgEvaluated.ImageStream = CType(resources.GetObject("imgEvaluated.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgEvaluated.TransparentColor = System.Drawing.Color.Transparent
        Me.imgEvaluated.Images.SetKeyName(0, "Thumb_GRAY 32x32.png")
        Me.imgEvaluated.Images.SetKeyName(1, "Thumb_GREEN 32x32.png")
        Me.imgEvaluated.Images.SetKeyName(2, "Thumb_YELLOW 32x32.png")
        Me.imgEvaluated.Images.SetKeyName(3, "Thumb_RED 32x32.png")
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(258, 111)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(108, 18)
        Me.chkAuto.TabIndex = 37
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnKeepValues)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(687, 75)
        Me.Panel2.TabIndex = 38
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(516, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 39
        Me.btnClear.Text = "Clear result"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"), System.Drawing.Image)
        Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEvaluate.Location = New System.Drawing.Point(430, 0)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
        Me.btnEvaluate.TabIndex = 38
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(607, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
        Me.UcFlash1.TabIndex = 6
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(344, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(80, 75)
        Me.btnKeepValues.TabIndex = 5
        Me.btnKeepValues.Text = "Keep Values"
        Me.btnKeepValues.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKeepValues.UseVisualStyleBackColor = True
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
        Me.btnRemoveTap.Tag = "True"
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
        Me.btnAddTap.Tag = "True"
        Me.btnAddTap.Text = "Add tap to test plan"
        Me.btnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddTap.UseVisualStyleBackColor = True
        '
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 2
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 40
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(524, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 39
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
        Me.lblHeader.Size = New System.Drawing.Size(689, 24)
        Me.lblHeader.TabIndex = 47
        Me.lblHeader.Text = "CTs - Ratio Polarity and Burden Current Method"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 105)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 48
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucCTRatioI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.PnlCTRatioI)
        Me.Controls.Add(Me.cmbTaps)
        Me.Controls.Add(Me.lblTaps)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTRatioI"
        Me.Size = New System.Drawing.Size(689, 600)
        Me.PnlCTRatioI.ResumeLayout(False)
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.gboBurden.ResumeLayout(False)
        Me.gboBurden.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
