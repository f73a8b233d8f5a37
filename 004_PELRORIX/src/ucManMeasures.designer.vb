Option Compare Text

Imports System.ComponentModel

Partial Class ucManMeasures
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucManMeasures))
        Me.gboSettings = New System.Windows.Forms.GroupBox()
        Me.lblBUXVoltageSelector = New System.Windows.Forms.Label()
        Me.imgBothDirections = New System.Windows.Forms.ImageList(Me.components)
        Me.txtOutputValue = New Ext_Controls.Ext_Textbox()
        Me.lblOutputValue = New System.Windows.Forms.Label()
        Me.txtFrequency = New Ext_Controls.Ext_Textbox()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.chkSyncV1AC = New System.Windows.Forms.CheckBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.cmbOutput = New DPFormLibraryNS.FlatComboBox()
        Me.PnlManMeasures = New System.Windows.Forms.Panel()
        Me.gboTrigger = New System.Windows.Forms.GroupBox()
        Me.cmbBinType = New DPFormLibraryNS.FlatComboBox()
        Me.lblBinType = New System.Windows.Forms.Label()
        Me.lblBinStatus = New System.Windows.Forms.Label()
        Me.cmbBinStatus = New DPFormLibraryNS.FlatComboBox()
        Me.txtTriggerThreshold = New Ext_Controls.Ext_Textbox()
        Me.lblTriggerThreshold = New System.Windows.Forms.Label()
        Me.txtTriggerTime = New Ext_Controls.Ext_Textbox()
        Me.lblMaxtime = New System.Windows.Forms.Label()
        Me.chkTriggerOff = New System.Windows.Forms.CheckBox()
        Me.lblTrigger = New System.Windows.Forms.Label()
        Me.cmbTrigger = New DPFormLibraryNS.FlatComboBox()
        Me.gboStartTrigger = New System.Windows.Forms.GroupBox()
        Me.cmbStartBinType = New DPFormLibraryNS.FlatComboBox()
        Me.lblStartBinType = New System.Windows.Forms.Label()
        Me.lblStartBinStatus = New System.Windows.Forms.Label()
        Me.cmbStartBinStatus = New DPFormLibraryNS.FlatComboBox()
        Me.txtStartTriggerThreshold = New Ext_Controls.Ext_Textbox()
        Me.lblStartTriggerThreshold = New System.Windows.Forms.Label()
        Me.txtStartTriggerTime = New Ext_Controls.Ext_Textbox()
        Me.lblStartMaxTime = New System.Windows.Forms.Label()
        Me.chkStartTriggerOff = New System.Windows.Forms.CheckBox()
        Me.lblStartTrigger = New System.Windows.Forms.Label()
        Me.cmbStartTrigger = New DPFormLibraryNS.FlatComboBox()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.cmbCalc2 = New DPFormLibraryNS.FlatComboBox()
        Me.cmbCalc1 = New DPFormLibraryNS.FlatComboBox()
        Me.cmbMeas2 = New DPFormLibraryNS.FlatComboBox()
        Me.cmbMeas1 = New DPFormLibraryNS.FlatComboBox()
        Me.griMeasures = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasValue1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasPhase1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasValue2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasPhase2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasPhaseDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCalcValue1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCalcPhase1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCalcValue2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCalcPhase2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxMeasures = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxMeasuresRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.gboSettings.SuspendLayout()
        Me.PnlManMeasures.SuspendLayout()
        Me.gboTrigger.SuspendLayout()
        Me.gboStartTrigger.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMeasures.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboSettings
        '
        Me.gboSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboSettings.Controls.Add(Me.lblBUXVoltageSelector)
        Me.gboSettings.Controls.Add(Me.txtOutputValue)
        Me.gboSettings.Controls.Add(Me.lblOutputValue)
        Me.gboSettings.Controls.Add(Me.txtFrequency)
        Me.gboSettings.Controls.Add(Me.lblFrequency)
        Me.gboSettings.Controls.Add(Me.chkSyncV1AC)
        Me.gboSettings.Controls.Add(Me.lblTestRange)
        Me.gboSettings.Controls.Add(Me.cmbOutput)
        Me.gboSettings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboSettings.Location = New System.Drawing.Point(0, 0)
        Me.gboSettings.Name = "gboSettings"
        Me.gboSettings.Size = New System.Drawing.Size(844, 83)
        Me.gboSettings.TabIndex = 0
        Me.gboSettings.TabStop = False
        Me.gboSettings.Text = " Settings"
        '
        'lblBUXVoltageSelector
        '
        Me.lblBUXVoltageSelector.ImageIndex = 0
        Me.lblBUXVoltageSelector.ImageList = Me.imgBothDirections
        Me.lblBUXVoltageSelector.Location = New System.Drawing.Point(232, 18)
        Me.lblBUXVoltageSelector.Name = "lblBUXVoltageSelector"
        Me.lblBUXVoltageSelector.Size = New System.Drawing.Size(26, 26)
        Me.lblBUXVoltageSelector.TabIndex = 29
        Me.lblBUXVoltageSelector.Visible = False
        '
        'imgBothDirections
        '
        Me.imgBothDirections.ImageStream = CType(resources.GetObject("imgBothDirections.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgBothDirections.TransparentColor = System.Drawing.Color.Transparent
        Me.imgBothDirections.Images.SetKeyName(0, "bux_3V.bmp")
        Me.imgBothDirections.Images.SetKeyName(1, "bux_10V.bmp")
        '
        'txtOutputValue
        '
        Me.txtOutputValue.BackColor = System.Drawing.SystemColors.Control
        Me.txtOutputValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutputValue.Location = New System.Drawing.Point(365, 15)
        Me.txtOutputValue.Name = "txtOutputValue"
        Me.txtOutputValue.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtOutputValue.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtOutputValue.PT_CtrlBlinkTime = 300
        Me.txtOutputValue.PT_CtrlEnableBlink = False
        Me.txtOutputValue.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtOutputValue.PT_CtrlHasFocus = False
        Me.txtOutputValue.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtOutputValue.PT_Multiplier = 1.0R
        Me.txtOutputValue.PT_ShowBackground = True
        Me.txtOutputValue.PT_ShowBtnCopy = False
        Me.txtOutputValue.PT_SourceValue = 0R
        Me.txtOutputValue.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOutputValue.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtOutputValue.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtOutputValue.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtOutputValue.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutputValue.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOutputValue.PT_TxtFormatPrecision = 2
        Me.txtOutputValue.PT_TxtIncStepsBig = 0R
        Me.txtOutputValue.PT_TxtIncStepsLittle = 0R
        Me.txtOutputValue.PT_TxtMaxValue = 999999.0R
        Me.txtOutputValue.PT_TxtMinValue = 0R
        Me.txtOutputValue.PT_TxtPrecision = 2
        Me.txtOutputValue.PT_TxtReadOnly = False
        Me.txtOutputValue.PT_TxtUnitsText = "A"
        Me.txtOutputValue.PT_TxtValue = CType(50, Double)
        Me.txtOutputValue.Size = New System.Drawing.Size(100, 28)
        Me.txtOutputValue.TabIndex = 24
        '
        'lblOutputValue
        '
        Me.lblOutputValue.AutoSize = True
        Me.lblOutputValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputValue.Location = New System.Drawing.Point(276, 21)
        Me.lblOutputValue.Name = "lblOutputValue"
        Me.lblOutputValue.Size = New System.Drawing.Size(83, 14)
        Me.lblOutputValue.TabIndex = 23
        Me.lblOutputValue.Text = "Output value:"
        '
        'txtFrequency
        '
        Me.txtFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.Location = New System.Drawing.Point(120, 46)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.PT_CtrlBlinkTime = 300
        Me.txtFrequency.PT_CtrlEnableBlink = False
        Me.txtFrequency.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFrequency.PT_CtrlHasFocus = False
        Me.txtFrequency.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFrequency.PT_Multiplier = 1.0R
        Me.txtFrequency.PT_ShowBackground = True
        Me.txtFrequency.PT_ShowBtnCopy = False
        Me.txtFrequency.PT_SourceValue = 0R
        Me.txtFrequency.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFrequency.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtFrequency.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtFrequency.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtFrequency.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrequency.PT_TxtFormatPrecision = 2
        Me.txtFrequency.PT_TxtIncStepsBig = 0R
        Me.txtFrequency.PT_TxtIncStepsLittle = 0R
        Me.txtFrequency.PT_TxtMaxValue = 500.0R
        Me.txtFrequency.PT_TxtMinValue = 0R
        Me.txtFrequency.PT_TxtPrecision = 1
        Me.txtFrequency.PT_TxtReadOnly = False
        Me.txtFrequency.PT_TxtUnitsText = "Hz"
        Me.txtFrequency.PT_TxtValue = CType(50, Double)
        Me.txtFrequency.Size = New System.Drawing.Size(100, 28)
        Me.txtFrequency.TabIndex = 22
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrequency.Location = New System.Drawing.Point(9, 52)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(68, 14)
        Me.lblFrequency.TabIndex = 21
        Me.lblFrequency.Text = "Frequency:"
        '
        'chkSyncV1AC
        '
        Me.chkSyncV1AC.AutoSize = True
        Me.chkSyncV1AC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSyncV1AC.Location = New System.Drawing.Point(279, 51)
        Me.chkSyncV1AC.Name = "chkSyncV1AC"
        Me.chkSyncV1AC.Size = New System.Drawing.Size(97, 18)
        Me.chkSyncV1AC.TabIndex = 3
        Me.chkSyncV1AC.Text = "Sync toMains"
        Me.chkSyncV1AC.UseVisualStyleBackColor = True
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(9, 21)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(82, 14)
        Me.lblTestRange.TabIndex = 13
        Me.lblTestRange.Text = "Output range"
        '
        'cmbOutput
        '
        Me.cmbOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOutput.FormattingEnabled = True
        Me.cmbOutput.Location = New System.Drawing.Point(120, 18)
        Me.cmbOutput.Name = "cmbOutput"
        Me.cmbOutput.Size = New System.Drawing.Size(100, 22)
        Me.cmbOutput.TabIndex = 0
        '
        'PnlManMeasures
        '
        Me.PnlManMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlManMeasures.AutoScroll = True
        Me.PnlManMeasures.Controls.Add(Me.gboTrigger)
        Me.PnlManMeasures.Controls.Add(Me.gboStartTrigger)
        Me.PnlManMeasures.Controls.Add(Me.gboMeasures)
        Me.PnlManMeasures.Controls.Add(Me.gboSettings)
        Me.PnlManMeasures.Location = New System.Drawing.Point(0, 144)
        Me.PnlManMeasures.Name = "PnlManMeasures"
        Me.PnlManMeasures.Size = New System.Drawing.Size(844, 407)
        Me.PnlManMeasures.TabIndex = 22
        '
        'gboTrigger
        '
        Me.gboTrigger.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTrigger.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTrigger.Controls.Add(Me.cmbBinType)
        Me.gboTrigger.Controls.Add(Me.lblBinType)
        Me.gboTrigger.Controls.Add(Me.lblBinStatus)
        Me.gboTrigger.Controls.Add(Me.cmbBinStatus)
        Me.gboTrigger.Controls.Add(Me.txtTriggerThreshold)
        Me.gboTrigger.Controls.Add(Me.lblTriggerThreshold)
        Me.gboTrigger.Controls.Add(Me.txtTriggerTime)
        Me.gboTrigger.Controls.Add(Me.lblMaxtime)
        Me.gboTrigger.Controls.Add(Me.chkTriggerOff)
        Me.gboTrigger.Controls.Add(Me.lblTrigger)
        Me.gboTrigger.Controls.Add(Me.cmbTrigger)
        Me.gboTrigger.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTrigger.Location = New System.Drawing.Point(0, 161)
        Me.gboTrigger.Name = "gboTrigger"
        Me.gboTrigger.Size = New System.Drawing.Size(844, 80)
        Me.gboTrigger.TabIndex = 7
        Me.gboTrigger.TabStop = False
        Me.gboTrigger.Text = " Trigger end"
        '
        'cmbBinType
        '
        Me.cmbBinType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBinType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBinType.FormattingEnabled = True
        Me.cmbBinType.Location = New System.Drawing.Point(579, 48)
        Me.cmbBinType.Name = "cmbBinType"
        Me.cmbBinType.Size = New System.Drawing.Size(106, 22)
        Me.cmbBinType.TabIndex = 28
        '
        'lblBinType
        '
        Me.lblBinType.AutoSize = True
        Me.lblBinType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBinType.Location = New System.Drawing.Point(475, 52)
        Me.lblBinType.Name = "lblBinType"
        Me.lblBinType.Size = New System.Drawing.Size(35, 14)
        Me.lblBinType.TabIndex = 27
        Me.lblBinType.Text = "Type"
        '
        'lblBinStatus
        '
        Me.lblBinStatus.AutoSize = True
        Me.lblBinStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBinStatus.Location = New System.Drawing.Point(475, 21)
        Me.lblBinStatus.Name = "lblBinStatus"
        Me.lblBinStatus.Size = New System.Drawing.Size(42, 14)
        Me.lblBinStatus.TabIndex = 26
        Me.lblBinStatus.Text = "Status"
        '
        'cmbBinStatus
        '
        Me.cmbBinStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBinStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBinStatus.FormattingEnabled = True
        Me.cmbBinStatus.Location = New System.Drawing.Point(580, 18)
        Me.cmbBinStatus.Name = "cmbBinStatus"
        Me.cmbBinStatus.Size = New System.Drawing.Size(106, 22)
        Me.cmbBinStatus.TabIndex = 25
        '
        'txtTriggerThreshold
        '
        Me.txtTriggerThreshold.BackColor = System.Drawing.SystemColors.Control
        Me.txtTriggerThreshold.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerThreshold.Location = New System.Drawing.Point(365, 15)
        Me.txtTriggerThreshold.Name = "txtTriggerThreshold"
        Me.txtTriggerThreshold.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTriggerThreshold.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTriggerThreshold.PT_CtrlBlinkTime = 300
        Me.txtTriggerThreshold.PT_CtrlEnableBlink = False
        Me.txtTriggerThreshold.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTriggerThreshold.PT_CtrlHasFocus = False
        Me.txtTriggerThreshold.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTriggerThreshold.PT_Multiplier = 1.0R
        Me.txtTriggerThreshold.PT_ShowBackground = True
        Me.txtTriggerThreshold.PT_ShowBtnCopy = False
        Me.txtTriggerThreshold.PT_SourceValue = 0R
        Me.txtTriggerThreshold.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTriggerThreshold.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTriggerThreshold.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTriggerThreshold.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTriggerThreshold.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerThreshold.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTriggerThreshold.PT_TxtFormatPrecision = 1
        Me.txtTriggerThreshold.PT_TxtIncStepsBig = 0R
        Me.txtTriggerThreshold.PT_TxtIncStepsLittle = 0R
        Me.txtTriggerThreshold.PT_TxtMaxValue = 999999.0R
        Me.txtTriggerThreshold.PT_TxtMinValue = 0R
        Me.txtTriggerThreshold.PT_TxtPrecision = 1
        Me.txtTriggerThreshold.PT_TxtReadOnly = False
        Me.txtTriggerThreshold.PT_TxtUnitsText = "V"
        Me.txtTriggerThreshold.PT_TxtValue = CType(0, Double)
        Me.txtTriggerThreshold.Size = New System.Drawing.Size(100, 28)
        Me.txtTriggerThreshold.TabIndex = 24
        '
        'lblTriggerThreshold
        '
        Me.lblTriggerThreshold.AutoSize = True
        Me.lblTriggerThreshold.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTriggerThreshold.Location = New System.Drawing.Point(248, 19)
        Me.lblTriggerThreshold.Name = "lblTriggerThreshold"
        Me.lblTriggerThreshold.Size = New System.Drawing.Size(65, 14)
        Me.lblTriggerThreshold.TabIndex = 23
        Me.lblTriggerThreshold.Text = "Threshold:"
        '
        'txtTriggerTime
        '
        Me.txtTriggerTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtTriggerTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerTime.Location = New System.Drawing.Point(120, 45)
        Me.txtTriggerTime.Name = "txtTriggerTime"
        Me.txtTriggerTime.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTriggerTime.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTriggerTime.PT_CtrlBlinkTime = 300
        Me.txtTriggerTime.PT_CtrlEnableBlink = False
        Me.txtTriggerTime.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTriggerTime.PT_CtrlHasFocus = False
        Me.txtTriggerTime.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTriggerTime.PT_Multiplier = 1.0R
        Me.txtTriggerTime.PT_ShowBackground = True
        Me.txtTriggerTime.PT_ShowBtnCopy = False
        Me.txtTriggerTime.PT_SourceValue = 0R
        Me.txtTriggerTime.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTriggerTime.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTriggerTime.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTriggerTime.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTriggerTime.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerTime.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTriggerTime.PT_TxtFormatPrecision = 3
        Me.txtTriggerTime.PT_TxtIncStepsBig = 0R
        Me.txtTriggerTime.PT_TxtIncStepsLittle = 0R
        Me.txtTriggerTime.PT_TxtMaxValue = 999999.0R
        Me.txtTriggerTime.PT_TxtMinValue = 0R
        Me.txtTriggerTime.PT_TxtPrecision = 3
        Me.txtTriggerTime.PT_TxtReadOnly = False
        Me.txtTriggerTime.PT_TxtUnitsText = "s"
        Me.txtTriggerTime.PT_TxtValue = CType(0, Double)
        Me.txtTriggerTime.Size = New System.Drawing.Size(100, 28)
        Me.txtTriggerTime.TabIndex = 22
        '
        'lblMaxtime
        '
        Me.lblMaxtime.AutoSize = True
        Me.lblMaxtime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxtime.Location = New System.Drawing.Point(9, 51)
        Me.lblMaxtime.Name = "lblMaxtime"
        Me.lblMaxtime.Size = New System.Drawing.Size(56, 14)
        Me.lblMaxtime.TabIndex = 21
        Me.lblMaxtime.Text = "Max time"
        '
        'chkTriggerOff
        '
        Me.chkTriggerOff.AutoSize = True
        Me.chkTriggerOff.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTriggerOff.Location = New System.Drawing.Point(249, 51)
        Me.chkTriggerOff.Name = "chkTriggerOff"
        Me.chkTriggerOff.Size = New System.Drawing.Size(110, 18)
        Me.chkTriggerOff.TabIndex = 3
        Me.chkTriggerOff.Text = "Stop on trigger"
        Me.chkTriggerOff.UseVisualStyleBackColor = True
        Me.chkTriggerOff.Visible = False
        '
        'lblTrigger
        '
        Me.lblTrigger.AutoSize = True
        Me.lblTrigger.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrigger.Location = New System.Drawing.Point(9, 21)
        Me.lblTrigger.Name = "lblTrigger"
        Me.lblTrigger.Size = New System.Drawing.Size(46, 14)
        Me.lblTrigger.TabIndex = 13
        Me.lblTrigger.Text = "Trigger"
        '
        'cmbTrigger
        '
        Me.cmbTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrigger.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTrigger.FormattingEnabled = True
        Me.cmbTrigger.Location = New System.Drawing.Point(120, 16)
        Me.cmbTrigger.Name = "cmbTrigger"
        Me.cmbTrigger.Size = New System.Drawing.Size(100, 22)
        Me.cmbTrigger.TabIndex = 0
        '
        'gboStartTrigger
        '
        Me.gboStartTrigger.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboStartTrigger.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboStartTrigger.Controls.Add(Me.cmbStartBinType)
        Me.gboStartTrigger.Controls.Add(Me.lblStartBinType)
        Me.gboStartTrigger.Controls.Add(Me.lblStartBinStatus)
        Me.gboStartTrigger.Controls.Add(Me.cmbStartBinStatus)
        Me.gboStartTrigger.Controls.Add(Me.txtStartTriggerThreshold)
        Me.gboStartTrigger.Controls.Add(Me.lblStartTriggerThreshold)
        Me.gboStartTrigger.Controls.Add(Me.txtStartTriggerTime)
        Me.gboStartTrigger.Controls.Add(Me.lblStartMaxTime)
        Me.gboStartTrigger.Controls.Add(Me.chkStartTriggerOff)
        Me.gboStartTrigger.Controls.Add(Me.lblStartTrigger)
        Me.gboStartTrigger.Controls.Add(Me.cmbStartTrigger)
        Me.gboStartTrigger.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboStartTrigger.Location = New System.Drawing.Point(0, 82)
        Me.gboStartTrigger.Name = "gboStartTrigger"
        Me.gboStartTrigger.Size = New System.Drawing.Size(844, 80)
        Me.gboStartTrigger.TabIndex = 5
        Me.gboStartTrigger.TabStop = False
        Me.gboStartTrigger.Text = " Trigger start"
        '
        'cmbStartBinType
        '
        Me.cmbStartBinType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartBinType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStartBinType.FormattingEnabled = True
        Me.cmbStartBinType.Location = New System.Drawing.Point(580, 49)
        Me.cmbStartBinType.Name = "cmbStartBinType"
        Me.cmbStartBinType.Size = New System.Drawing.Size(106, 22)
        Me.cmbStartBinType.TabIndex = 28
        '
        'lblStartBinType
        '
        Me.lblStartBinType.AutoSize = True
        Me.lblStartBinType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartBinType.Location = New System.Drawing.Point(475, 53)
        Me.lblStartBinType.Name = "lblStartBinType"
        Me.lblStartBinType.Size = New System.Drawing.Size(35, 14)
        Me.lblStartBinType.TabIndex = 27
        Me.lblStartBinType.Text = "Type"
        '
        'lblStartBinStatus
        '
        Me.lblStartBinStatus.AutoSize = True
        Me.lblStartBinStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartBinStatus.Location = New System.Drawing.Point(475, 22)
        Me.lblStartBinStatus.Name = "lblStartBinStatus"
        Me.lblStartBinStatus.Size = New System.Drawing.Size(42, 14)
        Me.lblStartBinStatus.TabIndex = 26
        Me.lblStartBinStatus.Text = "Status"
        '
        'cmbStartBinStatus
        '
        Me.cmbStartBinStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartBinStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStartBinStatus.FormattingEnabled = True
        Me.cmbStartBinStatus.Location = New System.Drawing.Point(580, 14)
        Me.cmbStartBinStatus.Name = "cmbStartBinStatus"
        Me.cmbStartBinStatus.Size = New System.Drawing.Size(106, 22)
        Me.cmbStartBinStatus.TabIndex = 25
        '
        'txtStartTriggerThreshold
        '
        Me.txtStartTriggerThreshold.BackColor = System.Drawing.SystemColors.Control
        Me.txtStartTriggerThreshold.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTriggerThreshold.Location = New System.Drawing.Point(365, 15)
        Me.txtStartTriggerThreshold.Name = "txtStartTriggerThreshold"
        Me.txtStartTriggerThreshold.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtStartTriggerThreshold.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtStartTriggerThreshold.PT_CtrlBlinkTime = 300
        Me.txtStartTriggerThreshold.PT_CtrlEnableBlink = False
        Me.txtStartTriggerThreshold.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtStartTriggerThreshold.PT_CtrlHasFocus = False
        Me.txtStartTriggerThreshold.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtStartTriggerThreshold.PT_Multiplier = 1.0R
        Me.txtStartTriggerThreshold.PT_ShowBackground = True
        Me.txtStartTriggerThreshold.PT_ShowBtnCopy = False
        Me.txtStartTriggerThreshold.PT_SourceValue = 0R
        Me.txtStartTriggerThreshold.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtStartTriggerThreshold.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtStartTriggerThreshold.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtStartTriggerThreshold.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtStartTriggerThreshold.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTriggerThreshold.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartTriggerThreshold.PT_TxtFormatPrecision = 1
        Me.txtStartTriggerThreshold.PT_TxtIncStepsBig = 0R
        Me.txtStartTriggerThreshold.PT_TxtIncStepsLittle = 0R
        Me.txtStartTriggerThreshold.PT_TxtMaxValue = 999999.0R
        Me.txtStartTriggerThreshold.PT_TxtMinValue = 0R
        Me.txtStartTriggerThreshold.PT_TxtPrecision = 1
        Me.txtStartTriggerThreshold.PT_TxtReadOnly = False
        Me.txtStartTriggerThreshold.PT_TxtUnitsText = "V"
        Me.txtStartTriggerThreshold.PT_TxtValue = CType(0, Double)
        Me.txtStartTriggerThreshold.Size = New System.Drawing.Size(100, 28)
        Me.txtStartTriggerThreshold.TabIndex = 24
        '
        'lblStartTriggerThreshold
        '
        Me.lblStartTriggerThreshold.AutoSize = True
        Me.lblStartTriggerThreshold.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTriggerThreshold.Location = New System.Drawing.Point(248, 24)
        Me.lblStartTriggerThreshold.Name = "lblStartTriggerThreshold"
        Me.lblStartTriggerThreshold.Size = New System.Drawing.Size(65, 14)
        Me.lblStartTriggerThreshold.TabIndex = 23
        Me.lblStartTriggerThreshold.Text = "Threshold:"
        '
        'txtStartTriggerTime
        '
        Me.txtStartTriggerTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtStartTriggerTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTriggerTime.Location = New System.Drawing.Point(120, 45)
        Me.txtStartTriggerTime.Name = "txtStartTriggerTime"
        Me.txtStartTriggerTime.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtStartTriggerTime.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtStartTriggerTime.PT_CtrlBlinkTime = 300
        Me.txtStartTriggerTime.PT_CtrlEnableBlink = False
        Me.txtStartTriggerTime.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtStartTriggerTime.PT_CtrlHasFocus = False
        Me.txtStartTriggerTime.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtStartTriggerTime.PT_Multiplier = 1.0R
        Me.txtStartTriggerTime.PT_ShowBackground = True
        Me.txtStartTriggerTime.PT_ShowBtnCopy = False
        Me.txtStartTriggerTime.PT_SourceValue = 0R
        Me.txtStartTriggerTime.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtStartTriggerTime.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtStartTriggerTime.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtStartTriggerTime.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtStartTriggerTime.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTriggerTime.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartTriggerTime.PT_TxtFormatPrecision = 3
        Me.txtStartTriggerTime.PT_TxtIncStepsBig = 0R
        Me.txtStartTriggerTime.PT_TxtIncStepsLittle = 0R
        Me.txtStartTriggerTime.PT_TxtMaxValue = 999999.0R
        Me.txtStartTriggerTime.PT_TxtMinValue = 0R
        Me.txtStartTriggerTime.PT_TxtPrecision = 3
        Me.txtStartTriggerTime.PT_TxtReadOnly = False
        Me.txtStartTriggerTime.PT_TxtUnitsText = "s"
        Me.txtStartTriggerTime.PT_TxtValue = CType(0, Double)
        Me.txtStartTriggerTime.Size = New System.Drawing.Size(100, 28)
        Me.txtStartTriggerTime.TabIndex = 22
        '
        'lblStartMaxTime
        '
        Me.lblStartMaxTime.AutoSize = True
        Me.lblStartMaxTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartMaxTime.Location = New System.Drawing.Point(9, 59)
        Me.lblStartMaxTime.Name = "lblStartMaxTime"
        Me.lblStartMaxTime.Size = New System.Drawing.Size(56, 14)
        Me.lblStartMaxTime.TabIndex = 21
        Me.lblStartMaxTime.Text = "Max time"
        '
        'chkStartTriggerOff
        '
        Me.chkStartTriggerOff.AutoSize = True
        Me.chkStartTriggerOff.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStartTriggerOff.Location = New System.Drawing.Point(249, 51)
        Me.chkStartTriggerOff.Name = "chkStartTriggerOff"
        Me.chkStartTriggerOff.Size = New System.Drawing.Size(110, 18)
        Me.chkStartTriggerOff.TabIndex = 3
        Me.chkStartTriggerOff.Text = "Stop on trigger"
        Me.chkStartTriggerOff.UseVisualStyleBackColor = True
        Me.chkStartTriggerOff.Visible = False
        '
        'lblStartTrigger
        '
        Me.lblStartTrigger.AutoSize = True
        Me.lblStartTrigger.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTrigger.Location = New System.Drawing.Point(9, 24)
        Me.lblStartTrigger.Name = "lblStartTrigger"
        Me.lblStartTrigger.Size = New System.Drawing.Size(46, 14)
        Me.lblStartTrigger.TabIndex = 13
        Me.lblStartTrigger.Text = "Trigger"
        '
        'cmbStartTrigger
        '
        Me.cmbStartTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartTrigger.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStartTrigger.FormattingEnabled = True
        Me.cmbStartTrigger.Location = New System.Drawing.Point(120, 18)
        Me.cmbStartTrigger.Name = "cmbStartTrigger"
        Me.cmbStartTrigger.Size = New System.Drawing.Size(100, 22)
        Me.cmbStartTrigger.TabIndex = 0
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.cmbCalc2)
        Me.gboMeasures.Controls.Add(Me.cmbCalc1)
        Me.gboMeasures.Controls.Add(Me.cmbMeas2)
        Me.gboMeasures.Controls.Add(Me.cmbMeas1)
        Me.gboMeasures.Controls.Add(Me.griMeasures)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 238)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(844, 174)
        Me.gboMeasures.TabIndex = 4
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures"
        '
        'cmbCalc2
        '
        Me.cmbCalc2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalc2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalc2.FormattingEnabled = True
        Me.cmbCalc2.Location = New System.Drawing.Point(627, 21)
        Me.cmbCalc2.Name = "cmbCalc2"
        Me.cmbCalc2.Size = New System.Drawing.Size(173, 22)
        Me.cmbCalc2.TabIndex = 11
        '
        'cmbCalc1
        '
        Me.cmbCalc1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalc1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalc1.FormattingEnabled = True
        Me.cmbCalc1.Location = New System.Drawing.Point(439, 21)
        Me.cmbCalc1.Name = "cmbCalc1"
        Me.cmbCalc1.Size = New System.Drawing.Size(171, 22)
        Me.cmbCalc1.TabIndex = 10
        '
        'cmbMeas2
        '
        Me.cmbMeas2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeas2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMeas2.FormattingEnabled = True
        Me.cmbMeas2.Location = New System.Drawing.Point(249, 21)
        Me.cmbMeas2.Name = "cmbMeas2"
        Me.cmbMeas2.Size = New System.Drawing.Size(173, 22)
        Me.cmbMeas2.TabIndex = 9
        '
        'cmbMeas1
        '
        Me.cmbMeas1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeas1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMeas1.FormattingEnabled = True
        Me.cmbMeas1.Location = New System.Drawing.Point(56, 21)
        Me.cmbMeas1.Name = "cmbMeas1"
        Me.cmbMeas1.Size = New System.Drawing.Size(176, 22)
        Me.cmbMeas1.TabIndex = 8
        '
        'griMeasures
        '
        Me.griMeasures.AllowUserToAddRows = False
        Me.griMeasures.AllowUserToDeleteRows = False
        Me.griMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.griMeasures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griMeasures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colMeasValue1, Me.colMeasPhase1, Me.colMeasValue2, Me.colMeasPhase2, Me.colMeasPhaseDiff, Me.colCalcValue1, Me.colCalcPhase1, Me.colCalcValue2, Me.colCalcPhase2})
        Me.griMeasures.ContextMenuStrip = Me.ctxMeasures
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griMeasures.DefaultCellStyle = DataGridViewCellStyle5
        Me.griMeasures.Location = New System.Drawing.Point(12, 49)
        Me.griMeasures.MultiSelect = False
        Me.griMeasures.Name = "griMeasures"
        Me.griMeasures.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.griMeasures.RowHeadersVisible = False
        Me.griMeasures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griMeasures.Size = New System.Drawing.Size(821, 119)
        Me.griMeasures.TabIndex = 0
        '
        'colNumber
        '
        Me.colNumber.DataPropertyName = "colNumber"
        Me.colNumber.FillWeight = 60.0!
        Me.colNumber.HeaderText = "#"
        Me.colNumber.Name = "colNumber"
        Me.colNumber.ReadOnly = True
        Me.colNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNumber.Width = 37
        '
        'colMeasValue1
        '
        Me.colMeasValue1.DataPropertyName = "colMeasValue1"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasValue1.DefaultCellStyle = DataGridViewCellStyle2
        Me.colMeasValue1.HeaderText = "V"
        Me.colMeasValue1.Name = "colMeasValue1"
        Me.colMeasValue1.ReadOnly = True
        Me.colMeasValue1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMeasValue1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMeasValue1.Width = 94
        '
        'colMeasPhase1
        '
        Me.colMeasPhase1.DataPropertyName = "colMeasPhase1"
        Me.colMeasPhase1.HeaderText = "Φ [°]"
        Me.colMeasPhase1.Name = "colMeasPhase1"
        Me.colMeasPhase1.ReadOnly = True
        Me.colMeasPhase1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMeasPhase1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMeasPhase1.Width = 94
        '
        'colMeasValue2
        '
        Me.colMeasValue2.DataPropertyName = "colMeasValue2"
        Me.colMeasValue2.HeaderText = "A"
        Me.colMeasValue2.Name = "colMeasValue2"
        Me.colMeasValue2.ReadOnly = True
        Me.colMeasValue2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMeasValue2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMeasValue2.Width = 94
        '
        'colMeasPhase2
        '
        Me.colMeasPhase2.DataPropertyName = "colMeasPhase2"
        Me.colMeasPhase2.HeaderText = "Φ [°]"
        Me.colMeasPhase2.Name = "colMeasPhase2"
        Me.colMeasPhase2.ReadOnly = True
        Me.colMeasPhase2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMeasPhase2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMeasPhase2.Width = 94
        '
        'colMeasPhaseDiff
        '
        Me.colMeasPhaseDiff.DataPropertyName = "colMeasPhaseDiff"
        Me.colMeasPhaseDiff.HeaderText = "Φ [°]"
        Me.colMeasPhaseDiff.Name = "colMeasPhaseDiff"
        Me.colMeasPhaseDiff.ReadOnly = True
        Me.colMeasPhaseDiff.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMeasPhaseDiff.Visible = False
        Me.colMeasPhaseDiff.Width = 94
        '
        'colCalcValue1
        '
        Me.colCalcValue1.DataPropertyName = "colCalcValue1"
        Me.colCalcValue1.HeaderText = "-"
        Me.colCalcValue1.Name = "colCalcValue1"
        Me.colCalcValue1.ReadOnly = True
        Me.colCalcValue1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCalcValue1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCalcValue1.Width = 94
        '
        'colCalcPhase1
        '
        Me.colCalcPhase1.DataPropertyName = "colCalcPhase1"
        Me.colCalcPhase1.HeaderText = "-"
        Me.colCalcPhase1.Name = "colCalcPhase1"
        Me.colCalcPhase1.ReadOnly = True
        Me.colCalcPhase1.Width = 94
        '
        'colCalcValue2
        '
        Me.colCalcValue2.DataPropertyName = "colCalcValue2"
        Me.colCalcValue2.HeaderText = "-"
        Me.colCalcValue2.Name = "colCalcValue2"
        Me.colCalcValue2.ReadOnly = True
        Me.colCalcValue2.Width = 94
        '
        'colCalcPhase2
        '
        Me.colCalcPhase2.DataPropertyName = "colCalcPhase2"
        Me.colCalcPhase2.HeaderText = "-"
        Me.colCalcPhase2.Name = "colCalcPhase2"
        Me.colCalcPhase2.ReadOnly = True
        Me.colCalcPhase2.Width = 94
        '
        'ctxMeasures
        '
        Me.ctxMeasures.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxMeasuresRemove})
        Me.ctxMeasures.Name = "ctxMeasures"
        Me.ctxMeasures.Size = New System.Drawing.Size(118, 26)
        '
        'ctxMeasuresRemove
        '
        Me.ctxMeasuresRemove.Name = "ctxMeasuresRemove"
        Me.ctxMeasuresRemove.Size = New System.Drawing.Size(117, 22)
        Me.ctxMeasuresRemove.Text = "Remove"
        '
        'imgExecuted
        '
        Me.imgExecuted.ImageStream = CType(resources.GetObject("imgExecuted.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExecuted.Images.SetKeyName(0, "Unchecked 48x48.png")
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
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.btnKeepValues)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(844, 77)
        Me.Panel2.TabIndex = 39
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"), System.Drawing.Image)
        Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEvaluate.Location = New System.Drawing.Point(414, 1)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
        Me.btnEvaluate.TabIndex = 45
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(331, 1)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(77, 75)
        Me.btnKeepValues.TabIndex = 42
        Me.btnKeepValues.Text = "Keep Values"
        Me.btnKeepValues.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKeepValues.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(768, 3)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(73, 72)
        Me.UcFlash1.TabIndex = 41
        '
        'btnStop
        '
        Me.btnStop.Image = CType(resources.GetObject("btnStop.Image"), System.Drawing.Image)
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStop.Location = New System.Drawing.Point(251, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(77, 75)
        Me.btnStop.TabIndex = 4
        Me.btnStop.Text = "Stop"
        Me.btnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStart.Location = New System.Drawing.Point(168, 0)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(77, 75)
        Me.btnStart.TabIndex = 3
        Me.btnStart.Text = "Start"
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnRemoveTap
        '
        Me.btnRemoveTap.Image = CType(resources.GetObject("btnRemoveTap.Image"), System.Drawing.Image)
        Me.btnRemoveTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRemoveTap.Location = New System.Drawing.Point(83, 0)
        Me.btnRemoveTap.Name = "btnRemoveTap"
        Me.btnRemoveTap.Size = New System.Drawing.Size(77, 75)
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
        Me.btnAddTap.Size = New System.Drawing.Size(77, 75)
        Me.btnAddTap.TabIndex = 1
        Me.btnAddTap.Text = "Add to test plan"
        Me.btnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddTap.UseVisualStyleBackColor = True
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
        Me.lblHeader.Size = New System.Drawing.Size(847, 24)
        Me.lblHeader.TabIndex = 58
        Me.lblHeader.Text = "Manual Measure"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 2
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 60
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(524, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 59
        '
        'ucManMeasures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PnlManMeasures)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucManMeasures"
        Me.Size = New System.Drawing.Size(847, 555)
        Me.gboSettings.ResumeLayout(False)
        Me.gboSettings.PerformLayout()
        Me.PnlManMeasures.ResumeLayout(False)
        Me.gboTrigger.ResumeLayout(False)
        Me.gboTrigger.PerformLayout()
        Me.gboStartTrigger.ResumeLayout(False)
        Me.gboStartTrigger.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMeasures.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
