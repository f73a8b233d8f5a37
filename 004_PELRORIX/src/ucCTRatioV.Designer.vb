<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCTRatioV
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTRatioV))
        Me.cmbTaps = New DPFormLibraryNS.FlatComboBox()
        Me.lblTaps = New System.Windows.Forms.Label()
        Me.PnlCTRatioV = New System.Windows.Forms.Panel()
        Me.gboExternalV = New System.Windows.Forms.GroupBox()
        Me.cmbExternalV = New DPFormLibraryNS.FlatComboBox()
        Me.lbVoltageInput = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResPolarity = New System.Windows.Forms.TextBox()
        Me.txtResErrorPer100 = New Ext_Controls.Ext_Textbox()
        Me.txtResRatio = New Ext_Controls.Ext_Textbox()
        Me.txtResActualISec = New Ext_Controls.Ext_Textbox()
        Me.lblResRatio = New System.Windows.Forms.Label()
        Me.lblResErrorPer100 = New System.Windows.Forms.Label()
        Me.lblResActualISec = New System.Windows.Forms.Label()
        Me.lblResPolarity = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.lblMeasVPrimaryAngle = New System.Windows.Forms.Label()
        Me.txtMeasVSecCurrent = New Ext_Controls.Ext_Textbox()
        Me.txtMeasVPrimaryAngle = New Ext_Controls.Ext_Textbox()
        Me.txtMeasVSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasVPrimary = New Ext_Controls.Ext_Textbox()
        Me.chkMeasVPrimManualInput = New System.Windows.Forms.CheckBox()
        Me.lblMeasVSecCurrent = New System.Windows.Forms.Label()
        Me.lblMeasVPrimary = New System.Windows.Forms.Label()
        Me.lblMeasVSecondary = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestV = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestV = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomIRatio = New Ext_Controls.Ext_Textbox()
        Me.txtNomISecondary = New Ext_Controls.Ext_Textbox()
        Me.txtNomIPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblNomIPrimary = New System.Windows.Forms.Label()
        Me.lblNomISecondary = New System.Windows.Forms.Label()
        Me.lblNomIRatio = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.PnlCTRatioV.SuspendLayout()
        Me.gboExternalV.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTaps
        '
        Me.cmbTaps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaps.FormattingEnabled = True
        Me.cmbTaps.Location = New System.Drawing.Point(119, 111)
        Me.cmbTaps.Name = "cmbTaps"
        Me.cmbTaps.Size = New System.Drawing.Size(120, 22)
        Me.cmbTaps.TabIndex = 0
        '
        'lblTaps
        '
        Me.lblTaps.AutoSize = True
        Me.lblTaps.Location = New System.Drawing.Point(83, 114)
        Me.lblTaps.Name = "lblTaps"
        Me.lblTaps.Size = New System.Drawing.Size(28, 14)
        Me.lblTaps.TabIndex = 15
        Me.lblTaps.Text = "Tap"
        '
        'PnlCTRatioV
        '
        Me.PnlCTRatioV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCTRatioV.Controls.Add(Me.gboExternalV)
        Me.PnlCTRatioV.Controls.Add(Me.gboResults)
        Me.PnlCTRatioV.Controls.Add(Me.gboMeasures)
        Me.PnlCTRatioV.Controls.Add(Me.gboTestValues)
        Me.PnlCTRatioV.Controls.Add(Me.gboNominal)
        Me.PnlCTRatioV.Location = New System.Drawing.Point(0, 144)
        Me.PnlCTRatioV.Name = "PnlCTRatioV"
        Me.PnlCTRatioV.Size = New System.Drawing.Size(709, 424)
        Me.PnlCTRatioV.TabIndex = 16
        '
        'gboExternalV
        '
        Me.gboExternalV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboExternalV.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboExternalV.Controls.Add(Me.cmbExternalV)
        Me.gboExternalV.Controls.Add(Me.lbVoltageInput)
        Me.gboExternalV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboExternalV.Location = New System.Drawing.Point(0, 130)
        Me.gboExternalV.Name = "gboExternalV"
        Me.gboExternalV.Size = New System.Drawing.Size(709, 65)
        Me.gboExternalV.TabIndex = 9
        Me.gboExternalV.TabStop = False
        Me.gboExternalV.Text = " V In"
        '
        'cmbExternalV
        '
        Me.cmbExternalV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExternalV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExternalV.FormattingEnabled = True
        Me.cmbExternalV.Location = New System.Drawing.Point(168, 26)
        Me.cmbExternalV.Name = "cmbExternalV"
        Me.cmbExternalV.Size = New System.Drawing.Size(139, 22)
        Me.cmbExternalV.TabIndex = 0
        '
        'lbVoltageInput
        '
        Me.lbVoltageInput.AutoSize = True
        Me.lbVoltageInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVoltageInput.Location = New System.Drawing.Point(9, 26)
        Me.lbVoltageInput.Name = "lbVoltageInput"
        Me.lbVoltageInput.Size = New System.Drawing.Size(85, 14)
        Me.lbVoltageInput.TabIndex = 4
        Me.lbVoltageInput.Text = "Voltage input:"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResPolarity)
        Me.gboResults.Controls.Add(Me.txtResErrorPer100)
        Me.gboResults.Controls.Add(Me.txtResRatio)
        Me.gboResults.Controls.Add(Me.txtResActualISec)
        Me.gboResults.Controls.Add(Me.lblResRatio)
        Me.gboResults.Controls.Add(Me.lblResErrorPer100)
        Me.gboResults.Controls.Add(Me.lblResActualISec)
        Me.gboResults.Controls.Add(Me.lblResPolarity)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 325)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(709, 95)
        Me.gboResults.TabIndex = 8
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results "
        '
        'txtResPolarity
        '
        Me.txtResPolarity.Enabled = False
        Me.txtResPolarity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResPolarity.Location = New System.Drawing.Point(168, 60)
        Me.txtResPolarity.Name = "txtResPolarity"
        Me.txtResPolarity.Size = New System.Drawing.Size(139, 22)
        Me.txtResPolarity.TabIndex = 26
        '
        'txtResErrorPer100
        '
        Me.txtResErrorPer100.BackColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.Enabled = False
        Me.txtResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResErrorPer100.Location = New System.Drawing.Point(484, 54)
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
        Me.txtResErrorPer100.PT_SourceValue = 0R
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
        Me.txtResErrorPer100.PT_TxtValue = 0.0R
        Me.txtResErrorPer100.Size = New System.Drawing.Size(139, 28)
        Me.txtResErrorPer100.TabIndex = 25
        '
        'txtResRatio
        '
        Me.txtResRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.Enabled = False
        Me.txtResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResRatio.Location = New System.Drawing.Point(484, 21)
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
        Me.txtResRatio.PT_SourceValue = 0R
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
        Me.txtResRatio.PT_TxtValue = 100.0R
        Me.txtResRatio.Size = New System.Drawing.Size(139, 28)
        Me.txtResRatio.TabIndex = 24
        '
        'txtResActualISec
        '
        Me.txtResActualISec.BackColor = System.Drawing.SystemColors.Control
        Me.txtResActualISec.Enabled = False
        Me.txtResActualISec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResActualISec.Location = New System.Drawing.Point(168, 21)
        Me.txtResActualISec.Name = "txtResActualISec"
        Me.txtResActualISec.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResActualISec.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResActualISec.PT_CtrlBlinkTime = 300
        Me.txtResActualISec.PT_CtrlEnableBlink = False
        Me.txtResActualISec.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResActualISec.PT_CtrlHasFocus = False
        Me.txtResActualISec.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResActualISec.PT_Multiplier = 1.0R
        Me.txtResActualISec.PT_ShowBackground = True
        Me.txtResActualISec.PT_ShowBtnCopy = False
        Me.txtResActualISec.PT_SourceValue = 0R
        Me.txtResActualISec.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResActualISec.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResActualISec.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResActualISec.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResActualISec.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResActualISec.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResActualISec.PT_TxtFormatPrecision = 3
        Me.txtResActualISec.PT_TxtIncStepsBig = 1.0R
        Me.txtResActualISec.PT_TxtIncStepsLittle = 0.1R
        Me.txtResActualISec.PT_TxtMaxValue = 999999.0R
        Me.txtResActualISec.PT_TxtMinValue = 0.0R
        Me.txtResActualISec.PT_TxtPrecision = 3
        Me.txtResActualISec.PT_TxtReadOnly = False
        Me.txtResActualISec.PT_TxtUnitsText = "A"
        Me.txtResActualISec.PT_TxtValue = 100.0R
        Me.txtResActualISec.Size = New System.Drawing.Size(139, 28)
        Me.txtResActualISec.TabIndex = 23
        '
        'lblResRatio
        '
        Me.lblResRatio.AutoSize = True
        Me.lblResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResRatio.Location = New System.Drawing.Point(336, 26)
        Me.lblResRatio.Name = "lblResRatio"
        Me.lblResRatio.Size = New System.Drawing.Size(38, 14)
        Me.lblResRatio.TabIndex = 8
        Me.lblResRatio.Text = "Ratio:"
        '
        'lblResErrorPer100
        '
        Me.lblResErrorPer100.AutoSize = True
        Me.lblResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResErrorPer100.Location = New System.Drawing.Point(336, 60)
        Me.lblResErrorPer100.Name = "lblResErrorPer100"
        Me.lblResErrorPer100.Size = New System.Drawing.Size(84, 14)
        Me.lblResErrorPer100.TabIndex = 6
        Me.lblResErrorPer100.Text = "Ratio % Error:"
        '
        'lblResActualISec
        '
        Me.lblResActualISec.AutoSize = True
        Me.lblResActualISec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResActualISec.Location = New System.Drawing.Point(9, 26)
        Me.lblResActualISec.Name = "lblResActualISec"
        Me.lblResActualISec.Size = New System.Drawing.Size(112, 14)
        Me.lblResActualISec.TabIndex = 4
        Me.lblResActualISec.Text = "Actual I secondary:"
        '
        'lblResPolarity
        '
        Me.lblResPolarity.AutoSize = True
        Me.lblResPolarity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResPolarity.Location = New System.Drawing.Point(9, 60)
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
        Me.gboMeasures.Controls.Add(Me.lblMeasVPrimaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecCurrent)
        Me.gboMeasures.Controls.Add(Me.txtMeasVPrimaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecondary)
        Me.gboMeasures.Controls.Add(Me.txtMeasVPrimary)
        Me.gboMeasures.Controls.Add(Me.chkMeasVPrimManualInput)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecCurrent)
        Me.gboMeasures.Controls.Add(Me.lblMeasVPrimary)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondary)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 195)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(709, 130)
        Me.gboMeasures.TabIndex = 7
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures"
        '
        'lblMeasVPrimaryAngle
        '
        Me.lblMeasVPrimaryAngle.AutoSize = True
        Me.lblMeasVPrimaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVPrimaryAngle.Location = New System.Drawing.Point(336, 28)
        Me.lblMeasVPrimaryAngle.Name = "lblMeasVPrimaryAngle"
        Me.lblMeasVPrimaryAngle.Size = New System.Drawing.Size(21, 14)
        Me.lblMeasVPrimaryAngle.TabIndex = 19
        Me.lblMeasVPrimaryAngle.Text = "Φ:"
        '
        'txtMeasVSecCurrent
        '
        Me.txtMeasVSecCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecCurrent.Enabled = False
        Me.txtMeasVSecCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecCurrent.Location = New System.Drawing.Point(168, 94)
        Me.txtMeasVSecCurrent.Name = "txtMeasVSecCurrent"
        Me.txtMeasVSecCurrent.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecCurrent.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecCurrent.PT_CtrlBlinkTime = 300
        Me.txtMeasVSecCurrent.PT_CtrlEnableBlink = False
        Me.txtMeasVSecCurrent.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVSecCurrent.PT_CtrlHasFocus = False
        Me.txtMeasVSecCurrent.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVSecCurrent.PT_Multiplier = 1.0R
        Me.txtMeasVSecCurrent.PT_ShowBackground = True
        Me.txtMeasVSecCurrent.PT_ShowBtnCopy = False
        Me.txtMeasVSecCurrent.PT_SourceValue = 0R
        Me.txtMeasVSecCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVSecCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVSecCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVSecCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVSecCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVSecCurrent.PT_TxtFormatPrecision = 3
        Me.txtMeasVSecCurrent.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVSecCurrent.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVSecCurrent.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVSecCurrent.PT_TxtMinValue = 0.0R
        Me.txtMeasVSecCurrent.PT_TxtPrecision = 3
        Me.txtMeasVSecCurrent.PT_TxtReadOnly = False
        Me.txtMeasVSecCurrent.PT_TxtUnitsText = "A"
        Me.txtMeasVSecCurrent.PT_TxtValue = 5.0R
        Me.txtMeasVSecCurrent.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVSecCurrent.TabIndex = 18
        '
        'txtMeasVPrimaryAngle
        '
        Me.txtMeasVPrimaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVPrimaryAngle.Enabled = False
        Me.txtMeasVPrimaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVPrimaryAngle.Location = New System.Drawing.Point(484, 21)
        Me.txtMeasVPrimaryAngle.Name = "txtMeasVPrimaryAngle"
        Me.txtMeasVPrimaryAngle.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVPrimaryAngle.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVPrimaryAngle.PT_CtrlBlinkTime = 300
        Me.txtMeasVPrimaryAngle.PT_CtrlEnableBlink = False
        Me.txtMeasVPrimaryAngle.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVPrimaryAngle.PT_CtrlHasFocus = False
        Me.txtMeasVPrimaryAngle.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVPrimaryAngle.PT_Multiplier = 1.0R
        Me.txtMeasVPrimaryAngle.PT_ShowBackground = True
        Me.txtMeasVPrimaryAngle.PT_ShowBtnCopy = False
        Me.txtMeasVPrimaryAngle.PT_SourceValue = 0R
        Me.txtMeasVPrimaryAngle.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVPrimaryAngle.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVPrimaryAngle.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVPrimaryAngle.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVPrimaryAngle.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVPrimaryAngle.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVPrimaryAngle.PT_TxtFormatPrecision = 1
        Me.txtMeasVPrimaryAngle.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVPrimaryAngle.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVPrimaryAngle.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVPrimaryAngle.PT_TxtMinValue = -999999.0R
        Me.txtMeasVPrimaryAngle.PT_TxtPrecision = 1
        Me.txtMeasVPrimaryAngle.PT_TxtReadOnly = False
        Me.txtMeasVPrimaryAngle.PT_TxtUnitsText = "°"
        Me.txtMeasVPrimaryAngle.PT_TxtValue = 0.0R
        Me.txtMeasVPrimaryAngle.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVPrimaryAngle.TabIndex = 17
        '
        'txtMeasVSecondary
        '
        Me.txtMeasVSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondary.Enabled = False
        Me.txtMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondary.Location = New System.Drawing.Point(168, 21)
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
        Me.txtMeasVSecondary.PT_SourceValue = 0R
        Me.txtMeasVSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVSecondary.PT_TxtFormatPrecision = 1
        Me.txtMeasVSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVSecondary.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVSecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasVSecondary.PT_TxtPrecision = 1
        Me.txtMeasVSecondary.PT_TxtReadOnly = False
        Me.txtMeasVSecondary.PT_TxtUnitsText = "V"
        Me.txtMeasVSecondary.PT_TxtValue = 5.0R
        Me.txtMeasVSecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVSecondary.TabIndex = 16
        '
        'txtMeasVPrimary
        '
        Me.txtMeasVPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVPrimary.Enabled = False
        Me.txtMeasVPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVPrimary.Location = New System.Drawing.Point(168, 60)
        Me.txtMeasVPrimary.Name = "txtMeasVPrimary"
        Me.txtMeasVPrimary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVPrimary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVPrimary.PT_CtrlBlinkTime = 300
        Me.txtMeasVPrimary.PT_CtrlEnableBlink = False
        Me.txtMeasVPrimary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVPrimary.PT_CtrlHasFocus = False
        Me.txtMeasVPrimary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVPrimary.PT_Multiplier = 1.0R
        Me.txtMeasVPrimary.PT_ShowBackground = True
        Me.txtMeasVPrimary.PT_ShowBtnCopy = False
        Me.txtMeasVPrimary.PT_SourceValue = 0R
        Me.txtMeasVPrimary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVPrimary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVPrimary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVPrimary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVPrimary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVPrimary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVPrimary.PT_TxtFormatPrecision = 3
        Me.txtMeasVPrimary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVPrimary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVPrimary.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVPrimary.PT_TxtMinValue = 0.0R
        Me.txtMeasVPrimary.PT_TxtPrecision = 3
        Me.txtMeasVPrimary.PT_TxtReadOnly = False
        Me.txtMeasVPrimary.PT_TxtUnitsText = "V"
        Me.txtMeasVPrimary.PT_TxtValue = 5.0R
        Me.txtMeasVPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVPrimary.TabIndex = 15
        '
        'chkMeasVPrimManualInput
        '
        Me.chkMeasVPrimManualInput.AutoSize = True
        Me.chkMeasVPrimManualInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMeasVPrimManualInput.Location = New System.Drawing.Point(339, 60)
        Me.chkMeasVPrimManualInput.Name = "chkMeasVPrimManualInput"
        Me.chkMeasVPrimManualInput.Size = New System.Drawing.Size(107, 18)
        Me.chkMeasVPrimManualInput.TabIndex = 13
        Me.chkMeasVPrimManualInput.Text = "Manual reading"
        Me.chkMeasVPrimManualInput.UseVisualStyleBackColor = True
        '
        'lblMeasVSecCurrent
        '
        Me.lblMeasVSecCurrent.AutoSize = True
        Me.lblMeasVSecCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecCurrent.Location = New System.Drawing.Point(9, 95)
        Me.lblMeasVSecCurrent.Name = "lblMeasVSecCurrent"
        Me.lblMeasVSecCurrent.Size = New System.Drawing.Size(80, 14)
        Me.lblMeasVSecCurrent.TabIndex = 6
        Me.lblMeasVSecCurrent.Text = "Test current:"
        '
        'lblMeasVPrimary
        '
        Me.lblMeasVPrimary.AutoSize = True
        Me.lblMeasVPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVPrimary.Location = New System.Drawing.Point(9, 64)
        Me.lblMeasVPrimary.Name = "lblMeasVPrimary"
        Me.lblMeasVPrimary.Size = New System.Drawing.Size(157, 14)
        Me.lblMeasVPrimary.TabIndex = 4
        Me.lblMeasVPrimary.Text = "Measurement from primary:"
        '
        'lblMeasVSecondary
        '
        Me.lblMeasVSecondary.AutoSize = True
        Me.lblMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondary.Location = New System.Drawing.Point(9, 26)
        Me.lblMeasVSecondary.Name = "lblMeasVSecondary"
        Me.lblMeasVSecondary.Size = New System.Drawing.Size(128, 14)
        Me.lblMeasVSecondary.TabIndex = 0
        Me.lblMeasVSecondary.Text = "Voltage to secondary:"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.txtTestFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestV)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestV)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(316, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(396, 130)
        Me.gboTestValues.TabIndex = 6
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'txtTestFrequency
        '
        Me.txtTestFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestFrequency.Location = New System.Drawing.Point(168, 88)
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
        Me.txtTestFrequency.Size = New System.Drawing.Size(139, 28)
        Me.txtTestFrequency.TabIndex = 11
        '
        'txtTestV
        '
        Me.txtTestV.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestV.Location = New System.Drawing.Point(168, 54)
        Me.txtTestV.Name = "txtTestV"
        Me.txtTestV.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestV.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestV.PT_CtrlBlinkTime = 300
        Me.txtTestV.PT_CtrlEnableBlink = False
        Me.txtTestV.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestV.PT_CtrlHasFocus = False
        Me.txtTestV.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestV.PT_Multiplier = 1.0R
        Me.txtTestV.PT_ShowBackground = True
        Me.txtTestV.PT_ShowBtnCopy = False
        Me.txtTestV.PT_SourceValue = 0R
        Me.txtTestV.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestV.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestV.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestV.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestV.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestV.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestV.PT_TxtFormatPrecision = 1
        Me.txtTestV.PT_TxtIncStepsBig = 1.0R
        Me.txtTestV.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestV.PT_TxtMaxValue = 999999.0R
        Me.txtTestV.PT_TxtMinValue = 0.0R
        Me.txtTestV.PT_TxtPrecision = 1
        Me.txtTestV.PT_TxtReadOnly = False
        Me.txtTestV.PT_TxtUnitsText = "V"
        Me.txtTestV.PT_TxtValue = 230.0R
        Me.txtTestV.Size = New System.Drawing.Size(139, 28)
        Me.txtTestV.TabIndex = 10
        '
        'cmbTestRange
        '
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(168, 26)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(139, 22)
        Me.cmbTestRange.TabIndex = 0
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(9, 26)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(89, 14)
        Me.lblTestRange.TabIndex = 4
        Me.lblTestRange.Text = "Output Range:"
        '
        'lblTestV
        '
        Me.lblTestV.AutoSize = True
        Me.lblTestV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestV.Location = New System.Drawing.Point(9, 60)
        Me.lblTestV.Name = "lblTestV"
        Me.lblTestV.Size = New System.Drawing.Size(82, 14)
        Me.lblTestV.TabIndex = 0
        Me.lblTestV.Text = "Test Voltage:"
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(9, 95)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(97, 14)
        Me.lblTestFrequency.TabIndex = 2
        Me.lblTestFrequency.Text = "Test Frequency:"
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
        Me.gboNominal.Size = New System.Drawing.Size(317, 130)
        Me.gboNominal.TabIndex = 5
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomIRatio
        '
        Me.txtNomIRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomIRatio.Enabled = False
        Me.txtNomIRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIRatio.Location = New System.Drawing.Point(168, 88)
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
        Me.txtNomIRatio.PT_SourceValue = 0R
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
        Me.txtNomIRatio.PT_TxtValue = 6.0R
        Me.txtNomIRatio.Size = New System.Drawing.Size(139, 28)
        Me.txtNomIRatio.TabIndex = 10
        '
        'txtNomISecondary
        '
        Me.txtNomISecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomISecondary.Location = New System.Drawing.Point(168, 54)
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
        Me.txtNomISecondary.PT_SourceValue = 0R
        Me.txtNomISecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomISecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomISecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomISecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomISecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomISecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomISecondary.PT_TxtFormatPrecision = 1
        Me.txtNomISecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtNomISecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomISecondary.PT_TxtMaxValue = 999999.0R
        Me.txtNomISecondary.PT_TxtMinValue = 0.0R
        Me.txtNomISecondary.PT_TxtPrecision = 1
        Me.txtNomISecondary.PT_TxtReadOnly = False
        Me.txtNomISecondary.PT_TxtUnitsText = "A"
        Me.txtNomISecondary.PT_TxtValue = 5.0R
        Me.txtNomISecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomISecondary.TabIndex = 9
        '
        'txtNomIPrimary
        '
        Me.txtNomIPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomIPrimary.Location = New System.Drawing.Point(168, 20)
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
        Me.txtNomIPrimary.PT_TxtMaxValue = 10000.0R
        Me.txtNomIPrimary.PT_TxtMinValue = 1.0R
        Me.txtNomIPrimary.PT_TxtPrecision = 1
        Me.txtNomIPrimary.PT_TxtReadOnly = False
        Me.txtNomIPrimary.PT_TxtUnitsText = "A"
        Me.txtNomIPrimary.PT_TxtValue = 200.0R
        Me.txtNomIPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomIPrimary.TabIndex = 8
        '
        'lblNomIPrimary
        '
        Me.lblNomIPrimary.AutoSize = True
        Me.lblNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIPrimary.Location = New System.Drawing.Point(9, 26)
        Me.lblNomIPrimary.Name = "lblNomIPrimary"
        Me.lblNomIPrimary.Size = New System.Drawing.Size(95, 14)
        Me.lblNomIPrimary.TabIndex = 4
        Me.lblNomIPrimary.Text = "Primary Current:"
        Me.lblNomIPrimary.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNomISecondary
        '
        Me.lblNomISecondary.AutoSize = True
        Me.lblNomISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomISecondary.Location = New System.Drawing.Point(9, 60)
        Me.lblNomISecondary.Name = "lblNomISecondary"
        Me.lblNomISecondary.Size = New System.Drawing.Size(113, 14)
        Me.lblNomISecondary.TabIndex = 0
        Me.lblNomISecondary.Text = "Secondary Current:"
        '
        'lblNomIRatio
        '
        Me.lblNomIRatio.AutoSize = True
        Me.lblNomIRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIRatio.Location = New System.Drawing.Point(9, 95)
        Me.lblNomIRatio.Name = "lblNomIRatio"
        Me.lblNomIRatio.Size = New System.Drawing.Size(38, 14)
        Me.lblNomIRatio.TabIndex = 2
        Me.lblNomIRatio.Text = "Ratio:"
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
        Me.chkAuto.Location = New System.Drawing.Point(258, 113)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(108, 18)
        Me.chkAuto.TabIndex = 42
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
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
        Me.Panel2.Size = New System.Drawing.Size(709, 75)
        Me.Panel2.TabIndex = 43
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(344, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(80, 75)
        Me.btnKeepValues.TabIndex = 50
        Me.btnKeepValues.Text = "Keep Values"
        Me.btnKeepValues.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKeepValues.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(517, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 49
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
        Me.btnEvaluate.TabIndex = 48
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(625, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(86, 75)
        Me.UcFlash1.TabIndex = 47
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
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 2
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 51
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(524, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 50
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
        Me.lblHeader.Size = New System.Drawing.Size(712, 24)
        Me.lblHeader.TabIndex = 52
        Me.lblHeader.Text = "CTs - Ratio and Polarity Voltage Method"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 105)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 54
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucCTRatioV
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
        Me.Controls.Add(Me.PnlCTRatioV)
        Me.Controls.Add(Me.cmbTaps)
        Me.Controls.Add(Me.lblTaps)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTRatioV"
        Me.Size = New System.Drawing.Size(712, 572)
        Me.PnlCTRatioV.ResumeLayout(False)
        Me.gboExternalV.ResumeLayout(False)
        Me.gboExternalV.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbTaps As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTaps As System.Windows.Forms.Label
    Friend WithEvents PnlCTRatioV As System.Windows.Forms.Panel
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtResPolarity As System.Windows.Forms.TextBox
    Friend WithEvents txtResErrorPer100 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResActualISec As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResRatio As System.Windows.Forms.Label
    Friend WithEvents lblResErrorPer100 As System.Windows.Forms.Label
    Friend WithEvents lblResActualISec As System.Windows.Forms.Label
    Friend WithEvents lblResPolarity As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents txtMeasVSecCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVPrimaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents chkMeasVPrimManualInput As System.Windows.Forms.CheckBox
    Friend WithEvents lblMeasVSecCurrent As System.Windows.Forms.Label
    Friend WithEvents lblMeasVPrimary As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondary As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestV As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestV As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomIRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomISecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblNomISecondary As System.Windows.Forms.Label
    Friend WithEvents lblNomIRatio As System.Windows.Forms.Label


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If gcNomProc Is Nothing Then gcNomProc = New Microsoft.VisualBasic.Collection
    End Sub

    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents gboExternalV As System.Windows.Forms.GroupBox
    Friend WithEvents cmbExternalV As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lbVoltageInput As System.Windows.Forms.Label
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents lblMeasVPrimaryAngle As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
