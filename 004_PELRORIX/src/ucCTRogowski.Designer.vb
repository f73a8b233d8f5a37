Partial Class ucCTRogowski
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim Animation2 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTRogowski))
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.lblBUXVoltageSelector = New System.Windows.Forms.Label()
        Me.imgBothDirections = New System.Windows.Forms.ImageList(Me.components)
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestI = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestI = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtTestTime = New Ext_Controls.Ext_Textbox()
        Me.lblTestTime = New System.Windows.Forms.Label()
        Me.txtNomFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtNomVSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtNomIPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblNomIPrimary = New System.Windows.Forms.Label()
        Me.lblNomVSecondary = New System.Windows.Forms.Label()
        Me.lblNomFrequency = New System.Windows.Forms.Label()
        Me.PnlCTRogowski = New System.Windows.Forms.Panel()
        Me.tabMeasures = New DPFormLibraryNS.TabControlEx()
        Me.tbSingleTest = New System.Windows.Forms.TabPage()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtCorrectedIPrim = New Ext_Controls.Ext_Textbox()
        Me.txtResPolarity = New System.Windows.Forms.TextBox()
        Me.txtResVSecErrorPer100 = New Ext_Controls.Ext_Textbox()
        Me.txtCorrectedVSec = New Ext_Controls.Ext_Textbox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblResVSecErrorPer100 = New System.Windows.Forms.Label()
        Me.lblCorrectedRatio = New System.Windows.Forms.Label()
        Me.lblResPolarity = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.txtMeasVSecondaryAngle = New Ext_Controls.Ext_Textbox()
        Me.lblMeasVSecondaryAngle = New System.Windows.Forms.Label()
        Me.txtMeasVSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasIPrimary = New Ext_Controls.Ext_Textbox()
        Me.chkMeasVManualInput = New System.Windows.Forms.CheckBox()
        Me.lblMeasIPrimary = New System.Windows.Forms.Label()
        Me.lblMeasVSecondary = New System.Windows.Forms.Label()
        Me.tbStabilityTest = New System.Windows.Forms.TabPage()
        Me.TabControlEx2 = New DPFormLibraryNS.TabControlEx()
        Me.tbResultGrid = New System.Windows.Forms.TabPage()
        Me.griMeasures = New System.Windows.Forms.DataGridView()
        Me.colMeasExecuted = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colMeasNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasTestTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasTestCurrent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasTestFreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasPrimaryCurrent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasVsec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasPhiVSec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasRatio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasErrorV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasPolarity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ctxMenuTest = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxMenuTestAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuTestRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuTestEvaluate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuTestClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbGraphs = New System.Windows.Forms.TabPage()
        Me.chartRogowsky = New CustomChart.CustomChart()
        Me.cmbGraphYAxis = New DPFormLibraryNS.FlatComboBox()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.gridImagesExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.gridImagesEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.gboTestValues.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.PnlCTRogowski.SuspendLayout()
        Me.tabMeasures.SuspendLayout()
        Me.tbSingleTest.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.tbStabilityTest.SuspendLayout()
        Me.TabControlEx2.SuspendLayout()
        Me.tbResultGrid.SuspendLayout()
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenuTest.SuspendLayout()
        Me.tbGraphs.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.gboTestValues.Location = New System.Drawing.Point(315, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(368, 163)
        Me.gboTestValues.TabIndex = 1
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'lblBUXVoltageSelector
        '
        Me.lblBUXVoltageSelector.ImageIndex = 0
        Me.lblBUXVoltageSelector.ImageList = Me.imgBothDirections
        Me.lblBUXVoltageSelector.Location = New System.Drawing.Point(316, 24)
        Me.lblBUXVoltageSelector.Name = "lblBUXVoltageSelector"
        Me.lblBUXVoltageSelector.Size = New System.Drawing.Size(26, 26)
        Me.lblBUXVoltageSelector.TabIndex = 32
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
        Me.txtTestFrequency.Location = New System.Drawing.Point(168, 94)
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
        Me.txtTestFrequency.TabIndex = 11
        '
        'txtTestI
        '
        Me.txtTestI.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestI.Location = New System.Drawing.Point(168, 60)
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
        Me.txtTestI.PT_TxtMaxValue = 800.0R
        Me.txtTestI.PT_TxtMinValue = 0.0R
        Me.txtTestI.PT_TxtPrecision = 1
        Me.txtTestI.PT_TxtReadOnly = False
        Me.txtTestI.PT_TxtUnitsText = "A"
        Me.txtTestI.PT_TxtValue = 0.0R
        Me.txtTestI.Size = New System.Drawing.Size(143, 28)
        Me.txtTestI.TabIndex = 10
        '
        'cmbTestRange
        '
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(168, 26)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(142, 22)
        Me.cmbTestRange.TabIndex = 0
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(9, 30)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(86, 14)
        Me.lblTestRange.TabIndex = 4
        Me.lblTestRange.Text = "Output range:"
        '
        'lblTestI
        '
        Me.lblTestI.AutoSize = True
        Me.lblTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestI.Location = New System.Drawing.Point(9, 64)
        Me.lblTestI.Name = "lblTestI"
        Me.lblTestI.Size = New System.Drawing.Size(80, 14)
        Me.lblTestI.TabIndex = 0
        Me.lblTestI.Text = "Test current:"
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(9, 98)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(95, 14)
        Me.lblTestFrequency.TabIndex = 2
        Me.lblTestFrequency.Text = "Test frequency:"
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtTestTime)
        Me.gboNominal.Controls.Add(Me.lblTestTime)
        Me.gboNominal.Controls.Add(Me.txtNomFrequency)
        Me.gboNominal.Controls.Add(Me.txtNomVSecondary)
        Me.gboNominal.Controls.Add(Me.txtNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblNomVSecondary)
        Me.gboNominal.Controls.Add(Me.lblNomFrequency)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(317, 163)
        Me.gboNominal.TabIndex = 0
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtTestTime
        '
        Me.txtTestTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestTime.Location = New System.Drawing.Point(168, 128)
        Me.txtTestTime.Name = "txtTestTime"
        Me.txtTestTime.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestTime.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestTime.PT_CtrlBlinkTime = 300
        Me.txtTestTime.PT_CtrlEnableBlink = False
        Me.txtTestTime.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestTime.PT_CtrlHasFocus = False
        Me.txtTestTime.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestTime.PT_Multiplier = 1.0R
        Me.txtTestTime.PT_ShowBackground = True
        Me.txtTestTime.PT_ShowBtnCopy = False
        Me.txtTestTime.PT_SourceValue = 1.0R
        Me.txtTestTime.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestTime.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestTime.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestTime.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestTime.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestTime.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestTime.PT_TxtFormatPrecision = 1
        Me.txtTestTime.PT_TxtIncStepsBig = 1.0R
        Me.txtTestTime.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestTime.PT_TxtMaxValue = 3600.0R
        Me.txtTestTime.PT_TxtMinValue = 1.0R
        Me.txtTestTime.PT_TxtPrecision = 1
        Me.txtTestTime.PT_TxtReadOnly = False
        Me.txtTestTime.PT_TxtUnitsText = "s"
        Me.txtTestTime.PT_TxtValue = 1.0R
        Me.txtTestTime.Size = New System.Drawing.Size(139, 28)
        Me.txtTestTime.TabIndex = 18
        '
        'lblTestTime
        '
        Me.lblTestTime.AutoSize = True
        Me.lblTestTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestTime.Location = New System.Drawing.Point(9, 135)
        Me.lblTestTime.Name = "lblTestTime"
        Me.lblTestTime.Size = New System.Drawing.Size(67, 14)
        Me.lblTestTime.TabIndex = 17
        Me.lblTestTime.Text = "Test Time:"
        '
        'txtNomFrequency
        '
        Me.txtNomFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomFrequency.Location = New System.Drawing.Point(168, 94)
        Me.txtNomFrequency.Name = "txtNomFrequency"
        Me.txtNomFrequency.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomFrequency.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomFrequency.PT_CtrlBlinkTime = 300
        Me.txtNomFrequency.PT_CtrlEnableBlink = False
        Me.txtNomFrequency.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomFrequency.PT_CtrlHasFocus = False
        Me.txtNomFrequency.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomFrequency.PT_Multiplier = 1.0R
        Me.txtNomFrequency.PT_ShowBackground = True
        Me.txtNomFrequency.PT_ShowBtnCopy = False
        Me.txtNomFrequency.PT_SourceValue = 1.0R
        Me.txtNomFrequency.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomFrequency.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomFrequency.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomFrequency.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomFrequency.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomFrequency.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomFrequency.PT_TxtFormatPrecision = 1
        Me.txtNomFrequency.PT_TxtIncStepsBig = 1.0R
        Me.txtNomFrequency.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomFrequency.PT_TxtMaxValue = 400.0R
        Me.txtNomFrequency.PT_TxtMinValue = 1.0R
        Me.txtNomFrequency.PT_TxtPrecision = 1
        Me.txtNomFrequency.PT_TxtReadOnly = False
        Me.txtNomFrequency.PT_TxtUnitsText = "Hz"
        Me.txtNomFrequency.PT_TxtValue = 50.0R
        Me.txtNomFrequency.Size = New System.Drawing.Size(139, 28)
        Me.txtNomFrequency.TabIndex = 16
        '
        'txtNomVSecondary
        '
        Me.txtNomVSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVSecondary.Location = New System.Drawing.Point(168, 60)
        Me.txtNomVSecondary.Name = "txtNomVSecondary"
        Me.txtNomVSecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomVSecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomVSecondary.PT_CtrlBlinkTime = 300
        Me.txtNomVSecondary.PT_CtrlEnableBlink = False
        Me.txtNomVSecondary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVSecondary.PT_CtrlHasFocus = False
        Me.txtNomVSecondary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVSecondary.PT_Multiplier = 1.0R
        Me.txtNomVSecondary.PT_ShowBackground = True
        Me.txtNomVSecondary.PT_ShowBtnCopy = False
        Me.txtNomVSecondary.PT_SourceValue = 0.0R
        Me.txtNomVSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomVSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomVSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomVSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomVSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomVSecondary.PT_TxtFormatPrecision = 3
        Me.txtNomVSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtNomVSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomVSecondary.PT_TxtMaxValue = 140.0R
        Me.txtNomVSecondary.PT_TxtMinValue = 0.0R
        Me.txtNomVSecondary.PT_TxtPrecision = 3
        Me.txtNomVSecondary.PT_TxtReadOnly = False
        Me.txtNomVSecondary.PT_TxtUnitsText = "V"
        Me.txtNomVSecondary.PT_TxtValue = 140.0R
        Me.txtNomVSecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomVSecondary.TabIndex = 15
        '
        'txtNomIPrimary
        '
        Me.txtNomIPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIPrimary.Location = New System.Drawing.Point(168, 26)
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
        Me.txtNomIPrimary.PT_TxtMaxValue = 20000.0R
        Me.txtNomIPrimary.PT_TxtMinValue = 1.0R
        Me.txtNomIPrimary.PT_TxtPrecision = 1
        Me.txtNomIPrimary.PT_TxtReadOnly = False
        Me.txtNomIPrimary.PT_TxtUnitsText = "A"
        Me.txtNomIPrimary.PT_TxtValue = 25.0R
        Me.txtNomIPrimary.Size = New System.Drawing.Size(140, 28)
        Me.txtNomIPrimary.TabIndex = 14
        '
        'lblNomIPrimary
        '
        Me.lblNomIPrimary.AutoSize = True
        Me.lblNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIPrimary.Location = New System.Drawing.Point(9, 30)
        Me.lblNomIPrimary.Name = "lblNomIPrimary"
        Me.lblNomIPrimary.Size = New System.Drawing.Size(94, 14)
        Me.lblNomIPrimary.TabIndex = 4
        Me.lblNomIPrimary.Text = "Primary current:"
        '
        'lblNomVSecondary
        '
        Me.lblNomVSecondary.AutoSize = True
        Me.lblNomVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomVSecondary.Location = New System.Drawing.Point(9, 64)
        Me.lblNomVSecondary.Name = "lblNomVSecondary"
        Me.lblNomVSecondary.Size = New System.Drawing.Size(112, 14)
        Me.lblNomVSecondary.TabIndex = 0
        Me.lblNomVSecondary.Text = "Secondary voltage:"
        '
        'lblNomFrequency
        '
        Me.lblNomFrequency.AutoSize = True
        Me.lblNomFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomFrequency.Location = New System.Drawing.Point(9, 98)
        Me.lblNomFrequency.Name = "lblNomFrequency"
        Me.lblNomFrequency.Size = New System.Drawing.Size(68, 14)
        Me.lblNomFrequency.TabIndex = 2
        Me.lblNomFrequency.Text = "Frequency:"
        '
        'PnlCTRogowski
        '
        Me.PnlCTRogowski.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCTRogowski.Controls.Add(Me.tabMeasures)
        Me.PnlCTRogowski.Controls.Add(Me.gboNominal)
        Me.PnlCTRogowski.Controls.Add(Me.gboTestValues)
        Me.PnlCTRogowski.Location = New System.Drawing.Point(0, 144)
        Me.PnlCTRogowski.Name = "PnlCTRogowski"
        Me.PnlCTRogowski.Size = New System.Drawing.Size(684, 420)
        Me.PnlCTRogowski.TabIndex = 4
        '
        'tabMeasures
        '
        Me.tabMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Animation1.AnimateOnlyDifferences = False
        Animation1.BlindCoeff = CType(resources.GetObject("Animation1.BlindCoeff"), System.Drawing.PointF)
        Animation1.LeafCoeff = 0!
        Animation1.MaxTime = 1.0!
        Animation1.MinTime = 0!
        Animation1.MosaicCoeff = CType(resources.GetObject("Animation1.MosaicCoeff"), System.Drawing.PointF)
        Animation1.MosaicShift = CType(resources.GetObject("Animation1.MosaicShift"), System.Drawing.PointF)
        Animation1.MosaicSize = 0
        Animation1.Padding = New System.Windows.Forms.Padding(0)
        Animation1.RotateCoeff = 0!
        Animation1.RotateLimit = 0!
        Animation1.ScaleCoeff = CType(resources.GetObject("Animation1.ScaleCoeff"), System.Drawing.PointF)
        Animation1.SlideCoeff = CType(resources.GetObject("Animation1.SlideCoeff"), System.Drawing.PointF)
        Animation1.TimeCoeff = 1.0!
        Animation1.TransparencyCoeff = 0!
        Me.tabMeasures.Animation = Animation1
        Me.tabMeasures.Controls.Add(Me.tbSingleTest)
        Me.tabMeasures.Controls.Add(Me.tbStabilityTest)
        Me.tabMeasures.Location = New System.Drawing.Point(0, 165)
        Me.tabMeasures.Name = "tabMeasures"
        Me.tabMeasures.SelectedIndex = 0
        Me.tabMeasures.Size = New System.Drawing.Size(685, 255)
        Me.tabMeasures.TabIndex = 4
        '
        'tbSingleTest
        '
        Me.tbSingleTest.Controls.Add(Me.gboResults)
        Me.tbSingleTest.Controls.Add(Me.gboMeasures)
        Me.tbSingleTest.Location = New System.Drawing.Point(4, 23)
        Me.tbSingleTest.Name = "tbSingleTest"
        Me.tbSingleTest.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSingleTest.Size = New System.Drawing.Size(677, 228)
        Me.tbSingleTest.TabIndex = 0
        Me.tbSingleTest.Text = "Single test"
        Me.tbSingleTest.UseVisualStyleBackColor = True
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtCorrectedIPrim)
        Me.gboResults.Controls.Add(Me.txtResPolarity)
        Me.gboResults.Controls.Add(Me.txtResVSecErrorPer100)
        Me.gboResults.Controls.Add(Me.txtCorrectedVSec)
        Me.gboResults.Controls.Add(Me.Label9)
        Me.gboResults.Controls.Add(Me.lblResVSecErrorPer100)
        Me.gboResults.Controls.Add(Me.lblCorrectedRatio)
        Me.gboResults.Controls.Add(Me.lblResPolarity)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 101)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(681, 128)
        Me.gboResults.TabIndex = 4
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results "
        '
        'txtCorrectedIPrim
        '
        Me.txtCorrectedIPrim.BackColor = System.Drawing.SystemColors.Control
        Me.txtCorrectedIPrim.Enabled = False
        Me.txtCorrectedIPrim.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorrectedIPrim.Location = New System.Drawing.Point(168, 26)
        Me.txtCorrectedIPrim.Name = "txtCorrectedIPrim"
        Me.txtCorrectedIPrim.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtCorrectedIPrim.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtCorrectedIPrim.PT_CtrlBlinkTime = 300
        Me.txtCorrectedIPrim.PT_CtrlEnableBlink = False
        Me.txtCorrectedIPrim.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCorrectedIPrim.PT_CtrlHasFocus = False
        Me.txtCorrectedIPrim.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCorrectedIPrim.PT_Multiplier = 1.0R
        Me.txtCorrectedIPrim.PT_ShowBackground = True
        Me.txtCorrectedIPrim.PT_ShowBtnCopy = False
        Me.txtCorrectedIPrim.PT_SourceValue = 0.0R
        Me.txtCorrectedIPrim.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCorrectedIPrim.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCorrectedIPrim.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCorrectedIPrim.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCorrectedIPrim.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorrectedIPrim.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorrectedIPrim.PT_TxtFormatPrecision = 1
        Me.txtCorrectedIPrim.PT_TxtIncStepsBig = 1.0R
        Me.txtCorrectedIPrim.PT_TxtIncStepsLittle = 0.1R
        Me.txtCorrectedIPrim.PT_TxtMaxValue = 999999.0R
        Me.txtCorrectedIPrim.PT_TxtMinValue = 0.0R
        Me.txtCorrectedIPrim.PT_TxtPrecision = 1
        Me.txtCorrectedIPrim.PT_TxtReadOnly = False
        Me.txtCorrectedIPrim.PT_TxtUnitsText = "A"
        Me.txtCorrectedIPrim.PT_TxtValue = 100.0R
        Me.txtCorrectedIPrim.Size = New System.Drawing.Size(139, 28)
        Me.txtCorrectedIPrim.TabIndex = 24
        '
        'txtResPolarity
        '
        Me.txtResPolarity.Enabled = False
        Me.txtResPolarity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResPolarity.Location = New System.Drawing.Point(168, 94)
        Me.txtResPolarity.Name = "txtResPolarity"
        Me.txtResPolarity.Size = New System.Drawing.Size(139, 22)
        Me.txtResPolarity.TabIndex = 23
        '
        'txtResVSecErrorPer100
        '
        Me.txtResVSecErrorPer100.BackColor = System.Drawing.SystemColors.Control
        Me.txtResVSecErrorPer100.Enabled = False
        Me.txtResVSecErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResVSecErrorPer100.Location = New System.Drawing.Point(168, 60)
        Me.txtResVSecErrorPer100.Name = "txtResVSecErrorPer100"
        Me.txtResVSecErrorPer100.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResVSecErrorPer100.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResVSecErrorPer100.PT_CtrlBlinkTime = 300
        Me.txtResVSecErrorPer100.PT_CtrlEnableBlink = False
        Me.txtResVSecErrorPer100.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResVSecErrorPer100.PT_CtrlHasFocus = False
        Me.txtResVSecErrorPer100.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResVSecErrorPer100.PT_Multiplier = 1.0R
        Me.txtResVSecErrorPer100.PT_ShowBackground = True
        Me.txtResVSecErrorPer100.PT_ShowBtnCopy = False
        Me.txtResVSecErrorPer100.PT_SourceValue = 0.0R
        Me.txtResVSecErrorPer100.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResVSecErrorPer100.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResVSecErrorPer100.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResVSecErrorPer100.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResVSecErrorPer100.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResVSecErrorPer100.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResVSecErrorPer100.PT_TxtFormatPrecision = 3
        Me.txtResVSecErrorPer100.PT_TxtIncStepsBig = 1.0R
        Me.txtResVSecErrorPer100.PT_TxtIncStepsLittle = 0.1R
        Me.txtResVSecErrorPer100.PT_TxtMaxValue = 999999.0R
        Me.txtResVSecErrorPer100.PT_TxtMinValue = -999999.0R
        Me.txtResVSecErrorPer100.PT_TxtPrecision = 3
        Me.txtResVSecErrorPer100.PT_TxtReadOnly = False
        Me.txtResVSecErrorPer100.PT_TxtUnitsText = "%"
        Me.txtResVSecErrorPer100.PT_TxtValue = 0.0R
        Me.txtResVSecErrorPer100.Size = New System.Drawing.Size(139, 28)
        Me.txtResVSecErrorPer100.TabIndex = 22
        '
        'txtCorrectedVSec
        '
        Me.txtCorrectedVSec.BackColor = System.Drawing.SystemColors.Control
        Me.txtCorrectedVSec.Enabled = False
        Me.txtCorrectedVSec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorrectedVSec.Location = New System.Drawing.Point(339, 26)
        Me.txtCorrectedVSec.Name = "txtCorrectedVSec"
        Me.txtCorrectedVSec.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtCorrectedVSec.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtCorrectedVSec.PT_CtrlBlinkTime = 300
        Me.txtCorrectedVSec.PT_CtrlEnableBlink = False
        Me.txtCorrectedVSec.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCorrectedVSec.PT_CtrlHasFocus = False
        Me.txtCorrectedVSec.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCorrectedVSec.PT_Multiplier = 1.0R
        Me.txtCorrectedVSec.PT_ShowBackground = True
        Me.txtCorrectedVSec.PT_ShowBtnCopy = False
        Me.txtCorrectedVSec.PT_SourceValue = 0.0R
        Me.txtCorrectedVSec.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCorrectedVSec.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCorrectedVSec.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCorrectedVSec.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCorrectedVSec.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorrectedVSec.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorrectedVSec.PT_TxtFormatPrecision = 3
        Me.txtCorrectedVSec.PT_TxtIncStepsBig = 1.0R
        Me.txtCorrectedVSec.PT_TxtIncStepsLittle = 0.1R
        Me.txtCorrectedVSec.PT_TxtMaxValue = 999999.0R
        Me.txtCorrectedVSec.PT_TxtMinValue = 0.0R
        Me.txtCorrectedVSec.PT_TxtPrecision = 3
        Me.txtCorrectedVSec.PT_TxtReadOnly = False
        Me.txtCorrectedVSec.PT_TxtUnitsText = "V"
        Me.txtCorrectedVSec.PT_TxtValue = 100.0R
        Me.txtCorrectedVSec.Size = New System.Drawing.Size(137, 28)
        Me.txtCorrectedVSec.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(317, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 14)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "/"
        '
        'lblResVSecErrorPer100
        '
        Me.lblResVSecErrorPer100.AutoSize = True
        Me.lblResVSecErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResVSecErrorPer100.Location = New System.Drawing.Point(9, 64)
        Me.lblResVSecErrorPer100.Name = "lblResVSecErrorPer100"
        Me.lblResVSecErrorPer100.Size = New System.Drawing.Size(95, 14)
        Me.lblResVSecErrorPer100.TabIndex = 8
        Me.lblResVSecErrorPer100.Text = "Voltage % Error"
        '
        'lblCorrectedRatio
        '
        Me.lblCorrectedRatio.AutoSize = True
        Me.lblCorrectedRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorrectedRatio.Location = New System.Drawing.Point(9, 30)
        Me.lblCorrectedRatio.Name = "lblCorrectedRatio"
        Me.lblCorrectedRatio.Size = New System.Drawing.Size(93, 14)
        Me.lblCorrectedRatio.TabIndex = 4
        Me.lblCorrectedRatio.Text = "Corrected ratio:"
        '
        'lblResPolarity
        '
        Me.lblResPolarity.AutoSize = True
        Me.lblResPolarity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResPolarity.Location = New System.Drawing.Point(9, 98)
        Me.lblResPolarity.Name = "lblResPolarity"
        Me.lblResPolarity.Size = New System.Drawing.Size(50, 14)
        Me.lblResPolarity.TabIndex = 0
        Me.lblResPolarity.Text = "Polarity:"
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecondaryAngle)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecondary)
        Me.gboMeasures.Controls.Add(Me.txtMeasIPrimary)
        Me.gboMeasures.Controls.Add(Me.chkMeasVManualInput)
        Me.gboMeasures.Controls.Add(Me.lblMeasIPrimary)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondary)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 0)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(681, 102)
        Me.gboMeasures.TabIndex = 3
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures"
        '
        'txtMeasVSecondaryAngle
        '
        Me.txtMeasVSecondaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondaryAngle.Enabled = False
        Me.txtMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondaryAngle.Location = New System.Drawing.Point(486, 26)
        Me.txtMeasVSecondaryAngle.Name = "txtMeasVSecondaryAngle"
        Me.txtMeasVSecondaryAngle.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondaryAngle.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondaryAngle.PT_CtrlBlinkTime = 300
        Me.txtMeasVSecondaryAngle.PT_CtrlEnableBlink = False
        Me.txtMeasVSecondaryAngle.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVSecondaryAngle.PT_CtrlHasFocus = False
        Me.txtMeasVSecondaryAngle.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVSecondaryAngle.PT_Multiplier = 1.0R
        Me.txtMeasVSecondaryAngle.PT_ShowBackground = True
        Me.txtMeasVSecondaryAngle.PT_ShowBtnCopy = False
        Me.txtMeasVSecondaryAngle.PT_SourceValue = 0.0R
        Me.txtMeasVSecondaryAngle.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVSecondaryAngle.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVSecondaryAngle.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondaryAngle.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondaryAngle.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondaryAngle.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVSecondaryAngle.PT_TxtFormatPrecision = 3
        Me.txtMeasVSecondaryAngle.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVSecondaryAngle.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVSecondaryAngle.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVSecondaryAngle.PT_TxtMinValue = -999999.0R
        Me.txtMeasVSecondaryAngle.PT_TxtPrecision = 3
        Me.txtMeasVSecondaryAngle.PT_TxtReadOnly = False
        Me.txtMeasVSecondaryAngle.PT_TxtUnitsText = "°"
        Me.txtMeasVSecondaryAngle.PT_TxtValue = 0.0R
        Me.txtMeasVSecondaryAngle.Size = New System.Drawing.Size(141, 28)
        Me.txtMeasVSecondaryAngle.TabIndex = 27
        '
        'lblMeasVSecondaryAngle
        '
        Me.lblMeasVSecondaryAngle.AutoSize = True
        Me.lblMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondaryAngle.Location = New System.Drawing.Point(340, 31)
        Me.lblMeasVSecondaryAngle.Name = "lblMeasVSecondaryAngle"
        Me.lblMeasVSecondaryAngle.Size = New System.Drawing.Size(15, 14)
        Me.lblMeasVSecondaryAngle.TabIndex = 26
        Me.lblMeasVSecondaryAngle.Text = "f:"
        '
        'txtMeasVSecondary
        '
        Me.txtMeasVSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondary.Enabled = False
        Me.txtMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondary.Location = New System.Drawing.Point(168, 60)
        Me.txtMeasVSecondary.Name = "txtMeasVSecondary"
        Me.txtMeasVSecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondary.PT_CtrlBlinkTime = 300
        Me.txtMeasVSecondary.PT_CtrlEnableBlink = False
        Me.txtMeasVSecondary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVSecondary.PT_CtrlHasFocus = False
        Me.txtMeasVSecondary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVSecondary.PT_Multiplier = 1.0R
        Me.txtMeasVSecondary.PT_ShowBackground = True
        Me.txtMeasVSecondary.PT_ShowBtnCopy = False
        Me.txtMeasVSecondary.PT_SourceValue = 0.0R
        Me.txtMeasVSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVSecondary.PT_TxtFormatPrecision = 3
        Me.txtMeasVSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVSecondary.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVSecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasVSecondary.PT_TxtPrecision = 3
        Me.txtMeasVSecondary.PT_TxtReadOnly = False
        Me.txtMeasVSecondary.PT_TxtUnitsText = "V"
        Me.txtMeasVSecondary.PT_TxtValue = 220.0R
        Me.txtMeasVSecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVSecondary.TabIndex = 15
        '
        'txtMeasIPrimary
        '
        Me.txtMeasIPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasIPrimary.Enabled = False
        Me.txtMeasIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasIPrimary.Location = New System.Drawing.Point(168, 26)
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
        Me.txtMeasIPrimary.PT_TxtValue = 25.0R
        Me.txtMeasIPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasIPrimary.TabIndex = 14
        '
        'chkMeasVManualInput
        '
        Me.chkMeasVManualInput.AutoSize = True
        Me.chkMeasVManualInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMeasVManualInput.Location = New System.Drawing.Point(340, 63)
        Me.chkMeasVManualInput.Name = "chkMeasVManualInput"
        Me.chkMeasVManualInput.Size = New System.Drawing.Size(107, 18)
        Me.chkMeasVManualInput.TabIndex = 2
        Me.chkMeasVManualInput.Text = "Manual reading"
        Me.chkMeasVManualInput.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkMeasVManualInput.UseVisualStyleBackColor = True
        '
        'lblMeasIPrimary
        '
        Me.lblMeasIPrimary.AutoSize = True
        Me.lblMeasIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasIPrimary.Location = New System.Drawing.Point(9, 30)
        Me.lblMeasIPrimary.Name = "lblMeasIPrimary"
        Me.lblMeasIPrimary.Size = New System.Drawing.Size(94, 14)
        Me.lblMeasIPrimary.TabIndex = 4
        Me.lblMeasIPrimary.Text = "Primary current:"
        '
        'lblMeasVSecondary
        '
        Me.lblMeasVSecondary.AutoSize = True
        Me.lblMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondary.Location = New System.Drawing.Point(9, 64)
        Me.lblMeasVSecondary.Name = "lblMeasVSecondary"
        Me.lblMeasVSecondary.Size = New System.Drawing.Size(112, 14)
        Me.lblMeasVSecondary.TabIndex = 0
        Me.lblMeasVSecondary.Text = "Secondary voltage:"
        '
        'tbStabilityTest
        '
        Me.tbStabilityTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.tbStabilityTest.Controls.Add(Me.TabControlEx2)
        Me.tbStabilityTest.Location = New System.Drawing.Point(4, 23)
        Me.tbStabilityTest.Name = "tbStabilityTest"
        Me.tbStabilityTest.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStabilityTest.Size = New System.Drawing.Size(677, 228)
        Me.tbStabilityTest.TabIndex = 1
        Me.tbStabilityTest.Text = "Stability Test"
        '
        'TabControlEx2
        '
        Animation2.AnimateOnlyDifferences = False
        Animation2.BlindCoeff = CType(resources.GetObject("Animation2.BlindCoeff"), System.Drawing.PointF)
        Animation2.LeafCoeff = 0!
        Animation2.MaxTime = 1.0!
        Animation2.MinTime = 0!
        Animation2.MosaicCoeff = CType(resources.GetObject("Animation2.MosaicCoeff"), System.Drawing.PointF)
        Animation2.MosaicShift = CType(resources.GetObject("Animation2.MosaicShift"), System.Drawing.PointF)
        Animation2.MosaicSize = 0
        Animation2.Padding = New System.Windows.Forms.Padding(0)
        Animation2.RotateCoeff = 0!
        Animation2.RotateLimit = 0!
        Animation2.ScaleCoeff = CType(resources.GetObject("Animation2.ScaleCoeff"), System.Drawing.PointF)
        Animation2.SlideCoeff = CType(resources.GetObject("Animation2.SlideCoeff"), System.Drawing.PointF)
        Animation2.TimeCoeff = 1.0!
        Animation2.TransparencyCoeff = 0!
        Me.TabControlEx2.Animation = Animation2
        Me.TabControlEx2.Controls.Add(Me.tbResultGrid)
        Me.TabControlEx2.Controls.Add(Me.tbGraphs)
        Me.TabControlEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlEx2.Location = New System.Drawing.Point(3, 3)
        Me.TabControlEx2.Name = "TabControlEx2"
        Me.TabControlEx2.SelectedIndex = 0
        Me.TabControlEx2.Size = New System.Drawing.Size(671, 222)
        Me.TabControlEx2.TabIndex = 0
        '
        'tbResultGrid
        '
        Me.tbResultGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.tbResultGrid.Controls.Add(Me.griMeasures)
        Me.tbResultGrid.Location = New System.Drawing.Point(4, 23)
        Me.tbResultGrid.Name = "tbResultGrid"
        Me.tbResultGrid.Padding = New System.Windows.Forms.Padding(3)
        Me.tbResultGrid.Size = New System.Drawing.Size(663, 195)
        Me.tbResultGrid.TabIndex = 0
        Me.tbResultGrid.Text = "Measures"
        '
        'griMeasures
        '
        Me.griMeasures.AllowUserToAddRows = False
        Me.griMeasures.AllowUserToDeleteRows = False
        Me.griMeasures.AllowUserToResizeColumns = False
        Me.griMeasures.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.griMeasures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griMeasures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMeasExecuted, Me.colMeasNumber, Me.colMeasTestTime, Me.colMeasTestCurrent, Me.colMeasTestFreq, Me.colMeasPrimaryCurrent, Me.colMeasVsec, Me.colMeasPhiVSec, Me.colMeasRatio, Me.colMeasErrorV, Me.colMeasPolarity, Me.colMeasEvaluated})
        Me.griMeasures.ContextMenuStrip = Me.ctxMenuTest
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griMeasures.DefaultCellStyle = DataGridViewCellStyle7
        Me.griMeasures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griMeasures.Location = New System.Drawing.Point(3, 3)
        Me.griMeasures.Name = "griMeasures"
        Me.griMeasures.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.griMeasures.RowHeadersVisible = False
        Me.griMeasures.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.griMeasures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griMeasures.Size = New System.Drawing.Size(657, 189)
        Me.griMeasures.TabIndex = 2
        '
        'colMeasExecuted
        '
        Me.colMeasExecuted.DataPropertyName = "colMeasExecuted"
        Me.colMeasExecuted.HeaderText = ""
        Me.colMeasExecuted.Name = "colMeasExecuted"
        Me.colMeasExecuted.ReadOnly = True
        Me.colMeasExecuted.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMeasExecuted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colMeasExecuted.Width = 24
        '
        'colMeasNumber
        '
        Me.colMeasNumber.DataPropertyName = "colMeasNumber"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMeasNumber.DefaultCellStyle = DataGridViewCellStyle9
        Me.colMeasNumber.HeaderText = "#"
        Me.colMeasNumber.Name = "colMeasNumber"
        Me.colMeasNumber.ReadOnly = True
        Me.colMeasNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMeasNumber.Width = 40
        '
        'colMeasTestTime
        '
        Me.colMeasTestTime.DataPropertyName = "colMeasTestTime"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasTestTime.DefaultCellStyle = DataGridViewCellStyle10
        Me.colMeasTestTime.HeaderText = "Test t [s]"
        Me.colMeasTestTime.Name = "colMeasTestTime"
        Me.colMeasTestTime.ReadOnly = True
        Me.colMeasTestTime.Width = 80
        '
        'colMeasTestCurrent
        '
        Me.colMeasTestCurrent.DataPropertyName = "colMeasTestCurrent"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasTestCurrent.DefaultCellStyle = DataGridViewCellStyle11
        Me.colMeasTestCurrent.HeaderText = "Test I [A]"
        Me.colMeasTestCurrent.Name = "colMeasTestCurrent"
        Me.colMeasTestCurrent.ReadOnly = True
        Me.colMeasTestCurrent.Width = 80
        '
        'colMeasTestFreq
        '
        Me.colMeasTestFreq.DataPropertyName = "colMeasTestFreq"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasTestFreq.DefaultCellStyle = DataGridViewCellStyle12
        Me.colMeasTestFreq.HeaderText = "Test f [Hz]"
        Me.colMeasTestFreq.Name = "colMeasTestFreq"
        Me.colMeasTestFreq.ReadOnly = True
        Me.colMeasTestFreq.Width = 80
        '
        'colMeasPrimaryCurrent
        '
        Me.colMeasPrimaryCurrent.DataPropertyName = "colMeasPrimaryCurrent"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasPrimaryCurrent.DefaultCellStyle = DataGridViewCellStyle13
        Me.colMeasPrimaryCurrent.HeaderText = "Iprim [A]"
        Me.colMeasPrimaryCurrent.Name = "colMeasPrimaryCurrent"
        Me.colMeasPrimaryCurrent.ReadOnly = True
        Me.colMeasPrimaryCurrent.Width = 80
        '
        'colMeasVsec
        '
        Me.colMeasVsec.DataPropertyName = "colMeasVsec"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasVsec.DefaultCellStyle = DataGridViewCellStyle14
        Me.colMeasVsec.HeaderText = "Vsec [V]"
        Me.colMeasVsec.Name = "colMeasVsec"
        Me.colMeasVsec.ReadOnly = True
        Me.colMeasVsec.Width = 80
        '
        'colMeasPhiVSec
        '
        Me.colMeasPhiVSec.DataPropertyName = "colMeasPhiVSec"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasPhiVSec.DefaultCellStyle = DataGridViewCellStyle15
        Me.colMeasPhiVSec.HeaderText = "Φ Vsec [°]"
        Me.colMeasPhiVSec.Name = "colMeasPhiVSec"
        Me.colMeasPhiVSec.ReadOnly = True
        Me.colMeasPhiVSec.Width = 80
        '
        'colMeasRatio
        '
        Me.colMeasRatio.DataPropertyName = "colMeasRatio"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasRatio.DefaultCellStyle = DataGridViewCellStyle16
        Me.colMeasRatio.HeaderText = "Ratio"
        Me.colMeasRatio.Name = "colMeasRatio"
        Me.colMeasRatio.ReadOnly = True
        Me.colMeasRatio.Width = 110
        '
        'colMeasErrorV
        '
        Me.colMeasErrorV.DataPropertyName = "colMeasErrorV"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasErrorV.DefaultCellStyle = DataGridViewCellStyle2
        Me.colMeasErrorV.HeaderText = "Error V [%]"
        Me.colMeasErrorV.Name = "colMeasErrorV"
        Me.colMeasErrorV.ReadOnly = True
        Me.colMeasErrorV.Width = 80
        '
        'colMeasPolarity
        '
        Me.colMeasPolarity.DataPropertyName = "colMeasPolarity"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasPolarity.DefaultCellStyle = DataGridViewCellStyle3
        Me.colMeasPolarity.HeaderText = "Polarity"
        Me.colMeasPolarity.Name = "colMeasPolarity"
        Me.colMeasPolarity.ReadOnly = True
        Me.colMeasPolarity.Width = 80
        '
        'colMeasEvaluated
        '
        Me.colMeasEvaluated.DataPropertyName = "colMeasEvaluated"
        Me.colMeasEvaluated.HeaderText = ""
        Me.colMeasEvaluated.Name = "colMeasEvaluated"
        Me.colMeasEvaluated.ReadOnly = True
        Me.colMeasEvaluated.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMeasEvaluated.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colMeasEvaluated.Width = 24
        '
        'ctxMenuTest
        '
        Me.ctxMenuTest.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxMenuTestAdd, Me.ctxMenuTestRemove, Me.ctxMenuTestEvaluate, Me.ctxMenuTestClear})
        Me.ctxMenuTest.Name = "ctxMenuTest"
        Me.ctxMenuTest.Size = New System.Drawing.Size(119, 92)
        '
        'ctxMenuTestAdd
        '
        Me.ctxMenuTestAdd.Name = "ctxMenuTestAdd"
        Me.ctxMenuTestAdd.Size = New System.Drawing.Size(118, 22)
        Me.ctxMenuTestAdd.Text = "Add"
        '
        'ctxMenuTestRemove
        '
        Me.ctxMenuTestRemove.Name = "ctxMenuTestRemove"
        Me.ctxMenuTestRemove.Size = New System.Drawing.Size(118, 22)
        Me.ctxMenuTestRemove.Text = "Remove"
        '
        'ctxMenuTestEvaluate
        '
        Me.ctxMenuTestEvaluate.Name = "ctxMenuTestEvaluate"
        Me.ctxMenuTestEvaluate.Size = New System.Drawing.Size(118, 22)
        Me.ctxMenuTestEvaluate.Text = "Evaluate"
        '
        'ctxMenuTestClear
        '
        Me.ctxMenuTestClear.Name = "ctxMenuTestClear"
        Me.ctxMenuTestClear.Size = New System.Drawing.Size(118, 22)
        Me.ctxMenuTestClear.Text = "Clear"
        '
        'tbGraphs
        '
        Me.tbGraphs.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.tbGraphs.Controls.Add(Me.chartRogowsky)
        Me.tbGraphs.Controls.Add(Me.cmbGraphYAxis)
        Me.tbGraphs.Location = New System.Drawing.Point(4, 23)
        Me.tbGraphs.Name = "tbGraphs"
        Me.tbGraphs.Padding = New System.Windows.Forms.Padding(3)
        Me.tbGraphs.Size = New System.Drawing.Size(663, 195)
        Me.tbGraphs.TabIndex = 1
        Me.tbGraphs.Text = "Graphs"
        '
        'chartRogowsky
        '
        Me.chartRogowsky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chartRogowsky.LegendBackColor = System.Drawing.Color.White
        Me.chartRogowsky.LegendSize = 60
        Me.chartRogowsky.LegendVisible = False
        Me.chartRogowsky.Location = New System.Drawing.Point(109, 3)
        Me.chartRogowsky.Name = "chartRogowsky"
        Me.chartRogowsky.SelectionMode = False
        Me.chartRogowsky.Size = New System.Drawing.Size(551, 203)
        Me.chartRogowsky.TabIndex = 18
        '
        'cmbGraphYAxis
        '
        Me.cmbGraphYAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGraphYAxis.FormattingEnabled = True
        Me.cmbGraphYAxis.Location = New System.Drawing.Point(3, 6)
        Me.cmbGraphYAxis.Name = "cmbGraphYAxis"
        Me.cmbGraphYAxis.Size = New System.Drawing.Size(100, 22)
        Me.cmbGraphYAxis.TabIndex = 17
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
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnKeepValues)
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(682, 75)
        Me.Panel2.TabIndex = 40
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(343, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(80, 75)
        Me.btnKeepValues.TabIndex = 46
        Me.btnKeepValues.Text = "Keep Values"
        Me.btnKeepValues.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKeepValues.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(513, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 45
        Me.btnClear.Text = "Clear result"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"), System.Drawing.Image)
        Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEvaluate.Location = New System.Drawing.Point(427, 0)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
        Me.btnEvaluate.TabIndex = 44
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(605, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
        Me.UcFlash1.TabIndex = 43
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
        Me.btnRemoveTap.Text = "Remove from test plan"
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
        Me.btnAddTap.Text = "Add to test plan"
        Me.btnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddTap.UseVisualStyleBackColor = True
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(258, 113)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(108, 18)
        Me.chkAuto.TabIndex = 41
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 2
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 47
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(524, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 46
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
        Me.lblHeader.Size = New System.Drawing.Size(685, 24)
        Me.lblHeader.TabIndex = 48
        Me.lblHeader.Text = "CTs - Ratio Rogowski Coil"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 106)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 50
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'gridImagesExecuted
        '
        Me.gridImagesExecuted.ImageStream = CType(resources.GetObject("gridImagesExecuted.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.gridImagesExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.gridImagesExecuted.Images.SetKeyName(0, "CheckBoxOff.png")
        Me.gridImagesExecuted.Images.SetKeyName(1, "CheckBoxDisabled.png")
        Me.gridImagesExecuted.Images.SetKeyName(2, "CheckBoxOn.png")
        Me.gridImagesExecuted.Images.SetKeyName(3, "CheckBoxUndetermined.png")
        '
        'gridImagesEvaluated
        '
        Me.gridImagesEvaluated.ImageStream = CType(resources.GetObject("gridImagesEvaluated.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.gridImagesEvaluated.TransparentColor = System.Drawing.Color.Transparent
        Me.gridImagesEvaluated.Images.SetKeyName(0, "Thumb_GREY.bmp")
        Me.gridImagesEvaluated.Images.SetKeyName(1, "Thumb_GREEN.bmp")
        Me.gridImagesEvaluated.Images.SetKeyName(2, "Thumb_YELLOW.bmp")
        Me.gridImagesEvaluated.Images.SetKeyName(3, "Thumb_RED.bmp")
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.Location = New System.Drawing.Point(38, 106)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(100, 32)
        Me.btnExportExcel.TabIndex = 63
        Me.btnExportExcel.Text = "Export Excel"
        Me.btnExportExcel.UseVisualStyleBackColor = True
        '
        'ucCTRogowski
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.btnExportExcel)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PnlCTRogowski)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTRogowski"
        Me.Size = New System.Drawing.Size(685, 564)
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.PnlCTRogowski.ResumeLayout(False)
        Me.tabMeasures.ResumeLayout(False)
        Me.tbSingleTest.ResumeLayout(False)
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.tbStabilityTest.ResumeLayout(False)
        Me.TabControlEx2.ResumeLayout(False)
        Me.tbResultGrid.ResumeLayout(False)
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenuTest.ResumeLayout(False)
        Me.tbGraphs.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
