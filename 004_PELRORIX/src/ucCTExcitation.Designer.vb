Partial Class ucCTExcitation
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTExcitation))
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim Animation2 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Animation3 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbTaps = New DPFormLibraryNS.FlatComboBox()
        Me.lblTaps = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlCTExcitation = New System.Windows.Forms.Panel()
        Me.gboLimits = New System.Windows.Forms.GroupBox()
        Me.txtTestVmax = New Ext_Controls.Ext_Textbox()
        Me.txtTestImax = New Ext_Controls.Ext_Textbox()
        Me.lblTestVmax = New System.Windows.Forms.Label()
        Me.lblTestImax = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.lblTestVoltage = New System.Windows.Forms.Label()
        Me.txtTestVoltage = New Ext_Controls.Ext_Textbox()
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResIAtVKnee = New Ext_Controls.Ext_Textbox()
        Me.lblResIAtVKnee = New System.Windows.Forms.Label()
        Me.txtResVKnee = New Ext_Controls.Ext_Textbox()
        Me.txtResIKnee = New Ext_Controls.Ext_Textbox()
        Me.lblResIKnee = New System.Windows.Forms.Label()
        Me.lblResVKnee = New System.Windows.Forms.Label()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomVKnee = New Ext_Controls.Ext_Textbox()
        Me.txtNomIKnee = New Ext_Controls.Ext_Textbox()
        Me.lblNomIKnee = New System.Windows.Forms.Label()
        Me.lblNomVKnee = New System.Windows.Forms.Label()
        Me.lblNomMethod = New System.Windows.Forms.Label()
        Me.cmbNomMethod = New DPFormLibraryNS.FlatComboBox()
        Me.tbcTestMode = New DPFormLibraryNS.TabControlEx()
        Me.tbpGraphMode = New System.Windows.Forms.TabPage()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.btnAddPoint = New System.Windows.Forms.Button()
        Me.txtMeasVoltage = New Ext_Controls.Ext_Textbox()
        Me.txtMeasCurrent = New Ext_Controls.Ext_Textbox()
        Me.lblMeasVoltage = New System.Windows.Forms.Label()
        Me.lblMeasCurrent = New System.Windows.Forms.Label()
        Me.tbcGraphMode = New DPFormLibraryNS.TabControlEx()
        Me.tbp1 = New System.Windows.Forms.TabPage()
        Me.chartModeGraph = New CustomChart.CustomChart()
        Me.ctxMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbp2 = New System.Windows.Forms.TabPage()
        Me.griModeGraph = New System.Windows.Forms.DataGridView()
        Me.colMGNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGraphExecuted = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colMGVmeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMGImeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStripDeleteItem = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbpTableMode = New System.Windows.Forms.TabPage()
        Me.tbcTableMode = New DPFormLibraryNS.TabControlEx()
        Me.tbp3 = New System.Windows.Forms.TabPage()
        Me.chkResErr100 = New System.Windows.Forms.CheckBox()
        Me.griModeTable = New System.Windows.Forms.DataGridView()
        Me.colMTNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExecuted = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colMTVNom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMTINom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMTVMeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMTImeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMTErr100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxMenuTable = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxMenuTableAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuTableRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuTableClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbp4 = New System.Windows.Forms.TabPage()
        Me.chartModeTable = New CustomChart.CustomChart()
        Me.btnExportBMP = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.BtnRemoveTap = New System.Windows.Forms.Button()
        Me.BtnStop = New System.Windows.Forms.Button()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.BtnAddTap = New System.Windows.Forms.Button()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.imgTableModeExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.chkDrawAll = New System.Windows.Forms.CheckBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.pnlCTExcitation.SuspendLayout()
        Me.gboLimits.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.tbcTestMode.SuspendLayout()
        Me.tbpGraphMode.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.tbcGraphMode.SuspendLayout()
        Me.tbp1.SuspendLayout()
        Me.ctxMenuStrip1.SuspendLayout()
        Me.tbp2.SuspendLayout()
        CType(Me.griModeGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripDeleteItem.SuspendLayout()
        Me.tbpTableMode.SuspendLayout()
        Me.tbcTableMode.SuspendLayout()
        Me.tbp3.SuspendLayout()
        CType(Me.griModeTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenuTable.SuspendLayout()
        Me.tbp4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTaps
        '
        Me.cmbTaps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaps.FormattingEnabled = True
        Me.cmbTaps.Location = New System.Drawing.Point(81, 114)
        Me.cmbTaps.Name = "cmbTaps"
        Me.cmbTaps.Size = New System.Drawing.Size(139, 30)
        Me.cmbTaps.TabIndex = 1
        '
        'lblTaps
        '
        Me.lblTaps.AutoSize = True
        Me.lblTaps.Location = New System.Drawing.Point(47, 117)
        Me.lblTaps.Name = "lblTaps"
        Me.lblTaps.Size = New System.Drawing.Size(40, 22)
        Me.lblTaps.TabIndex = 0
        Me.lblTaps.Text = "Tap"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Graphs32.ico")
        Me.ImageList1.Images.SetKeyName(1, "Results32.ico")
        '
        'pnlCTExcitation
        '
        Me.pnlCTExcitation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCTExcitation.Controls.Add(Me.gboLimits)
        Me.pnlCTExcitation.Controls.Add(Me.gboTestValues)
        Me.pnlCTExcitation.Controls.Add(Me.gboResults)
        Me.pnlCTExcitation.Controls.Add(Me.gboNominal)
        Me.pnlCTExcitation.Controls.Add(Me.tbcTestMode)
        Me.pnlCTExcitation.Location = New System.Drawing.Point(0, 144)
        Me.pnlCTExcitation.Name = "pnlCTExcitation"
        Me.pnlCTExcitation.Size = New System.Drawing.Size(1024, 457)
        Me.pnlCTExcitation.TabIndex = 2
        '
        'gboLimits
        '
        Me.gboLimits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gboLimits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboLimits.Controls.Add(Me.txtTestVmax)
        Me.gboLimits.Controls.Add(Me.txtTestImax)
        Me.gboLimits.Controls.Add(Me.lblTestVmax)
        Me.gboLimits.Controls.Add(Me.lblTestImax)
        Me.gboLimits.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboLimits.Location = New System.Drawing.Point(0, 350)
        Me.gboLimits.Name = "gboLimits"
        Me.gboLimits.Size = New System.Drawing.Size(247, 106)
        Me.gboLimits.TabIndex = 38
        Me.gboLimits.TabStop = False
        Me.gboLimits.Text = " Limits"
        '
        'txtTestVmax
        '
        Me.txtTestVmax.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVmax.Location = New System.Drawing.Point(124, 26)
        Me.txtTestVmax.Name = "txtTestVmax"
        Me.txtTestVmax.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestVmax.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestVmax.PT_CtrlBlinkTime = 300
        Me.txtTestVmax.PT_CtrlEnableBlink = False
        Me.txtTestVmax.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestVmax.PT_CtrlHasFocus = False
        Me.txtTestVmax.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestVmax.PT_Multiplier = 1.0R
        Me.txtTestVmax.PT_ShowBackground = True
        Me.txtTestVmax.PT_ShowBtnCopy = False
        Me.txtTestVmax.PT_SourceValue = 10.0R
        Me.txtTestVmax.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestVmax.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestVmax.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestVmax.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestVmax.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVmax.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestVmax.PT_TxtFormatPrecision = 1
        Me.txtTestVmax.PT_TxtIncStepsBig = 1.0R
        Me.txtTestVmax.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestVmax.PT_TxtMaxValue = 2000.0R
        Me.txtTestVmax.PT_TxtMinValue = 10.0R
        Me.txtTestVmax.PT_TxtPrecision = 1
        Me.txtTestVmax.PT_TxtReadOnly = False
        Me.txtTestVmax.PT_TxtUnitsText = "V"
        Me.txtTestVmax.PT_TxtValue = 10.0R
        Me.txtTestVmax.Size = New System.Drawing.Size(100, 28)
        Me.txtTestVmax.TabIndex = 1
        '
        'txtTestImax
        '
        Me.txtTestImax.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestImax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestImax.Location = New System.Drawing.Point(124, 60)
        Me.txtTestImax.Name = "txtTestImax"
        Me.txtTestImax.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestImax.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestImax.PT_CtrlBlinkTime = 300
        Me.txtTestImax.PT_CtrlEnableBlink = False
        Me.txtTestImax.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestImax.PT_CtrlHasFocus = False
        Me.txtTestImax.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestImax.PT_Multiplier = 1.0R
        Me.txtTestImax.PT_ShowBackground = True
        Me.txtTestImax.PT_ShowBtnCopy = False
        Me.txtTestImax.PT_SourceValue = 0.0R
        Me.txtTestImax.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestImax.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestImax.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestImax.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestImax.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestImax.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestImax.PT_TxtFormatPrecision = 1
        Me.txtTestImax.PT_TxtIncStepsBig = 1.0R
        Me.txtTestImax.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestImax.PT_TxtMaxValue = 5.0R
        Me.txtTestImax.PT_TxtMinValue = 0.0R
        Me.txtTestImax.PT_TxtPrecision = 1
        Me.txtTestImax.PT_TxtReadOnly = False
        Me.txtTestImax.PT_TxtUnitsText = "A"
        Me.txtTestImax.PT_TxtValue = 0.0R
        Me.txtTestImax.Size = New System.Drawing.Size(100, 28)
        Me.txtTestImax.TabIndex = 3
        '
        'lblTestVmax
        '
        Me.lblTestVmax.AutoSize = True
        Me.lblTestVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestVmax.Location = New System.Drawing.Point(9, 30)
        Me.lblTestVmax.Name = "lblTestVmax"
        Me.lblTestVmax.Size = New System.Drawing.Size(65, 22)
        Me.lblTestVmax.TabIndex = 0
        Me.lblTestVmax.Text = "V Max:"
        '
        'lblTestImax
        '
        Me.lblTestImax.AutoSize = True
        Me.lblTestImax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestImax.Location = New System.Drawing.Point(9, 65)
        Me.lblTestImax.Name = "lblTestImax"
        Me.lblTestImax.Size = New System.Drawing.Size(61, 22)
        Me.lblTestImax.TabIndex = 2
        Me.lblTestImax.Text = "I Max:"
        '
        'gboTestValues
        '
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.lblTestVoltage)
        Me.gboTestValues.Controls.Add(Me.txtTestVoltage)
        Me.gboTestValues.Controls.Add(Me.txtTestFrequency)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(0, 249)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(247, 101)
        Me.gboTestValues.TabIndex = 37
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values"
        '
        'lblTestVoltage
        '
        Me.lblTestVoltage.AutoSize = True
        Me.lblTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestVoltage.Location = New System.Drawing.Point(9, 25)
        Me.lblTestVoltage.Name = "lblTestVoltage"
        Me.lblTestVoltage.Size = New System.Drawing.Size(75, 22)
        Me.lblTestVoltage.TabIndex = 0
        Me.lblTestVoltage.Text = "Voltage:"
        '
        'txtTestVoltage
        '
        Me.txtTestVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVoltage.Location = New System.Drawing.Point(125, 21)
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
        Me.txtTestVoltage.PT_TxtFormatPrecision = 2
        Me.txtTestVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtTestVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestVoltage.PT_TxtMaxValue = 2000.0R
        Me.txtTestVoltage.PT_TxtMinValue = 0.0R
        Me.txtTestVoltage.PT_TxtPrecision = 1
        Me.txtTestVoltage.PT_TxtReadOnly = False
        Me.txtTestVoltage.PT_TxtUnitsText = "V"
        Me.txtTestVoltage.PT_TxtValue = 0.0R
        Me.txtTestVoltage.Size = New System.Drawing.Size(100, 28)
        Me.txtTestVoltage.TabIndex = 1
        '
        'txtTestFrequency
        '
        Me.txtTestFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestFrequency.Location = New System.Drawing.Point(125, 55)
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
        Me.txtTestFrequency.PT_TxtValue = 15.0R
        Me.txtTestFrequency.Size = New System.Drawing.Size(100, 28)
        Me.txtTestFrequency.TabIndex = 3
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(9, 60)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(96, 22)
        Me.lblTestFrequency.TabIndex = 2
        Me.lblTestFrequency.Text = "Frequency:"
        '
        'gboResults
        '
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResIAtVKnee)
        Me.gboResults.Controls.Add(Me.lblResIAtVKnee)
        Me.gboResults.Controls.Add(Me.txtResVKnee)
        Me.gboResults.Controls.Add(Me.txtResIKnee)
        Me.gboResults.Controls.Add(Me.lblResIKnee)
        Me.gboResults.Controls.Add(Me.lblResVKnee)
        Me.gboResults.Enabled = False
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 121)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(247, 128)
        Me.gboResults.TabIndex = 36
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results "
        '
        'txtResIAtVKnee
        '
        Me.txtResIAtVKnee.BackColor = System.Drawing.SystemColors.Control
        Me.txtResIAtVKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResIAtVKnee.Location = New System.Drawing.Point(125, 94)
        Me.txtResIAtVKnee.Name = "txtResIAtVKnee"
        Me.txtResIAtVKnee.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResIAtVKnee.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResIAtVKnee.PT_CtrlBlinkTime = 300
        Me.txtResIAtVKnee.PT_CtrlEnableBlink = False
        Me.txtResIAtVKnee.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResIAtVKnee.PT_CtrlHasFocus = False
        Me.txtResIAtVKnee.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResIAtVKnee.PT_Multiplier = 1.0R
        Me.txtResIAtVKnee.PT_ShowBackground = True
        Me.txtResIAtVKnee.PT_ShowBtnCopy = False
        Me.txtResIAtVKnee.PT_SourceValue = 0.0R
        Me.txtResIAtVKnee.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResIAtVKnee.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResIAtVKnee.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResIAtVKnee.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResIAtVKnee.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResIAtVKnee.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResIAtVKnee.PT_TxtFormatPrecision = 3
        Me.txtResIAtVKnee.PT_TxtIncStepsBig = 1.0R
        Me.txtResIAtVKnee.PT_TxtIncStepsLittle = 0.1R
        Me.txtResIAtVKnee.PT_TxtMaxValue = 999999.0R
        Me.txtResIAtVKnee.PT_TxtMinValue = 0.0R
        Me.txtResIAtVKnee.PT_TxtPrecision = 3
        Me.txtResIAtVKnee.PT_TxtReadOnly = False
        Me.txtResIAtVKnee.PT_TxtUnitsText = "A"
        Me.txtResIAtVKnee.PT_TxtValue = 0.0R
        Me.txtResIAtVKnee.Size = New System.Drawing.Size(100, 28)
        Me.txtResIAtVKnee.TabIndex = 5
        '
        'lblResIAtVKnee
        '
        Me.lblResIAtVKnee.AutoSize = True
        Me.lblResIAtVKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResIAtVKnee.Location = New System.Drawing.Point(9, 99)
        Me.lblResIAtVKnee.Name = "lblResIAtVKnee"
        Me.lblResIAtVKnee.Size = New System.Drawing.Size(92, 22)
        Me.lblResIAtVKnee.TabIndex = 4
        Me.lblResIAtVKnee.Text = "Ie @ VKn:"
        '
        'txtResVKnee
        '
        Me.txtResVKnee.BackColor = System.Drawing.SystemColors.Control
        Me.txtResVKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResVKnee.Location = New System.Drawing.Point(125, 25)
        Me.txtResVKnee.Name = "txtResVKnee"
        Me.txtResVKnee.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResVKnee.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResVKnee.PT_CtrlBlinkTime = 300
        Me.txtResVKnee.PT_CtrlEnableBlink = False
        Me.txtResVKnee.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResVKnee.PT_CtrlHasFocus = False
        Me.txtResVKnee.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResVKnee.PT_Multiplier = 1.0R
        Me.txtResVKnee.PT_ShowBackground = True
        Me.txtResVKnee.PT_ShowBtnCopy = False
        Me.txtResVKnee.PT_SourceValue = 0.0R
        Me.txtResVKnee.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResVKnee.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResVKnee.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResVKnee.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResVKnee.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResVKnee.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResVKnee.PT_TxtFormatPrecision = 3
        Me.txtResVKnee.PT_TxtIncStepsBig = 1.0R
        Me.txtResVKnee.PT_TxtIncStepsLittle = 0.1R
        Me.txtResVKnee.PT_TxtMaxValue = 999999.0R
        Me.txtResVKnee.PT_TxtMinValue = 0.0R
        Me.txtResVKnee.PT_TxtPrecision = 3
        Me.txtResVKnee.PT_TxtReadOnly = False
        Me.txtResVKnee.PT_TxtUnitsText = "V"
        Me.txtResVKnee.PT_TxtValue = 0.0R
        Me.txtResVKnee.Size = New System.Drawing.Size(100, 28)
        Me.txtResVKnee.TabIndex = 1
        '
        'txtResIKnee
        '
        Me.txtResIKnee.BackColor = System.Drawing.SystemColors.Control
        Me.txtResIKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResIKnee.Location = New System.Drawing.Point(125, 59)
        Me.txtResIKnee.Name = "txtResIKnee"
        Me.txtResIKnee.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResIKnee.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResIKnee.PT_CtrlBlinkTime = 300
        Me.txtResIKnee.PT_CtrlEnableBlink = False
        Me.txtResIKnee.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResIKnee.PT_CtrlHasFocus = False
        Me.txtResIKnee.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResIKnee.PT_Multiplier = 1.0R
        Me.txtResIKnee.PT_ShowBackground = True
        Me.txtResIKnee.PT_ShowBtnCopy = False
        Me.txtResIKnee.PT_SourceValue = 0.0R
        Me.txtResIKnee.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResIKnee.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResIKnee.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResIKnee.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResIKnee.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResIKnee.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResIKnee.PT_TxtFormatPrecision = 3
        Me.txtResIKnee.PT_TxtIncStepsBig = 1.0R
        Me.txtResIKnee.PT_TxtIncStepsLittle = 0.1R
        Me.txtResIKnee.PT_TxtMaxValue = 999999.0R
        Me.txtResIKnee.PT_TxtMinValue = 0.0R
        Me.txtResIKnee.PT_TxtPrecision = 3
        Me.txtResIKnee.PT_TxtReadOnly = False
        Me.txtResIKnee.PT_TxtUnitsText = "A"
        Me.txtResIKnee.PT_TxtValue = 0.0R
        Me.txtResIKnee.Size = New System.Drawing.Size(100, 28)
        Me.txtResIKnee.TabIndex = 3
        '
        'lblResIKnee
        '
        Me.lblResIKnee.AutoSize = True
        Me.lblResIKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResIKnee.Location = New System.Drawing.Point(9, 65)
        Me.lblResIKnee.Name = "lblResIKnee"
        Me.lblResIKnee.Size = New System.Drawing.Size(68, 22)
        Me.lblResIKnee.TabIndex = 2
        Me.lblResIKnee.Text = "I Knee:"
        '
        'lblResVKnee
        '
        Me.lblResVKnee.AutoSize = True
        Me.lblResVKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResVKnee.Location = New System.Drawing.Point(9, 30)
        Me.lblResVKnee.Name = "lblResVKnee"
        Me.lblResVKnee.Size = New System.Drawing.Size(72, 22)
        Me.lblResVKnee.TabIndex = 0
        Me.lblResVKnee.Text = "V Knee:"
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtNomVKnee)
        Me.gboNominal.Controls.Add(Me.txtNomIKnee)
        Me.gboNominal.Controls.Add(Me.lblNomIKnee)
        Me.gboNominal.Controls.Add(Me.lblNomVKnee)
        Me.gboNominal.Controls.Add(Me.lblNomMethod)
        Me.gboNominal.Controls.Add(Me.cmbNomMethod)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(247, 122)
        Me.gboNominal.TabIndex = 35
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal knee "
        '
        'txtNomVKnee
        '
        Me.txtNomVKnee.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomVKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVKnee.Location = New System.Drawing.Point(125, 52)
        Me.txtNomVKnee.Name = "txtNomVKnee"
        Me.txtNomVKnee.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomVKnee.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomVKnee.PT_CtrlBlinkTime = 300
        Me.txtNomVKnee.PT_CtrlEnableBlink = False
        Me.txtNomVKnee.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVKnee.PT_CtrlHasFocus = False
        Me.txtNomVKnee.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVKnee.PT_Multiplier = 1.0R
        Me.txtNomVKnee.PT_ShowBackground = True
        Me.txtNomVKnee.PT_ShowBtnCopy = False
        Me.txtNomVKnee.PT_SourceValue = 0.0R
        Me.txtNomVKnee.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomVKnee.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomVKnee.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomVKnee.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomVKnee.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVKnee.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomVKnee.PT_TxtFormatPrecision = 3
        Me.txtNomVKnee.PT_TxtIncStepsBig = 1.0R
        Me.txtNomVKnee.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomVKnee.PT_TxtMaxValue = 999999.0R
        Me.txtNomVKnee.PT_TxtMinValue = 0.0R
        Me.txtNomVKnee.PT_TxtPrecision = 3
        Me.txtNomVKnee.PT_TxtReadOnly = False
        Me.txtNomVKnee.PT_TxtUnitsText = "V"
        Me.txtNomVKnee.PT_TxtValue = 0.0R
        Me.txtNomVKnee.Size = New System.Drawing.Size(100, 28)
        Me.txtNomVKnee.TabIndex = 3
        '
        'txtNomIKnee
        '
        Me.txtNomIKnee.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomIKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIKnee.Location = New System.Drawing.Point(125, 86)
        Me.txtNomIKnee.Name = "txtNomIKnee"
        Me.txtNomIKnee.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomIKnee.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomIKnee.PT_CtrlBlinkTime = 300
        Me.txtNomIKnee.PT_CtrlEnableBlink = False
        Me.txtNomIKnee.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomIKnee.PT_CtrlHasFocus = False
        Me.txtNomIKnee.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomIKnee.PT_Multiplier = 1.0R
        Me.txtNomIKnee.PT_ShowBackground = True
        Me.txtNomIKnee.PT_ShowBtnCopy = False
        Me.txtNomIKnee.PT_SourceValue = 0.0R
        Me.txtNomIKnee.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomIKnee.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomIKnee.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomIKnee.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomIKnee.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIKnee.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomIKnee.PT_TxtFormatPrecision = 3
        Me.txtNomIKnee.PT_TxtIncStepsBig = 1.0R
        Me.txtNomIKnee.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomIKnee.PT_TxtMaxValue = 999999.0R
        Me.txtNomIKnee.PT_TxtMinValue = 0.0R
        Me.txtNomIKnee.PT_TxtPrecision = 3
        Me.txtNomIKnee.PT_TxtReadOnly = False
        Me.txtNomIKnee.PT_TxtUnitsText = "A"
        Me.txtNomIKnee.PT_TxtValue = 0.0R
        Me.txtNomIKnee.Size = New System.Drawing.Size(100, 28)
        Me.txtNomIKnee.TabIndex = 5
        '
        'lblNomIKnee
        '
        Me.lblNomIKnee.AutoSize = True
        Me.lblNomIKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIKnee.Location = New System.Drawing.Point(9, 90)
        Me.lblNomIKnee.Name = "lblNomIKnee"
        Me.lblNomIKnee.Size = New System.Drawing.Size(68, 22)
        Me.lblNomIKnee.TabIndex = 4
        Me.lblNomIKnee.Text = "I Knee:"
        '
        'lblNomVKnee
        '
        Me.lblNomVKnee.AutoSize = True
        Me.lblNomVKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomVKnee.Location = New System.Drawing.Point(9, 56)
        Me.lblNomVKnee.Name = "lblNomVKnee"
        Me.lblNomVKnee.Size = New System.Drawing.Size(72, 22)
        Me.lblNomVKnee.TabIndex = 2
        Me.lblNomVKnee.Text = "V Knee:"
        '
        'lblNomMethod
        '
        Me.lblNomMethod.AutoSize = True
        Me.lblNomMethod.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomMethod.Location = New System.Drawing.Point(9, 26)
        Me.lblNomMethod.Name = "lblNomMethod"
        Me.lblNomMethod.Size = New System.Drawing.Size(75, 22)
        Me.lblNomMethod.TabIndex = 0
        Me.lblNomMethod.Text = "Method:"
        '
        'cmbNomMethod
        '
        Me.cmbNomMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNomMethod.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNomMethod.FormattingEnabled = True
        Me.cmbNomMethod.Location = New System.Drawing.Point(125, 22)
        Me.cmbNomMethod.Name = "cmbNomMethod"
        Me.cmbNomMethod.Size = New System.Drawing.Size(100, 30)
        Me.cmbNomMethod.TabIndex = 1
        '
        'tbcTestMode
        '
        Me.tbcTestMode.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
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
        Me.tbcTestMode.Animation = Animation1
        Me.tbcTestMode.Controls.Add(Me.tbpGraphMode)
        Me.tbcTestMode.Controls.Add(Me.tbpTableMode)
        Me.tbcTestMode.Location = New System.Drawing.Point(244, 1)
        Me.tbcTestMode.Multiline = True
        Me.tbcTestMode.Name = "tbcTestMode"
        Me.tbcTestMode.SelectedIndex = 0
        Me.tbcTestMode.Size = New System.Drawing.Size(777, 455)
        Me.tbcTestMode.TabIndex = 34
        '
        'tbpGraphMode
        '
        Me.tbpGraphMode.Controls.Add(Me.gboMeasures)
        Me.tbpGraphMode.Controls.Add(Me.tbcGraphMode)
        Me.tbpGraphMode.Location = New System.Drawing.Point(4, 31)
        Me.tbpGraphMode.Name = "tbpGraphMode"
        Me.tbpGraphMode.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpGraphMode.Size = New System.Drawing.Size(769, 420)
        Me.tbpGraphMode.TabIndex = 0
        Me.tbpGraphMode.Text = "Graph test"
        Me.tbpGraphMode.UseVisualStyleBackColor = True
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.btnAddPoint)
        Me.gboMeasures.Controls.Add(Me.txtMeasVoltage)
        Me.gboMeasures.Controls.Add(Me.txtMeasCurrent)
        Me.gboMeasures.Controls.Add(Me.lblMeasVoltage)
        Me.gboMeasures.Controls.Add(Me.lblMeasCurrent)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(3, 3)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(763, 60)
        Me.gboMeasures.TabIndex = 5
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures "
        '
        'btnAddPoint
        '
        Me.btnAddPoint.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPoint.Location = New System.Drawing.Point(280, 22)
        Me.btnAddPoint.Name = "btnAddPoint"
        Me.btnAddPoint.Size = New System.Drawing.Size(35, 28)
        Me.btnAddPoint.TabIndex = 5
        Me.btnAddPoint.Text = "+"
        Me.btnAddPoint.UseVisualStyleBackColor = True
        '
        'txtMeasVoltage
        '
        Me.txtMeasVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltage.Location = New System.Drawing.Point(37, 22)
        Me.txtMeasVoltage.Name = "txtMeasVoltage"
        Me.txtMeasVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltage.PT_CtrlBlinkTime = 300
        Me.txtMeasVoltage.PT_CtrlEnableBlink = False
        Me.txtMeasVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVoltage.PT_CtrlHasFocus = False
        Me.txtMeasVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVoltage.PT_Multiplier = 1.0R
        Me.txtMeasVoltage.PT_ShowBackground = True
        Me.txtMeasVoltage.PT_ShowBtnCopy = False
        Me.txtMeasVoltage.PT_SourceValue = 0.0R
        Me.txtMeasVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVoltage.PT_TxtFormatPrecision = 3
        Me.txtMeasVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVoltage.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVoltage.PT_TxtMinValue = 0.0R
        Me.txtMeasVoltage.PT_TxtPrecision = 3
        Me.txtMeasVoltage.PT_TxtReadOnly = False
        Me.txtMeasVoltage.PT_TxtUnitsText = "V"
        Me.txtMeasVoltage.PT_TxtValue = 0.0R
        Me.txtMeasVoltage.Size = New System.Drawing.Size(100, 28)
        Me.txtMeasVoltage.TabIndex = 1
        '
        'txtMeasCurrent
        '
        Me.txtMeasCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrent.Enabled = False
        Me.txtMeasCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrent.Location = New System.Drawing.Point(174, 22)
        Me.txtMeasCurrent.Name = "txtMeasCurrent"
        Me.txtMeasCurrent.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrent.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrent.PT_CtrlBlinkTime = 300
        Me.txtMeasCurrent.PT_CtrlEnableBlink = False
        Me.txtMeasCurrent.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrent.PT_CtrlHasFocus = False
        Me.txtMeasCurrent.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrent.PT_Multiplier = 1.0R
        Me.txtMeasCurrent.PT_ShowBackground = True
        Me.txtMeasCurrent.PT_ShowBtnCopy = False
        Me.txtMeasCurrent.PT_SourceValue = 0.0R
        Me.txtMeasCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCurrent.PT_TxtFormatPrecision = 3
        Me.txtMeasCurrent.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasCurrent.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasCurrent.PT_TxtMaxValue = 999999.0R
        Me.txtMeasCurrent.PT_TxtMinValue = 0.0R
        Me.txtMeasCurrent.PT_TxtPrecision = 3
        Me.txtMeasCurrent.PT_TxtReadOnly = False
        Me.txtMeasCurrent.PT_TxtUnitsText = "A"
        Me.txtMeasCurrent.PT_TxtValue = 0.0R
        Me.txtMeasCurrent.Size = New System.Drawing.Size(100, 28)
        Me.txtMeasCurrent.TabIndex = 3
        '
        'lblMeasVoltage
        '
        Me.lblMeasVoltage.AutoSize = True
        Me.lblMeasVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVoltage.Location = New System.Drawing.Point(9, 27)
        Me.lblMeasVoltage.Name = "lblMeasVoltage"
        Me.lblMeasVoltage.Size = New System.Drawing.Size(27, 22)
        Me.lblMeasVoltage.TabIndex = 0
        Me.lblMeasVoltage.Text = "V:"
        '
        'lblMeasCurrent
        '
        Me.lblMeasCurrent.AutoSize = True
        Me.lblMeasCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasCurrent.Location = New System.Drawing.Point(149, 27)
        Me.lblMeasCurrent.Name = "lblMeasCurrent"
        Me.lblMeasCurrent.Size = New System.Drawing.Size(23, 22)
        Me.lblMeasCurrent.TabIndex = 2
        Me.lblMeasCurrent.Text = "I:"
        '
        'tbcGraphMode
        '
        Me.tbcGraphMode.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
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
        Me.tbcGraphMode.Animation = Animation2
        Me.tbcGraphMode.Controls.Add(Me.tbp1)
        Me.tbcGraphMode.Controls.Add(Me.tbp2)
        Me.tbcGraphMode.Location = New System.Drawing.Point(3, 63)
        Me.tbcGraphMode.Margin = New System.Windows.Forms.Padding(0)
        Me.tbcGraphMode.Name = "tbcGraphMode"
        Me.tbcGraphMode.SelectedIndex = 0
        Me.tbcGraphMode.Size = New System.Drawing.Size(763, 329)
        Me.tbcGraphMode.TabIndex = 4
        '
        'tbp1
        '
        Me.tbp1.Controls.Add(Me.chartModeGraph)
        Me.tbp1.Location = New System.Drawing.Point(4, 31)
        Me.tbp1.Name = "tbp1"
        Me.tbp1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbp1.Size = New System.Drawing.Size(755, 294)
        Me.tbp1.TabIndex = 0
        Me.tbp1.Text = "Excitation curves"
        Me.tbp1.UseVisualStyleBackColor = True
        '
        'chartModeGraph
        '
        Me.chartModeGraph.ContextMenuStrip = Me.ctxMenuStrip1
        Me.chartModeGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartModeGraph.LegendBackColor = System.Drawing.Color.White
        Me.chartModeGraph.LegendSize = 60
        Me.chartModeGraph.LegendVisible = False
        Me.chartModeGraph.Location = New System.Drawing.Point(3, 3)
        Me.chartModeGraph.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.chartModeGraph.Name = "chartModeGraph"
        Me.chartModeGraph.SelectionMode = False
        Me.chartModeGraph.Size = New System.Drawing.Size(749, 288)
        Me.chartModeGraph.TabIndex = 0
        '
        'ctxMenuStrip1
        '
        Me.ctxMenuStrip1.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ctxMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportGraphToolStripMenuItem})
        Me.ctxMenuStrip1.Name = "ctxMenuStrip1"
        Me.ctxMenuStrip1.Size = New System.Drawing.Size(201, 34)
        '
        'ExportGraphToolStripMenuItem
        '
        Me.ExportGraphToolStripMenuItem.Name = "ExportGraphToolStripMenuItem"
        Me.ExportGraphToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.ExportGraphToolStripMenuItem.Text = "Export graph"
        '
        'tbp2
        '
        Me.tbp2.Controls.Add(Me.griModeGraph)
        Me.tbp2.Location = New System.Drawing.Point(4, 31)
        Me.tbp2.Name = "tbp2"
        Me.tbp2.Padding = New System.Windows.Forms.Padding(3)
        Me.tbp2.Size = New System.Drawing.Size(755, 294)
        Me.tbp2.TabIndex = 1
        Me.tbp2.Text = "Data table"
        Me.tbp2.UseVisualStyleBackColor = True
        '
        'griModeGraph
        '
        Me.griModeGraph.AllowUserToAddRows = False
        Me.griModeGraph.AllowUserToDeleteRows = False
        Me.griModeGraph.AllowUserToResizeColumns = False
        Me.griModeGraph.AllowUserToResizeRows = False
        Me.griModeGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griModeGraph.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.griModeGraph.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griModeGraph.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMGNumber, Me.colGraphExecuted, Me.colMGVmeas, Me.colMGImeas})
        Me.griModeGraph.ContextMenuStrip = Me.ContextMenuStripDeleteItem
        Me.griModeGraph.Location = New System.Drawing.Point(7, 6)
        Me.griModeGraph.Name = "griModeGraph"
        Me.griModeGraph.ReadOnly = True
        Me.griModeGraph.RowHeadersVisible = False
        Me.griModeGraph.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griModeGraph.Size = New System.Drawing.Size(400, 372)
        Me.griModeGraph.TabIndex = 2
        '
        'colMGNumber
        '
        Me.colMGNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMGNumber.DataPropertyName = "colMGNumber"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMGNumber.DefaultCellStyle = DataGridViewCellStyle2
        Me.colMGNumber.FillWeight = 10.0!
        Me.colMGNumber.HeaderText = "#"
        Me.colMGNumber.Name = "colMGNumber"
        Me.colMGNumber.ReadOnly = True
        Me.colMGNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMGNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colGraphExecuted
        '
        Me.colGraphExecuted.DataPropertyName = "colGraphExecuted"
        Me.colGraphExecuted.HeaderText = ""
        Me.colGraphExecuted.Name = "colGraphExecuted"
        Me.colGraphExecuted.ReadOnly = True
        Me.colGraphExecuted.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colGraphExecuted.Width = 25
        '
        'colMGVmeas
        '
        Me.colMGVmeas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMGVmeas.DataPropertyName = "colMGVmeas"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMGVmeas.DefaultCellStyle = DataGridViewCellStyle3
        Me.colMGVmeas.FillWeight = 18.0!
        Me.colMGVmeas.HeaderText = "V meas [V]"
        Me.colMGVmeas.Name = "colMGVmeas"
        Me.colMGVmeas.ReadOnly = True
        Me.colMGVmeas.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMGVmeas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMGImeas
        '
        Me.colMGImeas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMGImeas.DataPropertyName = "colMGImeas"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMGImeas.DefaultCellStyle = DataGridViewCellStyle4
        Me.colMGImeas.FillWeight = 18.0!
        Me.colMGImeas.HeaderText = "I meas [A]"
        Me.colMGImeas.Name = "colMGImeas"
        Me.colMGImeas.ReadOnly = True
        Me.colMGImeas.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMGImeas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextMenuStripDeleteItem
        '
        Me.ContextMenuStripDeleteItem.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ContextMenuStripDeleteItem.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveItem})
        Me.ContextMenuStripDeleteItem.Name = "ctxMenuTable"
        Me.ContextMenuStripDeleteItem.Size = New System.Drawing.Size(162, 34)
        '
        'RemoveItem
        '
        Me.RemoveItem.Name = "RemoveItem"
        Me.RemoveItem.Size = New System.Drawing.Size(161, 30)
        Me.RemoveItem.Text = "Remove"
        '
        'tbpTableMode
        '
        Me.tbpTableMode.Controls.Add(Me.tbcTableMode)
        Me.tbpTableMode.Location = New System.Drawing.Point(4, 31)
        Me.tbpTableMode.Name = "tbpTableMode"
        Me.tbpTableMode.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTableMode.Size = New System.Drawing.Size(769, 420)
        Me.tbpTableMode.TabIndex = 1
        Me.tbpTableMode.Text = "Table test"
        Me.tbpTableMode.UseVisualStyleBackColor = True
        '
        'tbcTableMode
        '
        Animation3.AnimateOnlyDifferences = False
        Animation3.BlindCoeff = CType(resources.GetObject("Animation3.BlindCoeff"), System.Drawing.PointF)
        Animation3.LeafCoeff = 0.0!
        Animation3.MaxTime = 1.0!
        Animation3.MinTime = 0.0!
        Animation3.MosaicCoeff = CType(resources.GetObject("Animation3.MosaicCoeff"), System.Drawing.PointF)
        Animation3.MosaicShift = CType(resources.GetObject("Animation3.MosaicShift"), System.Drawing.PointF)
        Animation3.MosaicSize = 0
        Animation3.Padding = New System.Windows.Forms.Padding(0)
        Animation3.RotateCoeff = 0.0!
        Animation3.RotateLimit = 0.0!
        Animation3.ScaleCoeff = CType(resources.GetObject("Animation3.ScaleCoeff"), System.Drawing.PointF)
        Animation3.SlideCoeff = CType(resources.GetObject("Animation3.SlideCoeff"), System.Drawing.PointF)
        Animation3.TimeCoeff = 1.0!
        Animation3.TransparencyCoeff = 0.0!
        Me.tbcTableMode.Animation = Animation3
        Me.tbcTableMode.Controls.Add(Me.tbp3)
        Me.tbcTableMode.Controls.Add(Me.tbp4)
        Me.tbcTableMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcTableMode.Location = New System.Drawing.Point(3, 3)
        Me.tbcTableMode.Name = "tbcTableMode"
        Me.tbcTableMode.SelectedIndex = 0
        Me.tbcTableMode.Size = New System.Drawing.Size(763, 414)
        Me.tbcTableMode.TabIndex = 5
        '
        'tbp3
        '
        Me.tbp3.Controls.Add(Me.chkResErr100)
        Me.tbp3.Controls.Add(Me.griModeTable)
        Me.tbp3.Location = New System.Drawing.Point(4, 31)
        Me.tbp3.Name = "tbp3"
        Me.tbp3.Padding = New System.Windows.Forms.Padding(3)
        Me.tbp3.Size = New System.Drawing.Size(755, 379)
        Me.tbp3.TabIndex = 0
        Me.tbp3.Text = "Data table"
        Me.tbp3.UseVisualStyleBackColor = True
        '
        'chkResErr100
        '
        Me.chkResErr100.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkResErr100.AutoSize = True
        Me.chkResErr100.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkResErr100.Location = New System.Drawing.Point(607, 6)
        Me.chkResErr100.Name = "chkResErr100"
        Me.chkResErr100.Size = New System.Drawing.Size(145, 26)
        Me.chkResErr100.TabIndex = 5
        Me.chkResErr100.Text = "Measure Error"
        Me.chkResErr100.UseVisualStyleBackColor = True
        '
        'griModeTable
        '
        Me.griModeTable.AllowUserToAddRows = False
        Me.griModeTable.AllowUserToDeleteRows = False
        Me.griModeTable.AllowUserToResizeColumns = False
        Me.griModeTable.AllowUserToResizeRows = False
        Me.griModeTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griModeTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.griModeTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griModeTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMTNumber, Me.colExecuted, Me.colMTVNom, Me.colMTINom, Me.colMTVMeas, Me.colMTImeas, Me.colMTErr100})
        Me.griModeTable.ContextMenuStrip = Me.ctxMenuTable
        Me.griModeTable.Location = New System.Drawing.Point(3, 41)
        Me.griModeTable.MultiSelect = False
        Me.griModeTable.Name = "griModeTable"
        Me.griModeTable.RowHeadersVisible = False
        Me.griModeTable.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.griModeTable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griModeTable.Size = New System.Drawing.Size(752, 322)
        Me.griModeTable.TabIndex = 2
        '
        'colMTNumber
        '
        Me.colMTNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMTNumber.DataPropertyName = "colMTNumber"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMTNumber.DefaultCellStyle = DataGridViewCellStyle6
        Me.colMTNumber.FillWeight = 10.0!
        Me.colMTNumber.HeaderText = "#"
        Me.colMTNumber.Name = "colMTNumber"
        Me.colMTNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMTNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colExecuted
        '
        Me.colExecuted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colExecuted.DataPropertyName = "colExecuted"
        Me.colExecuted.HeaderText = ""
        Me.colExecuted.Name = "colExecuted"
        Me.colExecuted.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colExecuted.Width = 45
        '
        'colMTVNom
        '
        Me.colMTVNom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMTVNom.DataPropertyName = "colMTVNom"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMTVNom.DefaultCellStyle = DataGridViewCellStyle7
        Me.colMTVNom.FillWeight = 18.0!
        Me.colMTVNom.HeaderText = "V Nom [V]"
        Me.colMTVNom.Name = "colMTVNom"
        Me.colMTVNom.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMTVNom.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMTINom
        '
        Me.colMTINom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMTINom.DataPropertyName = "colMTINom"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMTINom.DefaultCellStyle = DataGridViewCellStyle8
        Me.colMTINom.FillWeight = 18.0!
        Me.colMTINom.HeaderText = "I Nom [A]"
        Me.colMTINom.Name = "colMTINom"
        Me.colMTINom.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMTINom.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMTVMeas
        '
        Me.colMTVMeas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMTVMeas.DataPropertyName = "colMTVMeas"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMTVMeas.DefaultCellStyle = DataGridViewCellStyle9
        Me.colMTVMeas.FillWeight = 18.0!
        Me.colMTVMeas.HeaderText = "V meas [V]"
        Me.colMTVMeas.Name = "colMTVMeas"
        Me.colMTVMeas.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMTVMeas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMTImeas
        '
        Me.colMTImeas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMTImeas.DataPropertyName = "colMTImeas"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMTImeas.DefaultCellStyle = DataGridViewCellStyle10
        Me.colMTImeas.FillWeight = 18.0!
        Me.colMTImeas.HeaderText = "I meas [A]"
        Me.colMTImeas.Name = "colMTImeas"
        Me.colMTImeas.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMTImeas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMTErr100
        '
        Me.colMTErr100.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMTErr100.DataPropertyName = "colMTErr100"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMTErr100.DefaultCellStyle = DataGridViewCellStyle11
        Me.colMTErr100.FillWeight = 18.0!
        Me.colMTErr100.HeaderText = "Err %"
        Me.colMTErr100.Name = "colMTErr100"
        Me.colMTErr100.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMTErr100.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ctxMenuTable
        '
        Me.ctxMenuTable.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ctxMenuTable.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxMenuTableAdd, Me.ctxMenuTableRemove, Me.ctxMenuTableClear})
        Me.ctxMenuTable.Name = "ctxMenuTable"
        Me.ctxMenuTable.Size = New System.Drawing.Size(162, 94)
        '
        'ctxMenuTableAdd
        '
        Me.ctxMenuTableAdd.Name = "ctxMenuTableAdd"
        Me.ctxMenuTableAdd.Size = New System.Drawing.Size(161, 30)
        Me.ctxMenuTableAdd.Text = "Add"
        '
        'ctxMenuTableRemove
        '
        Me.ctxMenuTableRemove.Name = "ctxMenuTableRemove"
        Me.ctxMenuTableRemove.Size = New System.Drawing.Size(161, 30)
        Me.ctxMenuTableRemove.Text = "Remove"
        '
        'ctxMenuTableClear
        '
        Me.ctxMenuTableClear.Name = "ctxMenuTableClear"
        Me.ctxMenuTableClear.Size = New System.Drawing.Size(161, 30)
        Me.ctxMenuTableClear.Text = "Clear"
        '
        'tbp4
        '
        Me.tbp4.Controls.Add(Me.chartModeTable)
        Me.tbp4.Location = New System.Drawing.Point(4, 31)
        Me.tbp4.Name = "tbp4"
        Me.tbp4.Padding = New System.Windows.Forms.Padding(3)
        Me.tbp4.Size = New System.Drawing.Size(755, 379)
        Me.tbp4.TabIndex = 1
        Me.tbp4.Text = "Excitation curve"
        Me.tbp4.UseVisualStyleBackColor = True
        '
        'chartModeTable
        '
        Me.chartModeTable.ContextMenuStrip = Me.ctxMenuStrip1
        Me.chartModeTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartModeTable.LegendBackColor = System.Drawing.Color.White
        Me.chartModeTable.LegendSize = 60
        Me.chartModeTable.LegendVisible = False
        Me.chartModeTable.Location = New System.Drawing.Point(3, 3)
        Me.chartModeTable.Margin = New System.Windows.Forms.Padding(7)
        Me.chartModeTable.Name = "chartModeTable"
        Me.chartModeTable.SelectionMode = False
        Me.chartModeTable.Size = New System.Drawing.Size(749, 373)
        Me.chartModeTable.TabIndex = 1
        '
        'btnExportBMP
        '
        Me.btnExportBMP.Location = New System.Drawing.Point(912, 110)
        Me.btnExportBMP.Name = "btnExportBMP"
        Me.btnExportBMP.Size = New System.Drawing.Size(40, 28)
        Me.btnExportBMP.TabIndex = 31
        Me.btnExportBMP.Text = "-->"
        Me.btnExportBMP.UseVisualStyleBackColor = True
        Me.btnExportBMP.Visible = False
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(814, 110)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(51, 28)
        Me.btnNext.TabIndex = 30
        Me.btnNext.Text = ">|"
        Me.btnNext.UseVisualStyleBackColor = True
        Me.btnNext.Visible = False
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(757, 110)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(51, 28)
        Me.btnPrevious.TabIndex = 29
        Me.btnPrevious.Text = "|<"
        Me.btnPrevious.UseVisualStyleBackColor = True
        Me.btnPrevious.Visible = False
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
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnKeepValues)
        Me.Panel2.Controls.Add(Me.BtnRemoveTap)
        Me.Panel2.Controls.Add(Me.BtnStop)
        Me.Panel2.Controls.Add(Me.BtnStart)
        Me.Panel2.Controls.Add(Me.BtnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 78)
        Me.Panel2.TabIndex = 35
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(504, 0)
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
        Me.btnEvaluate.Location = New System.Drawing.Point(417, 0)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
        Me.btnEvaluate.TabIndex = 44
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(951, 0)
        Me.UcFlash1.Margin = New System.Windows.Forms.Padding(7)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(73, 75)
        Me.UcFlash1.TabIndex = 38
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(332, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(77, 75)
        Me.btnKeepValues.TabIndex = 6
        Me.btnKeepValues.Text = "Keep Values"
        Me.btnKeepValues.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKeepValues.UseVisualStyleBackColor = True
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
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 2
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(487, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(49, 40)
        Me.lblExecuted.TabIndex = 35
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
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(531, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(48, 40)
        Me.lblEvaluated.TabIndex = 34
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
        Me.lblHeader.Size = New System.Drawing.Size(1024, 24)
        Me.lblHeader.TabIndex = 37
        Me.lblHeader.Text = "CTs - Excitation Curve"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgTableModeExecuted
        '
        Me.imgTableModeExecuted.ImageStream = CType(resources.GetObject("imgTableModeExecuted.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTableModeExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTableModeExecuted.Images.SetKeyName(0, "CheckBoxOff.png")
        Me.imgTableModeExecuted.Images.SetKeyName(1, "CheckBoxUndetermined.png")
        Me.imgTableModeExecuted.Images.SetKeyName(2, "CheckBoxOn.png")
        Me.imgTableModeExecuted.Images.SetKeyName(3, "CheckBoxDisabled.png")
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 106)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 46
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(244, 116)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(150, 26)
        Me.chkAuto.TabIndex = 47
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'chkDrawAll
        '
        Me.chkDrawAll.AutoSize = True
        Me.chkDrawAll.Location = New System.Drawing.Point(417, 116)
        Me.chkDrawAll.Name = "chkDrawAll"
        Me.chkDrawAll.Size = New System.Drawing.Size(99, 26)
        Me.chkDrawAll.TabIndex = 48
        Me.chkDrawAll.Text = "Draw all"
        Me.chkDrawAll.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Location = New System.Drawing.Point(585, 112)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(119, 28)
        Me.btnExport.TabIndex = 68
        Me.btnExport.Text = "Export Excel"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'ucCTExcitation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.chkDrawAll)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnExportBMP)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.pnlCTExcitation)
        Me.Controls.Add(Me.cmbTaps)
        Me.Controls.Add(Me.lblTaps)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTExcitation"
        Me.Size = New System.Drawing.Size(1024, 603)
        Me.pnlCTExcitation.ResumeLayout(False)
        Me.gboLimits.ResumeLayout(False)
        Me.gboLimits.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.tbcTestMode.ResumeLayout(False)
        Me.tbpGraphMode.ResumeLayout(False)
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.tbcGraphMode.ResumeLayout(False)
        Me.tbp1.ResumeLayout(False)
        Me.ctxMenuStrip1.ResumeLayout(False)
        Me.tbp2.ResumeLayout(False)
        CType(Me.griModeGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripDeleteItem.ResumeLayout(False)
        Me.tbpTableMode.ResumeLayout(False)
        Me.tbcTableMode.ResumeLayout(False)
        Me.tbp3.ResumeLayout(False)
        Me.tbp3.PerformLayout()
        CType(Me.griModeTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenuTable.ResumeLayout(False)
        Me.tbp4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
